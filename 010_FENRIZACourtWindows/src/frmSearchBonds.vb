' A modal bond lookup dialog: the user fills search controls or picks a stored query, and the
' matching case bonds appear in a grid. A typed search flows GetSearchInfo to ValidateSearchValues
' to CreateSql to Search, passing each criterion through ListOfSearchFields as a pipe-delimited
' record. A stored query's SQL goes straight to Search without those steps. The chosen row's bond
' number and id are captured through the binding source's CurrentChanged event. The caller reads
' them through BondNumber and CaseBondID after the dialog returns OK.
Option Explicit On
Option Strict On

Imports FENRIZALib
Imports FENRIZA.Court.Business

Public Class frmSearchBonds

#Region " Public Properties "

    ''' <summary>
    ''' Holds the bond number of the current or double-clicked grid row. It is emptied when a search
    ''' finds nothing and when the user cancels. The Enter key and double-click handlers test its
    ''' length to decide between OK and Cancel.
    ''' </summary>
    Private _BondNumber As String = String.Empty
    Public ReadOnly Property BondNumber() As String
        Get
            Return _BondNumber
        End Get
    End Property

    ''' <summary>
    ''' Set only from the current row of the binding source in mbs_CurrentChanged. A double-click
    ''' does not change it, so it reflects whichever row the binding source last made current.
    ''' </summary>
    Private _CaseBondID As Integer = 0
    Public ReadOnly Property CaseBondID() As Integer
        Get
            Return _CaseBondID
        End Get
    End Property

#End Region

#Region " Private Properties "

    ''' <summary>
    ''' Scratch array reused by ValidateSearchValues for the record being checked. It holds field,
    ''' value, to-value, tag prefix, data type and search type, in that order.
    ''' </summary>
    Private arySearchInfo() As String
    ''' <summary>
    ''' One record per filled-in criterion, built by GetSearchInfo in the form
    ''' field|value|toValue|tagPrefix|dataType|searchTypeInteger. Values are stored encoded so a
    ''' pipe typed by the user cannot break the split. ValidateSearchValues rewrites records in
    ''' place, so CreateSql must run after it.
    ''' </summary>
    Private ListOfSearchFields As New List(Of String)

    ''' <summary>
    ''' Sits between the result table and the grid so its CurrentChanged event reports row changes.
    ''' </summary>
    Private WithEvents mbs As New BindingSource
    ''' <summary>
    ''' Raised during form load and grid binding so the combo and binding-source handlers skip
    ''' events caused by setup rather than by the user.
    ''' </summary>
    Private mbloading As Boolean = False

    Private mbSettingDatePicker As Boolean = False
    Private mbSettingTextBox As Boolean = False
#End Region

#Region " Public Functions "

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Stored queries backing the predetermined combo. The instance is disposed when the form
    ''' closes.
    ''' </summary>
    Private PreDeterminedQueries As New cQueries(CourtGlobal.Database, CourtGlobal.Globals)

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Runs a search and shows the results. With no argument, it collects, validates and builds the
    ''' SQL from the criteria controls. With SQL supplied, as from the predetermined combo, it runs
    ''' that text without validation. Any failure shows the no-results panel and clears the bond
    ''' number.
    ''' </summary>
    Private Sub Search(Optional ByVal pSQL As String = "")

        Dim lSQL As String = String.Empty

        If pSQL.Length = 0 Then
            ' Must run first: it rebuilds ListOfSearchFields, which the count check, validation
            ' and CreateSql all read.
            GetSearchInfo()
            If ListOfSearchFields.Count = 0 Then
                MessageBox.Show("No values to search on.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                ' Validation also normalises date values inside ListOfSearchFields, so it has to
                ' come before CreateSql.
                Dim lSearchValidationMessage As System.Text.StringBuilder = ValidateSearchValues()
                If lSearchValidationMessage.Length > 0 Then
                    Dim lMessage As New System.Text.StringBuilder
                    lMessage.AppendLine("Some values are not correct:")
                    lMessage.AppendLine(lSearchValidationMessage.ToString)
                    lMessage.AppendLine("Please correct these problems.")
                    MessageBox.Show(lMessage.ToString, "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    lSQL = CreateSql()
                End If
            End If
        Else
            lSQL = pSQL
        End If

        ' Empty SQL comes back from CreateSql when it builds no predicate or when the stored
        ' SearchCaseBonds query is missing.
        If lSQL.Length = 0 Then
            MessageBox.Show("Could not create SQL query.", "Could Not Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            pnlNoResults.BringToFront()
            _BondNumber = String.Empty
        Else

            Dim ldtCases As DataTable = CourtGlobal.Database.GetDataSet(lSQL, False).Tables(0)
            mbs.DataSource = ldtCases

            ' The flag stops mbs_CurrentChanged from recording a bond while the grid is being
            ' bound.
            mbloading = True
            With Me.ugCaseBonds
                .DataSource = mbs
                .DataBind()
            End With
            mbloading = False

            ' set focus on grid and show grid now that something is bound
            If Me.ugCaseBonds.Rows.Count > 0 Then
                ' Selecting the first row and bringing the grid forward hides the no-results panel
                ' that shares its space.
                Me.ugCaseBonds.Rows(0).Selected = True
                Me.ugCaseBonds.Focus()
                Me.ugCaseBonds.BringToFront()

            Else
                pnlNoResults.BringToFront()
                _BondNumber = String.Empty
            End If

            ' Runs even when no rows came back, since the columns come from the result's schema.
            ' It expects every named column to be present in whatever query was run, including
            ' predetermined ones.
            SetColumnHeaders()

        End If

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the bond number is cleared, so a caller checking for cancel should rely on
        ' DialogResult.
        _BondNumber = ""
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSearchBonds_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If PreDeterminedQueries IsNot Nothing Then PreDeterminedQueries.Dispose()

    End Sub

    ''' <summary>
    ''' Enter is handled in two ways. In the grid it accepts the dialog when a bond is held and
    ''' cancels it otherwise, because setting DialogResult closes a modal form. Anywhere else it
    ''' moves focus to the Search button and runs a typed search.
    ''' </summary>
    Private Sub frmOpenReceipt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                If Me.ugCaseBonds.Focused Then
                    If BondNumber.Length > 0 Then
                        Me.DialogResult = DialogResult.OK
                    Else
                        Me.DialogResult = DialogResult.Cancel
                    End If
                Else
                    Me.btnSearch.Focus()
                    Search()
                End If

                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Loads the predetermined searches into the combo. Clearing SelectedIndex to -1 leaves nothing
    ''' chosen, so a selection only runs a query once the user commits one. It then resets the
    ''' criteria controls and focuses the booking number box.
    ''' </summary>
    Private Sub frmOpenReceipt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mbloading = True

        Dim lSql As String

        ' Load predetermined searches
        lSql = "SELECT * FROM tblQuery where QueryType = 'BondManagement.Predetermined'"
        PreDeterminedQueries.Load(lSql)

        With Me.cboPredetermined
            .ValueMember = "QueryText"
            .DisplayMember = "Description"
            ' Each item shows its Description and carries its QueryText as the value, which
            ' cboPredetermined_SelectionChangeCommitted passes to Search as raw SQL.
            .DataSource = PreDeterminedQueries
            If Me.PreDeterminedQueries.Count > 0 Then
                .SelectedIndex = -1
            End If
        End With

        ClearSearchCriteria()

        mbloading = False
        Me.txtBookingNumber.Focus()

    End Sub

    Private Sub SetColumnHeaders()

        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("BookingNumber").Header.Caption = "Booking #"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("BondNumber").Header.Caption = "Bond #"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("PostDate").Header.Caption = "Post Date"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("ForfeitDate").Header.Caption = "Forfeit Date"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("ReleasedDate").Header.Caption = "Release Date"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("DefendantName").Header.Caption = "Defendant"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("DepositorName").Header.Caption = "Depositor"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("LastOrBusinessName").Header.Caption = "Insurer"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("BondStatus").Header.Caption = "Status"
        Me.ugCaseBonds.DisplayLayout.Bands(0).Columns("CaseNumber").Header.Caption = "Case #"

    End Sub

    ''' <summary>
    ''' Blanks every text box and date picker in the criteria group. Each combo box is set to index
    ''' 2 rather than cleared, so every combo in the group must hold at least three items or setting
    ''' SelectedIndex throws.
    ''' </summary>
    Private Sub ClearSearchCriteria()

        ' clear search fields
        Dim obj As Control
        For Each obj In Me.ugbSearchCriteria.Controls()
            If TypeOf obj Is DateTimePicker Then
                CType(obj, DateTimePicker).Text = ""
            ElseIf TypeOf obj Is TextBox Then
                CType(obj, TextBox).Text = ""
            ElseIf TypeOf obj Is ComboBox Then
                CType(obj, ComboBox).SelectedIndex = 2
            End If
        Next

    End Sub

    Private Function CreateSql() As String

        Dim lCount As Integer = 0
        Dim lWhereClause As New System.Text.StringBuilder
        Dim ary() As String
        Dim lPredicate As String = String.Empty
        Dim lSearchType As SearchType = SearchType.none

        For Each lValue As String In ListOfSearchFields

            lCount += 1

            ' The record's fields by index are 0 field name, 1 value, 2 to-value, 3 tag prefix, 4
            ' data type and 5 search type.
            ary = lValue.Split(CChar("|"))
            lSearchType = CType(CIntFromString(ary(5)), SearchType)

            ' The builder is reused, so it is emptied here. Each clause is appended to lPredicate
            ' only after its placeholders have been filled.
            lWhereClause.Length = 0

            With lWhereClause

                If lCount = 1 Then
                    .AppendLine("WHERE ")
                Else
                    .AppendLine("  AND")
                End If

                ' The tag prefix is written directly in front of the field name. For example, with
                ' prefix "cb.", field BondNumber, search type Contains and value 12, this clause
                ' gives WHERE cb.BondNumber LIKE '%12%'.
                lWhereClause.Append("  " & ary(3) & "@SearchField ")

                Select Case lSearchType
                    Case SearchType.Contains
                        .AppendLine(" LIKE '%@SearchValue%' ")
                    Case SearchType.StartsWith
                        .AppendLine(" LIKE '@SearchValue%' ")
                    Case SearchType.EndsWith
                        .AppendLine(" LIKE '%@SearchValue' ")
                    Case SearchType.ExactMatch
                        .AppendLine(" = '@SearchValue' ")
                    Case SearchType.EqualTo
                        .AppendLine(" = @SearchValue ")
                    Case SearchType.BetweenInclusive
                        .AppendLine(" >= @SearchValue  AND " & ary(3) & "@SearchField <= @SearchToValue ")
                    Case SearchType.BetweenDates
                        ' The upper bound is pushed one day forward so the whole last day is
                        ' included. A single date d, whose to-value GetSearchInfo copied from d,
                        ' becomes >= 'd' AND <= d plus one day.
                        .AppendLine(" >= '@SearchValue'  AND  " & ary(3) & "@SearchField <= DATEADD(day,1,'@SearchToValue')")
                End Select

            End With
            ' Placeholders are filled only after the clause text is complete, and values are
            ' decoded back from their stored form. Single quotes are doubled so a value such as
            ' O'Brien stays inside its quoted literal as O''Brien.
            lPredicate += lWhereClause.ToString.Replace("@SearchField", ary(0)).Replace("@SearchValue", DecodeSearchValue(ary(1)).Replace("'", "''")).Replace("@SearchToValue", DecodeSearchValue(ary(2)).Replace("'", "''"))

        Next

        ' retrieve query from db
        If lPredicate.Length > 0 Then
            Dim lQuery As cQuery = CType(CourtGlobal.Globals.Queries, cBaseQueries).GetByQueryKeyQueryType("SearchCaseBonds", "BondManagement")

            If lQuery Is Nothing Then
                MessageBox.Show("The query 'SearchCaseBonds' has not been set up in the database.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return String.Empty
            Else
                Return lQuery.QueryText.Replace("@Predicate", lPredicate)
            End If
        Else
            Return String.Empty
        End If

    End Function

    ''' <summary>
    ''' Checks each record's value, and its to-value where used, against the record's data type. All
    ''' problems are collected as one message per line, and an empty builder means everything
    ''' passed. Each record is decoded, checked and re-encoded before being written back into
    ''' ListOfSearchFields. Date values are rewritten as short date strings along the way, so
    ''' CreateSql receives the normalised form.
    ''' </summary>
    Private Function ValidateSearchValues() As System.Text.StringBuilder

        Dim lSearchInfoAsString As String = String.Empty

        Dim lMessageForOutput As New System.Text.StringBuilder
        For x As Integer = 0 To ListOfSearchFields.Count - 1

            lSearchInfoAsString = ListOfSearchFields(x)

            arySearchInfo = lSearchInfoAsString.Split(CChar("|"))
            arySearchInfo(1) = DecodeSearchValue(arySearchInfo(1))
            arySearchInfo(2) = DecodeSearchValue(arySearchInfo(2))
            Dim lSearchType As SearchType = CType(CIntFromString(arySearchInfo(5)), SearchType)
            Dim lSearchDataType As String = CStr(arySearchInfo(4))

            Select Case lSearchDataType
                Case "integer"
                    Dim lIntValue As Integer
                    If Not (Integer.TryParse(arySearchInfo(1), lIntValue)) Then
                        lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires an integer.")
                    End If
                    If lSearchType = SearchType.BetweenInclusive Then
                        If Not (Integer.TryParse(arySearchInfo(2), lIntValue)) Then
                            lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires an integer.")
                        End If
                    End If
                Case "decimal"
                    Dim lDecimalValue As Decimal
                    If Not (Decimal.TryParse(arySearchInfo(1), lDecimalValue)) Then
                        lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a decimal.")
                    End If
                    If lSearchType = SearchType.BetweenInclusive Then
                        If Not (Decimal.TryParse(arySearchInfo(2), lDecimalValue)) Then
                            lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a decimal.")
                        End If
                    End If
                Case "string"
                Case "date"
                    Dim dt As Date
                    Dim lSearchInfo As String = arySearchInfo(1)
                    ' An eight-digit entry is split two, two and four with slashes, so 01022008
                    ' becomes 01/02/2008 before parsing under the current culture. Any date before
                    ' year 1800 is rejected even if it parses.
                    If lSearchInfo.Length = 8 Then
                        lSearchInfo = String.Format("{0}/{1}/{2}", lSearchInfo.Substring(0, 2), lSearchInfo.Substring(2, 2), lSearchInfo.Substring(4, 4))
                    End If
                    If Not Date.TryParse(lSearchInfo, dt) OrElse dt.Year < 1800 Then
                        lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a valid date format... eg(1/2/2008)")
                    Else
                        arySearchInfo(1) = dt.ToShortDateString
                    End If
                    ' The to-value is checked only when present. For date records GetSearchInfo
                    ' always fills it, with the from-value when no range was entered.
                    If arySearchInfo(2).Length > 0 Then
                        lSearchInfo = arySearchInfo(2)
                        If lSearchInfo.Length = 8 Then
                            lSearchInfo = String.Format("{0}/{1}/{2}", lSearchInfo.Substring(0, 2), lSearchInfo.Substring(2, 2), lSearchInfo.Substring(4, 4))
                        End If
                        If Not Date.TryParse(lSearchInfo, dt) OrElse dt.Year < 1800 Then
                            lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a valid date format... eg(1/2/2008)")
                        Else
                            arySearchInfo(2) = dt.ToShortDateString
                        End If
                    End If
                Case "boolean"
                    Dim lBoolValue As Boolean
                    ' Accepts True or False in any case, and also 1 or 0, which is what
                    ' GetSearchInfo stores for combo selections.
                    If Not Boolean.TryParse(arySearchInfo(1), lBoolValue) AndAlso arySearchInfo(1) <> "1" AndAlso arySearchInfo(1) <> "0" Then
                        lMessageForOutput.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires True or False.")
                    End If
            End Select

            arySearchInfo(1) = EncodeSearchValue(arySearchInfo(1))
            arySearchInfo(2) = EncodeSearchValue(arySearchInfo(2))
            lSearchInfoAsString = Join(arySearchInfo, "|")
            ListOfSearchFields(x) = lSearchInfoAsString

        Next

        Return lMessageForOutput

    End Function

    ''' <summary>
    ''' Maps a search field name to its grid caption for validation messages. Case is ignored, and
    ''' an unknown field yields a fixed placeholder text rather than an error.
    ''' </summary>
    Private Function GetUISearchFieldName(ByVal pSearchField As String) As String

        Select Case pSearchField.ToLower
            Case "bookingnumber"
                Return "Booking #"
            Case "bondnumber"
                Return "Bond #"
            Case "depositorname"
                Return "Depositor"
            Case "defendantname"
                Return "Defendant"
            Case "lastorbusinessname"
                Return "Insurer"
            Case "postdate"
                Return "Post Date"
            Case "forfeitdate"
                Return "Forfeit Date"
            Case "releaseddate"
                Return "Release Date"
            Case "bondstatus"
                Return "Status"
            Case Else
                Return "could not find ui field name"
        End Select

    End Function

    ''' <summary>
    ''' Percent is escaped before the pipe, and DecodeSearchValue undoes this in reverse order, so
    ''' any text round-trips. For example, a|b% encodes to a%7Cb%25 and decodes back. A typed %7C
    ''' encodes to %257C, which decoding first leaves alone and then turns back into %7C. Decoding
    ''' in the other order would wrongly yield a pipe.
    ''' </summary>
    Private Shared Function EncodeSearchValue(ByVal pValue As String) As String
        Return pValue.Replace("%", "%25").Replace("|", "%7C")
    End Function

    Private Shared Function DecodeSearchValue(ByVal pValue As String) As String
        Return pValue.Replace("%7C", "|").Replace("%25", "%")
    End Function

    ''' <summary>
    ''' Rebuilds ListOfSearchFields from the criteria group by reading each control's naming and
    ''' Tag. A control named txtX or cboX searches field X. Its Tag holds prefix|dataType, and a
    ''' matching txtXRange box supplies an upper bound. A matching cboX combo supplies the operator
    ''' for string fields.
    ''' </summary>
    Private Sub GetSearchInfo()

        ListOfSearchFields.Clear()

        Dim txtEntry As TextBox = Nothing
        Dim txtRange As TextBox = Nothing
        Dim cboEntry As ComboBox = Nothing

        Dim lSearchField As String = String.Empty
        Dim lSearchValue As String = String.Empty
        Dim lSearchField_CbDetail As String = String.Empty
        Dim lDataType As String = String.Empty
        Dim lSearchToValue As String = String.Empty
        Dim lSearchTypeEnum As SearchType = SearchType.none
        Dim lSearchTypeAsInteger As Integer = 0

        For Each lController As Control In Me.ugbSearchCriteria.Controls

            '  Count will not be accurate since this includes empty textboxes.
            ' I'm building the list to search on as we find controls.
            If TypeOf lController Is TextBox Then
                txtEntry = CType(lController, TextBox)

                ' Range boxes are read later through their main box's field name, never as
                ' criteria of their own.
                If txtEntry.Name.Contains("Range") Then
                    '  this is a text box associated with the corresponding datetime picker. Skip this.
                    Continue For

                Else

                    If txtEntry.Text.Length > 0 Then

                        lSearchField = txtEntry.Name.Substring(3)
                        lSearchValue = txtEntry.Text
                        Dim lcbInfoAry() As String = txtEntry.Tag.ToString.Split(CChar("|"))
                        lSearchField_CbDetail = lcbInfoAry(0)
                        lDataType = lcbInfoAry(1)

                    Else    ' has no value to search on
                        Continue For
                    End If

                End If

            ElseIf TypeOf lController Is ComboBox Then

                cboEntry = CType(lController, ComboBox)

                ' Only combos showing true or false become criteria, stored as 1 or 0. Operator
                ' combos and any other text are skipped here and read later through
                ' GetSearchTypeFromComboBox.
                If String.Compare(cboEntry.Text, "none", True) = 0 Then
                    Continue For
                Else
                    If String.Compare(cboEntry.Text, "true", True) = 0 Then
                        lSearchValue = "1"
                    ElseIf String.Compare(cboEntry.Text, "false", True) = 0 Then
                        lSearchValue = "0"
                    Else
                        Continue For
                    End If
                    lSearchField = cboEntry.Name.Substring(3)
                    Dim lcbInfoAry() As String = cboEntry.Tag.ToString.Split(CChar("|"))
                    lSearchField_CbDetail = lcbInfoAry(0)
                    lDataType = lcbInfoAry(1)
                End If

            Else
                ' no matching type
                GoTo ReleaseTheObjects

            End If

            txtEntry = Nothing
            cboEntry = Nothing

            ' Format the info that each control is uniquely responsible for
            Select Case lDataType

                ' Fields stored in the database that need to be queried on by choosing the 
                ' search operator from a drop down and inputing one value.
                Case "string"
                    ' A string field requires a combo named cbo plus the field name in the group,
                    ' whose selected item gives the operator.
                    lSearchTypeEnum = Me.GetSearchTypeFromComboBox(CType(Me.ugbSearchCriteria.Controls("cbo" & lSearchField), ComboBox))

                    ' Fields stored in the database that need to be queried on by searching for an exact match
                    ' No drop down is associated with these fields and they are searched for an exact match.
                Case "integer", "decimal"

                    txtRange = TryCast(Me.ugbSearchCriteria.Controls("txt" & lSearchField & "Range"), TextBox)

                    ' if a range text box is present then check if there is a value in it
                    ' otherwise we know that we are not doing a range search.
                    If txtRange IsNot Nothing Then
                        If txtRange.Text.Length > 0 Then
                            lSearchToValue = txtRange.Text
                            lSearchTypeEnum = SearchType.BetweenInclusive
                        Else
                            lSearchTypeEnum = SearchType.EqualTo
                        End If
                    End If


                Case "date"

                    txtRange = TryCast(Me.ugbSearchCriteria.Controls("txt" & lSearchField & "Range"), TextBox)

                    If txtRange IsNot Nothing Then
                        If txtRange.Text.Length > 0 Then
                            lSearchToValue = txtRange.Text
                        Else
                            ' With no upper date, the range runs from the entered date to the same
                            ' date, which CreateSql widens to cover that whole day.
                            lSearchToValue = lSearchValue
                        End If
                    Else
                        lSearchToValue = lSearchValue
                    End If

                    lSearchTypeEnum = SearchType.BetweenDates

                Case "boolean"

                    lSearchTypeEnum = SearchType.EqualTo

                Case Else

                    lSearchTypeEnum = SearchType.none

            End Select

            txtRange = Nothing

            lSearchTypeAsInteger = CIntFromObj(lSearchTypeEnum)

            ' Criteria whose data type matched no case are left out of the list.
            If lSearchTypeEnum <> SearchType.none Then
                ListOfSearchFields.Add(String.Format("{0}|{1}|{2}|{3}|{4}|{5}", lSearchField, EncodeSearchValue(lSearchValue), EncodeSearchValue(lSearchToValue), lSearchField_CbDetail, lDataType, lSearchTypeAsInteger.ToString))
            End If

ReleaseTheObjects:

        Next

    End Sub

    ''' <summary>
    ''' Converts the operator combo's selected text, ignoring case, into a search type. True and
    ''' false also map to an exact match.
    ''' </summary>
    Private Function GetSearchTypeFromComboBox(ByVal pComboBox As ComboBox) As SearchType

        Select Case pComboBox.SelectedItem.ToString.ToLower
            Case "contains"
                Return SearchType.Contains
            Case "starts with"
                Return SearchType.StartsWith
            Case "ends with"
                Return SearchType.EndsWith
            Case "exact match"
                Return SearchType.ExactMatch
            Case "true", "false"
                Return SearchType.ExactMatch
                '  This field is a boolean field and when a value true is selected then an equal to query will be performed.
        End Select

    End Function

    ''' <summary>
    ''' Records the bond number and id of the row the binding source makes current, as long as no
    ''' binding is underway. These values become the dialog's result.
    ''' </summary>
    Private Sub mbs_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbs.CurrentChanged

        If mbloading Then Exit Sub

        Dim dtr As DataRowView = CType(mbs.Current, DataRowView)

        If dtr IsNot Nothing Then
            _BondNumber = dtr("BondNumber").ToString
            _CaseBondID = CIntFromObj(dtr("CaseBondID"))
        End If

    End Sub

    ''' <summary>
    ''' Cancelling every cell activation keeps the grid read-only and turns a click into selecting
    ''' the active row.
    ''' </summary>
    Private Sub ugCasebonds_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles ugCaseBonds.BeforeCellActivate

        Me.ugCaseBonds.DisplayLayout.ActiveRow.Selected = True
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Takes the bond number from the double-clicked row and closes the dialog, as OK if the number
    ''' is non-empty and as Cancel otherwise.
    ''' </summary>
    Private Sub ugCasebonds_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugCaseBonds.DoubleClickRow

        _BondNumber = e.Row.Cells("BondNumber").Value.ToString

        If Me.BondNumber.Length > 0 Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If

    End Sub

    Private Sub cboPredetermined_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPredetermined.SelectionChangeCommitted

        If Me.mbloading Then Exit Sub

        Dim lSql As String
        ' The selected value is the stored query's full SQL text, which Search runs as is, without
        ' criteria validation.
        lSql = Me.cboPredetermined.SelectedValue.ToString

        Me.Search(lSql)

    End Sub

    ''' <summary>
    ''' When a date picker's drop-down closes, its text is copied into the text box with the same
    ''' suffix, so dtpPostDateRange fills txtPostDateRange. Searches read dates only from those text
    ''' boxes.
    ''' </summary>
    Private Sub dtpPostDate_CloseUp(sender As Object, e As EventArgs) Handles dtpPostDate.CloseUp, _
        dtpForfeitDate.CloseUp, dtpForfeitDateRange.CloseUp, dtpPostDateRange.CloseUp, dtpReleasedDate.CloseUp, dtpReleasedDateRange.CloseUp

        If mbloading OrElse mbSettingDatePicker Then Exit Sub

        Dim lTextBoxName As String = String.Format("txt{0}", CType(sender, DateTimePicker).Name.Substring(3))
        Dim lTextBoxControl As TextBox = CType(Me.ugbSearchCriteria.Controls(lTextBoxName), TextBox)
        If lTextBoxControl IsNot Nothing Then
            ' Raised while the box is written so other handlers can tell the change came from a
            ' picker rather than from typing.
            Me.mbSettingTextBox = True
            lTextBoxControl.Text = CType(sender, DateTimePicker).Text
            Me.mbSettingTextBox = False
        End If

    End Sub

#End Region

End Class
