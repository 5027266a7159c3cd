' Builds and runs the case search for this form: date and field criteria from the selected tab are
' checked, turned into SQL conditions with query parameters, and the results are loaded into
' _Results and handed to BindResults. The clause builders parse the same date boxes that
' ValidateInput checks. Text that fails to parse is treated as if it were blank. DefaultSearch
' runs its query on the calling thread, while BackgroundGetResults runs a prepared command away
' from the UI thread and returns through Invoke to BindResults or FailedSearch. CloseForm turns
' the current or selected grid rows into case IDs and sets the dialog result, and SearchCaseNumber
' and SearchName preset the fields and flags that a search on load reads.
Option Explicit On

Imports FENRIZA.Court.Business.cCaseExt
Imports System.Data.SqlClient
Imports FENRIZA.eServices
Imports System.Data.Common
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZA.Court.Windows.CourtGlobal
Imports FENRIZA.SharedRemoting
Imports System.Text
Partial Public Class frmSearchCase
	Inherits FENRIZAForm

    ''' <summary>
    ''' Checks only the date boxes on the selected tab. Each non-blank box that Date.TryParse
    ''' rejects under the current culture adds one line to a single message. Blank boxes pass, and
    ''' begin and end values are not compared with each other. Returns False after showing the
    ''' message, and True when no line was added.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        Dim sb As New System.Text.StringBuilder

        ' Validate date fields - Case Number Criteria
        If utcSearchCase.SelectedTab.Key = "searchcasenumber" Then

            Dim dtOffenseDate As Date = Nothing
            Dim dtOffenseDateRange As Date = Nothing

            If Not String.IsNullOrEmpty(txtOffenseDate.Text) Then
                If Not Date.TryParse(txtOffenseDate.Text, dtOffenseDate) Then
                    sb.AppendLine("Invalid (begin) offense date.")
                End If
            End If

            If Not String.IsNullOrEmpty(txtOffenseDateRange.Text) Then
                If Not Date.TryParse(txtOffenseDateRange.Text, dtOffenseDateRange) Then
                    sb.AppendLine("Invalid (end) offense date.")
                End If
            End If

            If Not String.IsNullOrEmpty(txtCaseOpenDate.Text) Then
                If Not Date.TryParse(txtCaseOpenDate.Text, dtOffenseDate) Then
                    sb.AppendLine("Invalid (begin) file date.")
                End If
            End If

            If Not String.IsNullOrEmpty(txtCaseOpenDateRange.Text) Then
                If Not Date.TryParse(txtCaseOpenDateRange.Text, dtOffenseDateRange) Then
                    sb.AppendLine("Invalid (end) file date.")
                End If
            End If

        ElseIf utcSearchCase.SelectedTab.Key = "searchproperty" Then

            Dim dtElectionDateFrom As Date = Nothing
            Dim dtElectionDateTo As Date = Nothing

            If Not String.IsNullOrEmpty(txtElectionDemandDate1.Text) Then
                If Not Date.TryParse(txtElectionDemandDate1.Text, dtElectionDateFrom) Then
                    sb.AppendLine("Invalid (begin) election/demand date.")
                End If
            End If

            If Not String.IsNullOrEmpty(txtElectionDemandDate2.Text) Then
                If Not Date.TryParse(txtElectionDemandDate2.Text, dtElectionDateTo) Then
                    sb.AppendLine("Invalid (end) election/demand date.")
                End If
            End If

        End If

        ' An empty builder means every checked box was either blank or parsed.
        If Not String.IsNullOrEmpty(sb.ToString) Then
            'Validation error found
            MessageBox.Show(sb.ToString, "Invalid Input Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ValidateInput = False
            Exit Function
        End If

        ValidateInput = True

    End Function

    ''' <summary>
    ''' Returns a condition that matches a case when any of its charges has an offense date inside
    ''' the range. Blank or unparseable text leaves the variable at Date.MinValue, which the code
    ''' treats as no bound. With neither bound it returns the always-true " 1 = 1 ", so the result
    ''' can still be joined into a WHERE with AND.
    ''' </summary>
    Private Function GetOffenseDateClause() As String

        Dim dtOffenseDate As Date = Nothing
        Dim dtOffenseDateEnd As Date = Nothing

        Date.TryParse(txtOffenseDate.Text, dtOffenseDate)
        Date.TryParse(txtOffenseDateRange.Text, dtOffenseDateEnd)

        If dtOffenseDate = Nothing AndAlso dtOffenseDateEnd = Nothing Then
            Return " 1 = 1 "
        Else
            Dim sb As New System.Text.StringBuilder
            ' The IN subquery keeps each case row once, however many of its charges match.
            sb.Append(" tblCase.CaseID IN (SELECT DISTINCT temp_cc.CaseID FROM tblCaseCharge temp_cc WITH(NOLOCK) WHERE ")
            If dtOffenseDate > Nothing Then
                ' Dates are written as yyyyMMdd with the invariant culture, the unambiguous
                ' eight-digit form the server reads the same way under any language setting.
                sb.Append(" temp_cc.OffenseDate >= '" & dtOffenseDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' ")
            End If
            ' AND is written only when both bounds exist, so a single bound yields one comparison
            ' inside the parentheses.
            If dtOffenseDate > Nothing AndAlso dtOffenseDateEnd > Nothing Then
                sb.Append(" AND ")
            End If
            If dtOffenseDateEnd > Nothing Then
                ' Adding one day and comparing with < keeps every time on the end day itself,
                ' including values that carry a time part.
                sb.Append(" temp_cc.OffenseDate < DATEADD(d,1,'" & dtOffenseDateEnd.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "') ")
            End If
            sb.Append(") ")
            Return sb.ToString
        End If

    End Function

    Private Function GetStatuteNumberClause() As String

    End Function

    ''' <summary>
    ''' Uses the same bound rules as the offense clause, but compares tblCase.CaseOpenDate directly,
    ''' with no subquery and no surrounding parentheses. A caller that combines it with OR has to
    ''' wrap it.
    ''' </summary>
    Private Function GetCaseOpenDateClause() As String

        Dim dtCaseOpenDate As Date = Nothing
        Dim dtCaseOpenDateEnd As Date = Nothing

        Date.TryParse(txtCaseOpenDate.Text, dtCaseOpenDate)
        Date.TryParse(txtCaseOpenDateRange.Text, dtCaseOpenDateEnd)

        If dtCaseOpenDate = Nothing AndAlso dtCaseOpenDateEnd = Nothing Then
            Return " 1 = 1 "
        Else
            Dim sb As New System.Text.StringBuilder
            If dtCaseOpenDate > Nothing Then
                sb.Append(" tblCase.CaseOpenDate >= '" & dtCaseOpenDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' ")
            End If
            If dtCaseOpenDate > Nothing AndAlso dtCaseOpenDateEnd > Nothing Then
                sb.Append(" AND ")
            End If
            If dtCaseOpenDateEnd > Nothing Then
                sb.Append(" tblCase.CaseOpenDate < DATEADD(d,1,'" & dtCaseOpenDateEnd.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "')")
            End If
            Return sb.ToString
        End If

    End Function

    ''' <summary>
    ''' Appends one condition for a search field to psbWhere and adds its value to pCommand as a
    ''' named parameter. The input control is found anywhere below the form as "txt" plus the
    ''' suffix, and an optional operator combo as "cbo" plus the suffix. A hidden control or a blank
    ''' value adds nothing, and a missing txt control throws. The first condition starts with WHERE
    ''' and later ones with AND, judged only by whether psbWhere is still empty.
    ''' </summary>
    Private Sub GetWhereFor(ByVal psFieldName As String, ByVal psControlNameSansPrefix As String, ByVal psbWhere As System.Text.StringBuilder, ByVal pCommand As DbCommand, Optional ByVal psFieldParameterName As String = "")

        ' Without an explicit name, the parameter is named after the field text itself.
        If String.IsNullOrEmpty(psFieldParameterName) Then
            psFieldParameterName = psFieldName
        End If

        Dim oControl As Control = CType([Shared].GetFirstInArray(Me.Controls.Find("txt" & psControlNameSansPrefix, True)), Control)
        Dim cboContainsStartsEtc As ComboBox = CType([Shared].GetFirstInArray(Me.Controls.Find("cbo" & psControlNameSansPrefix, True)), ComboBox)

        Dim psValue As String = ""
        If oControl IsNot Nothing AndAlso oControl.Visible = True Then
            If TypeOf oControl Is TextBox Then
                psValue = CType(oControl, TextBox).Text.Trim
            ElseIf TypeOf oControl Is MaskedTextBox Then
                psValue = CType(oControl, MaskedTextBox).Text.Trim
                ' A mask with nothing typed still shows its literal dashes, so stripping them
                ' detects an empty entry.
                If psValue.Replace("-", "").Trim = String.Empty Then psValue = String.Empty
            ElseIf TypeOf oControl Is FENRIZADateBox Then
                Dim dt As Date = CType(oControl, FENRIZADateBox).Value
                ' A date box left at Date.MinValue counts as empty. Otherwise its value is sent as
                ' short date text in the current culture.
                If dt = Nothing Then psValue = "" Else psValue = dt.ToShortDateString
            End If
            If psValue.Trim <> "" Then
                If psbWhere.Length > 0 Then psbWhere.Append(" AND ") Else psbWhere.Append(" WHERE ")
                psbWhere.Append(psFieldName)
                Dim sLike As String = "="
                Dim sFirst As String = ""
                Dim sLast As String = ""
                ' Operator rules, for the value abc: "contains" gives LIKE %abc%, "starts with"
                ' gives abc%, "ends with" gives %abc, and "exact match" gives = abc. Any other
                ' combo text, including blank, gives LIKE with no wildcards. When no combo is
                ' found, the operator stays =.
                If cboContainsStartsEtc IsNot Nothing Then
                    sLike = IIf(cboContainsStartsEtc.Text.ToLower = "exact match", "=", " LIKE ").ToString
                    sFirst = IIf(cboContainsStartsEtc.Text.ToLower = "ends with", "%", IIf(cboContainsStartsEtc.Text.ToLower = "contains", "%", "")).ToString
                    sLast = IIf(cboContainsStartsEtc.Text.ToLower = "starts with", "%", IIf(cboContainsStartsEtc.Text.ToLower = "contains", "%", "")).ToString
                End If
                psbWhere.Append(" ")
                psbWhere.Append(sLike)
                psbWhere.Append(" ")
                psbWhere.Append("@")
                psbWhere.Append(psFieldParameterName)
                ' The value travels only as a parameter; the SQL text carries just the @name.
                pCommand.Parameters.Add(Database.Param("@" & psFieldParameterName, sFirst & psValue & sLast))
            End If
        ElseIf oControl Is Nothing Then
            Throw New ArgumentException("Could not find controls with name of txt" & psControlNameSansPrefix, "psControlNameSansPrefix")
        End If

    End Sub

    Private Sub DefaultSearch()

        Dim sDefaultSelect As String = "SELECT     c.CaseNumber, c.ActiveProcess, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, c.SAOCaseNumber, ct.CitationNumber, p.DOB, p.Gender, " & Environment.NewLine &
                      "                      p.DriversLicenseNumber, p.DriversLicenseState, p.SSN, c.CaseID, cc.ArrestingCaseNumber" & Environment.NewLine &
                      "FROM         tblCase AS c LEFT OUTER JOIN" & Environment.NewLine &
                      "                      tblCaseCharge AS cc ON c.CaseID = cc.CaseID LEFT OUTER JOIN" & Environment.NewLine &
                      "                      tblCitation AS ct ON c.CaseID = ct.CaseID LEFT OUTER JOIN" & Environment.NewLine &
                      "                      tblCaseParty AS cp ON c.CaseID = cp.CaseID LEFT OUTER JOIN" & Environment.NewLine &
                      "                      tblParty AS p ON cp.PartyID = p.PartyID LEFT OUTER JOIN" & Environment.NewLine &
                      "                      tblPartyName AS pn ON p.PartyID = pn.PartyID"

        Dim sb As New System.Text.StringBuilder(sDefaultSelect)
        Dim cmd As New SqlCommand()

        Dim sTxtWhere As String = " WHERE "
        Dim sNextWhere As String = ""

        System.Windows.Forms.Application.UseWaitCursor = True

        Select Case utcSearchCase.SelectedTab.Key
            Case "searchcasenumber"

                ' The TextBox controls on the panel and in its case number panel are read, in
                ' control order. The WHERE is added at the first non-blank box. sNextWhere stays
                ' empty until one condition is written and then becomes " AND ".
                For Each c As Control In pnlSearchCase.Controls.Cast(Of Control).Concat(CaseNumberSplitPanel.Controls.Cast(Of Control))
                    Dim bUniformCaseNumberUsed As Boolean = False

                    If TypeOf c Is System.Windows.Forms.TextBox Then
                        Dim txt As TextBox = CType(c, TextBox)

                        If txt.Text.Trim <> String.Empty Then
                            If Not sb.ToString.Contains(sTxtWhere) Then
                                sb.Append(sTxtWhere)
                            End If

                            Dim sFirst As String = String.Empty
                            Dim sLast As String = String.Empty
                            Dim sLike As String = String.Empty
                            Select Case txt.Name
                                Case "txtYear", "txtSequence"
                                    If Not bUniformCaseNumberUsed Then
                                        ' Builds a LIKE pattern for the uniform case number: the
                                        ' county code, then the year, the court type and the
                                        ' six-digit sequence, each replaced by % when not given,
                                        ' plus a trailing %. For example, a blank year, no court
                                        ' type and sequence 42 give the county code followed by
                                        ' %%000042%. Sequence text that is not numeric adds
                                        ' nothing for that part.
                                        Dim sUniformCaseNumber As String = CourtGlobal.Settings.CountyCode
                                        If txtYear.Text = String.Empty Then sUniformCaseNumber &= "%" Else sUniformCaseNumber &= txtYear.Text
                                        If cboCourtType.SelectedIndex = -1 Then sUniformCaseNumber &= "%" Else sUniformCaseNumber &= CourtGlobal.Globals.CourtTypes(CType(cboCourtType.SelectedValue, Integer)).CourtType
                                        If txtSequence.Text = String.Empty Then
                                            sUniformCaseNumber &= "%"
                                        ElseIf IsNumeric(txtSequence.Text) Then
                                            sUniformCaseNumber &= Format(CType(txtSequence.Text, Integer), "000000")
                                        End If
                                        sUniformCaseNumber &= "%"
                                        sLike = " LIKE "
                                        With sb
                                            .Append(sNextWhere)
                                            .Append("c.UniformCaseNumber")
                                            .Append(sLike)
                                            .Append(AddSearchParameter(cmd, sUniformCaseNumber))
                                        End With
                                        bUniformCaseNumberUsed = True
                                    End If
                                Case Else
                                    ' The operator combo is looked up only on pnlSearchCase, by
                                    ' the text box name without its "txt" prefix. A box whose
                                    ' combo is missing there fails at cbo.Text.
                                    Dim cbo As ComboBox = CType(pnlSearchCase.Controls("cbo" & txt.Name.Substring(3)), ComboBox)
                                    sFirst = IIf(cbo.Text.ToLower = "ends with", "%", IIf(cbo.Text.ToLower = "contains", "%", "")).ToString
                                    sLast = IIf(cbo.Text.ToLower = "starts with", "%", IIf(cbo.Text.ToLower = "contains", "%", "")).ToString
                                    sLike = IIf(cbo.Text.ToLower = "exact match", "=", " LIKE ").ToString
                                    With sb
                                        .Append(sNextWhere)
                                        ' Tag holds the text written before the column, and the
                                        ' name after "txt" is the column, so a box named txtX
                                        ' produces Tag followed by X in the condition.
                                        .Append(txt.Tag.ToString)
                                        .Append(txt.Name.Substring(3))
                                        .Append(sLike)
                                        .Append(AddSearchParameter(cmd, sFirst & txt.Text & sLast))
                                    End With
                            End Select

                            ' Set after the first written condition, so every later condition is
                            ' prefixed with AND.
                            sNextWhere = " AND "
                        End If
                    End If
                Next
            Case "searchparty"
                ' On the party tab, only direct children of pnlSearchParty are read. Each text box
                ' is paired with the same-named combo on that panel and follows the same Tag and
                ' wildcard rules as the case tab.
                For Each c As Control In pnlSearchParty.Controls
                    If TypeOf c Is System.Windows.Forms.TextBox Then
                        Dim txt As TextBox = CType(c, System.Windows.Forms.TextBox)
                        If txt.Text.Trim <> String.Empty Then
                            If Not sb.ToString.Contains(sTxtWhere) Then
                                sb.Append(sTxtWhere)
                            End If
                            Dim cbo As ComboBox = CType(pnlSearchParty.Controls("cbo" & txt.Name.Substring(3)), ComboBox)

                            Dim sFirst As String = IIf(cbo.Text.ToLower = "ends with", "%", IIf(cbo.Text.ToLower = "contains", "%", "")).ToString
                            Dim sLast As String = IIf(cbo.Text.ToLower = "starts with", "%", IIf(cbo.Text.ToLower = "contains", "%", "")).ToString
                            Dim sLike As String = IIf(cbo.Text.ToLower = "exact match", "=", " LIKE ").ToString
                            With sb
                                .Append(sNextWhere)
                                .Append(txt.Tag.ToString)
                                .Append(txt.Name.Substring(3))
                                .Append(sLike)
                                .Append(AddSearchParameter(cmd, sFirst & txt.Text & sLast))
                            End With

                            sNextWhere = " AND "
                        End If
                    End If
                Next

        End Select

        _SearchStopwatch.Start()

        ' The previous result set is disposed and cleared before the new query, so _Results holds
        ' one DataSet at a time.
        If _Results IsNot Nothing Then
            _Results.Dispose()
            _Results = Nothing
        End If

        If _Results2 IsNot Nothing Then
            _Results2.Dispose()
        End If

        cmd.CommandText = sb.ToString
        _Results = Database.GetDataSet(cmd, False)
        cmd.Dispose()

        _LastSQL = sb.ToString
        BindResults()

    End Sub

    Private Shared Function AddSearchParameter(ByVal pCommand As SqlCommand, ByVal pValue As String) As String
        Dim sName As String = "@p" & pCommand.Parameters.Count.ToString()
        pCommand.Parameters.AddWithValue(sName, pValue)
        Return sName
    End Function

    ''' <summary>
    ''' Returns the sorted, distinct descriptions of lookup rows in the Subdivision group.
    ''' </summary>
    Private Function GetSubdivisions() As DataSet
        Dim sSQL As String

        sSQL = "SELECT DISTINCT [Description] FROM tblLookup WITH (NOLOCK) Where LookupGroup = 'Subdivision' ORDER BY [Description]"
        Return Database.GetDataSet(sSQL, False)
    End Function

    Private Function GetLawFirms() As DataSet
        Dim sSQL As String

        ' Law firm parties are those with PrimaryPartyType 'LF'. A null or blank first name shows
        ' the last or business name alone; otherwise the name is shown as "Last, First Middle".
        ' DISTINCT collapses parties that share the same formatted name.
        sSQL = "SELECT DISTINCT CASE WHEN ISNULL(pn.FirstName,'') = '' THEN pn.LastOrBusinessName ELSE pn.LastOrBusinessName + ', ' + pn.FirstName + ' ' + pn.MiddleName END AS FullName " & _
               "FROM tblPartyName pn WITH (NOLOCK) " & _
               "INNER JOIN tblParty p WITH (NOLOCK) " & _
               "ON pn.PartyID = p.PartyID " & _
               "WHERE p.PrimaryPartyType = 'LF' " & _
               "ORDER BY FullName"
        Return Database.GetDataSet(sSQL, False)
    End Function

    ''' <summary>
    ''' Runs a prepared DbCommand, received as Object and cast, off the UI thread. Results land in
    ''' _Results, and BindResults is sent back through Invoke only when the form is neither closed
    ''' nor being disposed; errors while invoking BindResults are swallowed. A failure in the query
    ''' itself is reported through FailedSearch on the UI thread unless _Closed is set.
    ''' </summary>
    Protected Sub BackgroundGetResults(ByVal tCommand As Object)
        Try
            _Results = Database.GetDataSet(CType(tCommand, DbCommand), False)
            CType(tCommand, IDisposable).Dispose()
            If Not _Closed AndAlso Not IsDisposed AndAlso Not Disposing Then
                Try
                    ' The stopwatch is stopped before binding, so the time it holds covers only
                    ' the query.
                    _SearchStopwatch.Stop()
                    Invoke(New MethodInvoker(AddressOf BindResults))
                Catch 'Ignore
                End Try
            End If
        Catch ex As Exception
            If TypeOf tCommand Is IDisposable Then CType(tCommand, IDisposable).Dispose()
            _SearchStopwatch.Stop()
            If _Closed = False Then Invoke(New delTypeFailedSearch(AddressOf FailedSearch), ex)
        End Try
    End Sub


    ''' <summary>
    ''' Clears inputs recursively, descending only into Panel children. Combos lose both their
    ''' selection and any typed text, and date boxes go back to Nothing.
    ''' </summary>
    Private Sub ClearSearchFields(ByVal pTabPageControl As Control)
        Dim c As Control

        For Each c In pTabPageControl.Controls
            If TypeOf c Is Panel Then
                ClearSearchFields(c)
            ElseIf TypeOf c Is TextBox Then
                CType(c, TextBox).Text = String.Empty
            ElseIf TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = CType(c, ComboBox)
                ' Setting SelectedIndex alone does not remove text typed into an editable combo,
                ' so the text is cleared as well.
                cbo.SelectedIndex = -1
                cbo.Text = String.Empty
            ElseIf TypeOf c Is MaskedTextBox Then
                CType(c, MaskedTextBox).Text = String.Empty
            ElseIf TypeOf c Is FENRIZADateBox Then
                CType(c, FENRIZADateBox).Value = Nothing
            End If
        Next
    End Sub
    ''' <summary>
    ''' pbCancel closes with Cancel. Otherwise the selection becomes case IDs in _caseIds and the
    ''' dialog result is set to OK, or to Cancel when single selection has no current row. In single
    ''' mode _caseIds is cleared first, so it holds only the current row's case, which is also
    ''' opened into _Case. In extended mode each selected grid row's ID is added unless already
    ''' listed, and selection then returns to single.
    ''' </summary>
    Private Sub CloseForm(ByVal pbCancel As Boolean)
        If pbCancel Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        Else
            CheckOwnerFormAndAddCasesToWarrant()

            If _SingleReturnOnClose Then SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single

            ' Select Case True runs the first Case whose expression is True. Any selection type
            ' other than Extended, including the one forced by _SingleReturnOnClose, therefore
            ' takes the single-row path.
            Select Case True
                Case SelectType <> Infragistics.Win.UltraWinGrid.SelectType.Extended
                    If mbs.Current Is Nothing Then
                        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Else
                        _caseIds.Clear()
                        Dim iCaseID As Integer = CType(CType(mbs.Current, DataRowView)("CaseID"), Integer)
                        If Not (_caseIds.Contains(iCaseID)) Then
                            _caseIds.Add(iCaseID)
                            _Case = Globals.OpenGlobalCase(iCaseID)
                        End If
                        SaveLayout()
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    End If
                Case Else
                    Dim iCaseID As Integer = 0
                    Dim c As Collection
                    c = CourtGlobal.GetRows(ug)
                    For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In c
                        If r.Selected Then
                            iCaseID = CIntFromObj(r.Cells("CaseID").Value)
                            If Not (_caseIds.Contains(iCaseID)) Then
                                _caseIds.Add(iCaseID)
                            End If
                        End If
                    Next r
                    AddCaseToList()

                    c.Clear()
                    c = Nothing

                    SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single

                    SaveLayout()
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End Select
            AddCaseToList()
        End If
    End Sub

    Private Shared Sub LoadLayout()


    End Sub

    Private Shared Sub SaveLayout()

    End Sub
    ''' <summary>
    ''' Presets the case number tab for a search on load. The on-load flag is set when the year,
    ''' sequence or court type has any non-blank text; the court type and case type are only stored
    ''' for later use. A year below 100 is widened by the current calendar's two-digit-year rule, so
    ''' 24 becomes a four-digit year within that calendar's window. txtYear is filled only when
    ''' pYear was non-blank.
    ''' </summary>
    Public Sub SearchCaseNumber(ByVal pYear As String, ByVal pSequence As String, ByVal pCourtType As String, ByVal caseType As String)
        _searchCaseNumberOnLoad = (pYear.Trim() & pSequence.Trim() & pCourtType.Trim()).Length > 0
        _searchCaseNumberOnLoadCourtType = pCourtType
        _searchCaseNumberOnLoadCaseType = caseType
        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchcasenumber")
        Dim iYear As Integer = CIntFromObj(pYear)
        If iYear < 100 Then
            iYear = System.Globalization.CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(iYear)
        End If
        If (pYear).Trim().Length > 0 Then txtYear.Text = iYear.ToString
        txtSequence.Text = pSequence
    End Sub
    ''' <summary>
    ''' Presets the party tab's name boxes and always sets the flag for a name search on load.
    ''' </summary>
    Public Sub SearchName(ByVal pLastOrBusiness As String, ByVal pFirst As String, ByVal pMiddle As String)
        _searchNameOnLoad = True
        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchparty")
        txtLastOrBusinessName.Text = pLastOrBusiness
        txtFirstName.Text = pFirst
        txtMiddleName.Text = pMiddle
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and clears NoRecordsPopUpIsOpen after a half-second pause.
    ''' </summary>
    Private Sub RunPopUpSetter(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Threading.Thread.Sleep(500)
        NoRecordsPopUpIsOpen = False
    End Sub
    ''' <summary>
    ''' Once the pause finishes, unhooks both handlers and disposes the worker, so each worker
    ''' started by SetNoRecordPopUpFalse is used only once.
    ''' </summary>
    Private Sub HandleWorkDone(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        RemoveHandler TryCast(sender, System.ComponentModel.BackgroundWorker).DoWork, AddressOf RunPopUpSetter
        RemoveHandler TryCast(sender, System.ComponentModel.BackgroundWorker).RunWorkerCompleted, AddressOf HandleWorkDone
        TryCast(sender, System.ComponentModel.BackgroundWorker).Dispose()
    End Sub
    ''' <summary>
    ''' Starts a one-time BackgroundWorker so the flag is cleared 500 ms later without blocking the
    ''' UI thread.
    ''' </summary>
    Private Sub SetNoRecordPopUpFalse()
        Dim w As New System.ComponentModel.BackgroundWorker
        AddHandler w.DoWork, AddressOf RunPopUpSetter
        AddHandler w.RunWorkerCompleted, AddressOf HandleWorkDone
        w.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after a failed background search. It shows the error while
    ''' PreLoadComplete is held False, then re-enables the Search button and stops and hides the
    ''' progress bar.
    ''' </summary>
    Public Sub FailedSearch(ByVal pEX As Exception)
        PreLoadComplete = False
        ShowError(pEX, "")
        PreLoadComplete = True
        btnSearch.Enabled = True
        btnSearch.Text = "Search"
        btnSearch.Refresh()
        ToolStripProgressBar1.Visible = False
        ToolStripProgressBar1.MarqueeAnimationSpeed = 0
    End Sub

End Class
