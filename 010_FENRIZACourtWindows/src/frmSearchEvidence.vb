' Lets the user find an evidence record, either by filling in criteria controls or by picking a
' stored predetermined query, and hands the chosen record's ID back through EvidenceID with an OK
' or Cancel dialog result. For a criteria search, GetSearchInfo reads the controls of
' ugbSearchCriteria into pipe-delimited records, ValidateSearchValues checks and normalises those
' records in place, and CreateSql turns them into a WHERE clause that replaces @Predicate in a
' stored query template. Search runs the SQL and binds the table through the mbs binding source to
' the ugResults grid, and the binding source's current row or a double-clicked row sets the ID.
' Combo boxes whose names start with cbx are never read by the search; their handlers copy the
' chosen value into matching text boxes, which the search does read. The mbloading flag suppresses
' selection handlers while the form loads and while the grid is being bound.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports Infragistics.Win.UltraWinGrid
Public Class frmSearchEvidence
    ''' <summary>
    ''' Scratch array that ValidateSearchValues splits each search record into and then edits before
    ''' joining it back.
    ''' </summary>
    Dim arySearchInfo() As String
    ''' <summary>
    ''' One record per active criterion, in the form
    ''' key|value|toValue|fieldPrefix|type|operatorCode, built by GetSearchInfo and consumed by
    ''' ValidateSearchValues and CreateSql.
    ''' </summary>
    Dim ListOfSearchFields As New List(Of String)
    Private WithEvents mbs As New BindingSource
    ''' <summary>
    ''' While True, the binding source and predetermined-query handlers ignore events, so loading
    ''' the form or rebinding the grid does not run a search or change the ID.
    ''' </summary>
    Dim mbloading As Boolean = False
    ''' <summary>
    ''' When True, the date picker CloseUp handler returns before copying anything into a text box.
    ''' </summary>
    Dim mbSettingDatePicker As Boolean = False
    Dim mbSettingTextBox As Boolean = False
    ''' <summary>
    ''' Holds the stored predetermined queries that back cboPredetermined; it is disposed when the
    ''' form closes.
    ''' </summary>
    Private PreDeterminedQueries As New cQueries(CourtGlobal.Database, CourtGlobal.Globals)
    ''' <summary>
    ''' Zero means no evidence record is selected; Cancel, an empty result and an SQL that could not
    ''' be built all reset it to zero.
    ''' </summary>
    Private _evidenceID As Integer = 0

    Public ReadOnly Property EvidenceID() As Integer
        Get
            Return _evidenceID
        End Get
    End Property

#Region "Search"

    ''' <summary>
    ''' With no argument, builds the SQL from the on-screen criteria; with an argument, runs the
    ''' given SQL text unchanged, which is how predetermined queries are executed.
    ''' </summary>
    Private Sub Search(Optional ByVal pSQL As String = "")
        '------------------------------------------------------------
        'get the sql to use either from caller or from user criteria
        '------------------------------------------------------------
        Dim sql As String = String.Empty
        ' The criteria path must run in this order: GetSearchInfo fills ListOfSearchFields,
        ' ValidateSearchValues rewrites dates in that list, and only then can CreateSql read the
        ' normalised values.
        If pSQL.Length = 0 Then
            GetSearchInfo()
            If ListOfSearchFields.Count = 0 Then
                MessageBox.Show("No values to search on.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim ErrBuilder As System.Text.StringBuilder = ValidateSearchValues()
            If ErrBuilder.Length > 0 Then
                Dim builder As New System.Text.StringBuilder
                builder.AppendLine("Some values are not correct:")
                builder.AppendLine(ErrBuilder.ToString)
                builder.AppendLine("Please correct these problems.")
                MessageBox.Show(builder.ToString, "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            sql = CreateSql()
        Else
            sql = pSQL
        End If
        ' An empty SQL string comes from CreateSql when no predicate was built or the query
        ' template is missing, or from an empty predetermined query.
        If sql.Length = 0 Then
            MessageBox.Show("Could not create SQL query.", "Could Not Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.pnlNoResults.BringToFront()
            _evidenceID = 0
            Exit Sub
        End If
        '----------------------------------------------------------------
        'get data and show it
        '----------------------------------------------------------------
        Dim dt As DataTable = CourtGlobal.Database.GetDataSet(sql, False).Tables(0)
        mbs.DataSource = dt
        ' Binding a new data source can raise CurrentChanged on mbs; the flag keeps those events
        ' from overwriting the selected ID while the grid is rebuilt.
        mbloading = True
        With ugResults
            .DataSource = mbs
            .DataBind()
        End With

        mbloading = False
        ' With rows, the grid is brought in front of the no-results panel; with none, the panel is
        ' shown and the ID cleared so a stale selection cannot be returned.
        If ugResults.Rows.Count > 0 Then
            ugResults.Rows.Item(0).Selected = True
            ugResults.Focus()
            ugResults.BringToFront()
        Else
            pnlNoResults.BringToFront()
            _evidenceID = 0
        End If
        SetColumnHeaders()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK returns whatever EvidenceID currently holds, which can be zero if no row was ever
        ' made current.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _evidenceID = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSearchBonds_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The predetermined query collection is disposed here because it lives for the whole life
        ' of the form.
        If PreDeterminedQueries IsNot Nothing Then PreDeterminedQueries.Dispose()
    End Sub

    Private Sub frmSearchEvidence_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter in the grid accepts the current record, returning OK only for a positive ID; Enter
        ' anywhere else starts a criteria search. Marking the key handled stops it from reaching
        ' any other control.
        Select Case e.KeyData
            Case Keys.Enter
                If ugResults.Focused Then 'ok
                    If Me.EvidenceID > 0 Then
                        Me.DialogResult = DialogResult.OK
                    Else
                        Me.DialogResult = DialogResult.Cancel
                    End If
                Else ' search
                    ' Moving focus to the search button first lets the control being edited finish
                    ' its own validation before the criteria are read.
                    Me.btnSearch.Focus()
                    Search()
                End If
                e.Handled = True
        End Select
    End Sub

#End Region

#Region "Form Load"

    ''' <summary>
    ''' The flag is held while the predetermined list is bound, because binding a data source to a
    ''' combo box can raise selection events that would otherwise run a query.
    ''' </summary>
    Private Sub frmOpenReceipt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mbloading = True

        ' Only queries of type Evidence.Predetermined are offered; each row's Description is shown
        ' and its QueryText becomes the combo's value.
        Dim sql As String = "SELECT * FROM tblQuery where QueryType = 'Evidence.Predetermined'"

        PreDeterminedQueries.Load(sql)
        With cboPredetermined
            .ValueMember = "QueryText"
            .DisplayMember = "Description"
            .DataSource = PreDeterminedQueries
            ' Clearing the selection means nothing is run until the user actively picks a query.
            If PreDeterminedQueries.Count > 0 Then .SelectedIndex = -1
        End With
        ClearSearchCriteria()

        mbloading = False
        txtCaseNumber.Focus()
        LoadComboBoxes()
    End Sub

#Region "Combo Boxes"

    ''' <summary>
    ''' Fills the court type, evidence type and judge combos, each starting with a blank entry whose
    ''' display text and value are empty strings, so the user can choose no value for that
    ''' criterion.
    ''' </summary>
    Private Sub LoadComboBoxes()


        Dim listCourt As New List(Of cComboItem)
        Dim listEtype As New List(Of cComboItem)
        Dim listJudge As New List(Of cComboItem)
        Dim ComboItem As cComboItem = Nothing

        ' add an empty combo box item at index zero so court types remain consistent with case court types
        ComboItem = New cComboItem("", "")
        listCourt.Add(ComboItem)
        For Each CourtType As cCourtType In CourtGlobal.Globals.CourtTypes
            ' The combo value is the court type ID, which cbxCourtType_SelectedValueChanged later
            ' converts to an integer to load the case types.
            ComboItem = New cComboItem(CourtType.CourtType, CourtType.CourtTypeID)
            listCourt.Add(ComboItem)
        Next
        With cbxCourtType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = listCourt
        End With

        ' add an empty combo box item at index zero so etype remains consistent 
        ComboItem = New cComboItem("", "")
        listEtype.Add(ComboItem)
        ' Evidence types come from the EvidenceType lookup list; the lookup code, not a numeric
        ' ID, becomes the combo value.
        For Each e As cLookup In CourtGlobal.Globals.Lookups.GetLookups("EvidenceType", "", "")
            ComboItem = New cComboItem(e.Description, e.Code)
            listEtype.Add(ComboItem)
        Next
        With cbxEvidenceType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = listEtype
        End With


        ComboItem = New cComboItem("", "")
        listJudge.Add(ComboItem)
        For Each j As cPartyJudge In CourtGlobal.Globals.PartyJudges
            ' Only judges marked active are offered as criteria.
            If j.Active Then
                ComboItem = New cComboItem(j.DisplayName, j.PartyID)
                listJudge.Add(ComboItem)
            End If
        Next
        With cbxJudgeID
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = listJudge
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the case type list for a single court type; it is only called with a positive court
    ''' type ID.
    ''' </summary>
    Private Sub LoadCaseTypeCombo(ByVal pCourtTypeID As Integer)
        'load case types for the selected court type
        cbxCaseType.DataSource = Nothing
        Dim list As New List(Of cComboItem)
        Dim ComboItem As cComboItem = Nothing
        ' add an empty combo box item at index zero
        ComboItem = New cComboItem("", "")
        list.Add(ComboItem)
        For Each c As cCaseType In CourtGlobal.Globals.CourtTypes(pCourtTypeID).CaseTypes
            ComboItem = New cComboItem(c.CaseType, c.CaseTypeID)
            list.Add(ComboItem)
        Next
        With cbxCaseType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = list
        End With
    End Sub

    Private Sub SetColumnHeaders()

    End Sub


    ''' <summary>
    ''' Copies the chosen court type ID into txtCourtTypeID, which the search reads, and reloads the
    ''' case types for it. Any earlier case type ID is cleared because it may not belong to the new
    ''' court type.
    ''' </summary>
    Private Sub cbxCourtType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCourtType.SelectedValueChanged
        Dim courtTypeID As Integer = CIntFromObj(cbxCourtType.SelectedValue)
        'case type controls
        txtCaseTypeID.Text = ""
        If courtTypeID > 0 Then
            txtCourtTypeID.Text = CourtGlobal.Globals.CourtTypes.GetByCourtTypeID(courtTypeID).CourtTypeID.ToString
            LoadCaseTypeCombo(courtTypeID)
        Else
            txtCourtTypeID.Text = ""
            ' With no court type, the case type combo has no data source, which is what
            ' cbxCaseType_DropDown checks to block opening it.
            cbxCaseType.DataSource = Nothing
        End If
    End Sub


    Private Sub cbxCaseType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCaseType.DropDown
        ' A missing data source means no court type has been chosen yet, so the drop-down is
        ' closed and focus sent back to the court type combo.
        If cbxCaseType.DataSource Is Nothing Then
            MessageBox.Show("Please select a court type first.", "No Court Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cbxCaseType.DroppedDown = False
            cbxCourtType.Focus()
        End If
    End Sub

    Private Sub cbxCaseType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCaseType.SelectedValueChanged
        ' Only a positive case type ID is written to txtCaseTypeID; any other value leaves the box
        ' empty so case type drops out of the search.
        Dim caseTypeID As Integer = CIntFromObj(cbxCaseType.SelectedValue)
        txtCaseTypeID.Text = ""
        If caseTypeID > 0 Then
            txtCaseTypeID.Text = CourtGlobal.Globals.CaseTypes(caseTypeID).CaseTypeID.ToString
        Else
            txtCaseTypeID.Text = ""
        End If
    End Sub


    Private Sub cbxEvidenceType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxEvidenceType.SelectedValueChanged
        ' Evidence type values are string codes, so a non-empty code, rather than a positive
        ' number, decides whether the criterion is set.
        Dim etypeCodeID As String = StringFromObject(cbxEvidenceType.SelectedValue)
        If etypeCodeID.Length > 0 Then
            txtEvidenceType.Text = etypeCodeID
        Else
            txtEvidenceType.Text = String.Empty
        End If
    End Sub

    Private Sub cbxJudgeID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxJudgeID.SelectedValueChanged
        ' The judge's party ID is copied to txtJudgeID only when it is positive; otherwise the box
        ' is emptied.
        Dim judgeID As Integer = CIntFromObj(cbxJudgeID.SelectedValue)
        txtJudgeID.Text = ""
        If judgeID > 0 Then
            txtJudgeID.Text = judgeID.ToString
        Else
            txtJudgeID.Text = ""
        End If
    End Sub

#End Region

#End Region

#Region "Search Criteria"

    ''' <summary>
    ''' Only the direct children of ugbSearchCriteria are reset; text boxes and date pickers are
    ''' emptied, while combos not named with the cbx prefix are set to index 2.
    ''' </summary>
    Private Sub ClearSearchCriteria()

        For Each ctrl As Control In ugbSearchCriteria.Controls
            If TypeOf (ctrl) Is DateTimePicker Then
                DirectCast(ctrl, DateTimePicker).Text = ""
            ElseIf TypeOf (ctrl) Is TextBox Then
                DirectCast(ctrl, TextBox).Text = ""
            ElseIf TypeOf (ctrl) Is ComboBox Then
                ' Substring(0, 3) throws for a name shorter than three characters, so every combo
                ' in the group needs a name of at least that length.
                If ctrl.Name.Substring(0, 3) <> "cbx" Then
                    DirectCast(ctrl, ComboBox).SelectedIndex = 2
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one predicate per search record, joining them with WHERE for the first and AND for
    ''' the rest, and puts the result into the stored SearchEvidence template. For example, a record
    ''' CaseNumber|12'A||x.|string with the Contains code becomes x.CaseNumber LIKE '%12''A%'.
    ''' </summary>
    Private Function CreateSql() As String

        Dim x As Integer = 0
        Dim strListPredicate As New System.Text.StringBuilder
        Dim aryItems() As String
        Dim strPredicate As String = String.Empty
        Dim comparisonOperator As SearchType = SearchType.NotUsed

        For Each str As String In ListOfSearchFields
            x += 1
            aryItems = str.Split(("|").ToCharArray)
            ' The sixth field holds the operator code that GetSearchInfo stored as an integer.
            comparisonOperator = CType(CIntFromString(aryItems(5)), SearchType)
            ' The builder is reset on every pass so each iteration appends only its own predicate
            ' to strPredicate.
            strListPredicate.Length = 0
            With strListPredicate
                If x = 1 Then
                    .AppendLine("WHERE ")
                Else
                    .AppendLine("  AND")
                End If
                ' The column name is the field prefix from the control's Tag followed by the key,
                ' which is the control name without its three-letter prefix.
                strListPredicate.Append("  " & aryItems(3) & "@SearchField ")
                Select Case comparisonOperator
                    Case SearchType.Contains
                        .AppendLine(" LIKE '%@SearchValue%' ")
                    Case SearchType.StartsWith
                        .AppendLine(" LIKE '@SearchValue%' ")
                    Case SearchType.EndsWith
                        .AppendLine(" LIKE '%@SearchValue' ")
                    Case SearchType.IsEqualTo
                        .AppendLine(" = '@SearchValue' ")
                    Case SearchType.IsNumericEqualTo
                        ' Numeric equality leaves the value unquoted; booleans also use this form,
                        ' with the value 1 or 0.
                        .AppendLine(" = @SearchValue ")
                    Case SearchType.Between
                        .AppendLine(" >= @SearchValue  AND " & aryItems(3) & "@SearchField <= @SearchToValue ")
                    Case SearchType.BetweenDateOnly
                        ' The upper bound uses the day after the TO date with a strict less-than,
                        ' so every time on the TO day is included; when no TO date was given, both
                        ' bounds are the same date and the search covers that single day.
                        .AppendLine(" >= '@SearchValue'  AND  " & aryItems(3) & "@SearchField < DATEADD(day,1,'@SearchToValue')")
                End Select
            End With
            ' The placeholders are replaced after this predicate is appended; earlier predicates
            ' no longer contain them, so only the new one changes.
            strPredicate &= strListPredicate.ToString
            strPredicate = strPredicate.Replace("@SearchField", aryItems(0))
            ' Single quotes in values are doubled so they stay inside the SQL string literals
            ' built above.
            strPredicate = strPredicate.Replace("@SearchValue", aryItems(1).Replace("'", "''"))
            strPredicate = strPredicate.Replace("@SearchToValue", aryItems(2).Replace("'", "''"))
        Next
        If strPredicate.Length > 0 Then
            ' The template must contain the @Predicate placeholder, which receives the whole WHERE
            ' clause built above.
            Dim query As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("SearchEvidence", "Evidence.Search")
            If query Is Nothing Then
                MessageBox.Show("The query 'SearchEvidence' has not been set up in the database.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return String.Empty
            Else
                Return query.QueryText.Replace("@Predicate", strPredicate)
            End If
        Else
            Return String.Empty
        End If
    End Function

#End Region

#Region "Search Information"

    ''' <summary>
    ''' Returns one line of text for each bad value, so an empty builder means every record passed.
    ''' Date values that pass are rewritten in ListOfSearchFields in the short date format, which
    ''' CreateSql then uses.
    ''' </summary>
    Private Function ValidateSearchValues() As System.Text.StringBuilder
        Dim ErrBuilder As New System.Text.StringBuilder
        Dim strSearchInfo As String = String.Empty

        For i As Integer = 0 To ListOfSearchFields.Count - 1
            strSearchInfo = ListOfSearchFields.Item(i)
            arySearchInfo = strSearchInfo.Split(("|").ToCharArray)
            Dim comparisonOperator As SearchType = CType(CIntFromString(arySearchInfo(5)), SearchType)
            Dim sSearchType As String = arySearchInfo(4)
            Select Case sSearchType
                ' For integer and decimal fields the TO value is only checked when the operator is
                ' Between, which GetSearchInfo sets only when a Range box has text.
                Case "integer", "int"
                    Dim tmpInt As Integer
                    'SearchField, searchValue, sSearchType
                    If Not (Integer.TryParse(arySearchInfo(1), tmpInt)) Then
                        ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires an integer.")
                    End If
                    If comparisonOperator = SearchType.Between Then
                        If Not (Integer.TryParse(arySearchInfo(2), tmpInt)) Then
                            ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires an integer.")
                        End If
                    End If
                Case "decimal"
                    Dim tmpDecimal As Decimal
                    If Not (Decimal.TryParse(arySearchInfo(1), tmpDecimal)) Then
                        ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a decimal.")
                    End If
                    If comparisonOperator = SearchType.Between Then
                        If Not (Decimal.TryParse(arySearchInfo(2), tmpDecimal)) Then
                            ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a decimal.")
                        End If
                    End If
                Case "string"
                    'nothing to check here
                Case "date"
                    Dim tmpDate As Date
                    Dim strDate As String = arySearchInfo(1)
                    ' An eight-character date is read as two digits, two digits and four digits,
                    ' so 01022008 becomes 01/02/2008 before parsing.
                    If strDate.Length = 8 Then
                        strDate = String.Format("{0}/{1}/{2}", strDate.Substring(0, 2), strDate.Substring(2, 2), strDate.Substring(4, 4))
                    End If
                    ' Dates before the year 1800 are rejected even when they parse.
                    If Not Date.TryParse(strDate, tmpDate) OrElse tmpDate.Year < 1800 Then
                        ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a valid date format... eg(1/2/2008)")
                    Else
                        arySearchInfo(1) = tmpDate.ToShortDateString
                    End If
                    ' GetSearchInfo copies the FROM date into the TO value when no range was
                    ' entered, so for date fields this branch runs whenever a date was given.
                    If arySearchInfo(2).Length > 0 Then
                        strDate = arySearchInfo(2)
                        If strDate.Length = 8 Then
                            strDate = String.Format("{0}/{1}/{2}", strDate.Substring(0, 2), strDate.Substring(2, 2), strDate.Substring(4, 4))
                        End If
                        If Not Date.TryParse(strDate, tmpDate) OrElse tmpDate.Year < 1800 Then
                            ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a valid date format... eg(1/2/2008)")
                        Else
                            arySearchInfo(2) = tmpDate.ToShortDateString
                        End If
                    End If
                Case "boolean"
                    Dim tmpBool As Boolean
                    ' Accepts 1 or 0, which GetSearchInfo produces for boolean combos, or any text
                    ' that Boolean.TryParse recognises.
                    If arySearchInfo(1) <> "1" AndAlso arySearchInfo(1) <> "0" AndAlso Not (Boolean.TryParse(arySearchInfo(1), tmpBool)) Then
                        ErrBuilder.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires True or False.")
                    End If
            End Select
            ' Every record is rebuilt and written back, even when nothing in it changed.
            strSearchInfo = Join(arySearchInfo, "|")
            ListOfSearchFields.Item(i) = strSearchInfo
        Next
        Return ErrBuilder
    End Function

    ''' <summary>
    ''' Turns a lower-cased field key into the label used in validation messages; any key not listed
    ''' gets fixed fallback text.
    ''' </summary>
    Private Function GetUISearchFieldName(ByVal pSearchField As String) As String
        '---------------------------------
        'get the ui name for the search field
        '---------------------------------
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
            Case "releasedate"
                Return "Release Date"
            Case "bondstatus"
                Return "Status"
            Case Else
                Return "could not find ui field name"
        End Select
    End Function

    ''' <summary>
    ''' Rebuilds ListOfSearchFields from the top-level controls of ugbSearchCriteria. A text box or
    ''' combo takes part when its Tag holds field prefix|type, and the key comes from its name after
    ''' the first three characters.
    ''' </summary>
    Private Sub GetSearchInfo()
        Dim c As System.Windows.Forms.Control
        ListOfSearchFields.Clear()
        Dim txt As System.Windows.Forms.TextBox = Nothing
        Dim txtTo As System.Windows.Forms.TextBox = Nothing
        Dim cbx As System.Windows.Forms.ComboBox = Nothing
        Dim skey As String = String.Empty
        Dim svalue As String = String.Empty
        Dim sfield As String = String.Empty
        Dim stype As String = String.Empty
        Dim stovalue As String = String.Empty
        Dim comparisonOperator As SearchType = SearchType.NotUsed
        Dim sCompOp As Integer = 0

        For Each c In ugbSearchCriteria.Controls
            '------------------------------------------------------
            'search criteria is either textboxes or combo boxes
            '------------------------------------------------------
            If c.Name.Substring(0, 3) <> "cbx" Then
                If TypeOf (c) Is TextBox Then
                    txt = DirectCast(c, TextBox)
                    ' Range boxes are not criteria on their own; they are read below as the TO
                    ' value of the box whose name they extend.
                    If txt.Name.Contains("Range") Then Continue For
                    '------------------------------------------------
                    'we have text in textbox, find our if we have a range
                    '------------------------------------------------
                    If txt.Text.Length > 0 Then
                        'found a searchValue
                        skey = txt.Name.Substring(3)
                        svalue = txt.Text
                        Dim ary() As String = txt.Tag.ToString.Split(("|").ToCharArray)
                        sfield = ary(0)
                        stype = ary(1)
                    Else
                        Continue For
                    End If
                ElseIf TypeOf (c) Is ComboBox Then
                    cbx = DirectCast(c, ComboBox)
                    ' Only None, True and False are handled here, with True stored as 1 and False
                    ' as 0; any other text, such as an operator choice, skips the combo.
                    If String.Compare(cbx.Text, "none", True) = 0 Then
                        Continue For
                    ElseIf String.Compare(cbx.Text, "true", True) = 0 Then
                        svalue = "1"
                    ElseIf String.Compare(cbx.Text, "false", True) = 0 Then
                        svalue = "0"
                    Else
                        Continue For
                    End If
                    skey = cbx.Name.Substring(3)
                    Dim ary() As String = cbx.Tag.ToString.Split(("|").ToCharArray)
                    sfield = ary(0)
                    stype = ary(1)
                Else
                    Continue For
                End If
                '--------------------------------------------------------
                'here we have one item in searchType (String, Integer, Date or Boolean)
                '--------------------------------------------------------
                txt = Nothing
                cbx = Nothing

                'search type codes for SQL
                'contains = 0
                'startswith = 1
                'endswith = 2
                'isequalto string = 3
                'isnumericequalto = 4
                'BetweenNumbers = 6
                'between dates = 7
                'NOTUSED = 8
                Select Case stype
                    Case "string"
                        'look for combobox with smae key which specifies how to search text fields in the sql
                        comparisonOperator = GetSearchTypeFromComboBox(DirectCast(Me.ugbSearchCriteria.Controls("cbo" & skey), ComboBox))
                    Case "integer", "decimal", "int"
                        ' check that the range control has relevant text
                        txtTo = TryCast(ugbSearchCriteria.Controls("txt" & skey & "Range"), TextBox)
                        If txtTo IsNot Nothing Then
                            If txtTo.Text.Length > 0 Then
                                stovalue = txtTo.Text
                                comparisonOperator = SearchType.Between
                            Else
                                comparisonOperator = SearchType.IsNumericEqualTo
                            End If
                        Else
                            comparisonOperator = SearchType.IsNumericEqualTo
                        End If
                    Case "date"
                        ' Dates are always searched as a range, with the FROM date as the TO value
                        ' when no Range box has text.
                        txtTo = TryCast(ugbSearchCriteria.Controls("txt" & skey & "Range"), TextBox)
                        If txtTo IsNot Nothing Then
                            If txtTo.Text.Length > 0 Then
                                stovalue = txtTo.Text
                            Else
                                stovalue = svalue
                            End If
                        Else
                            stovalue = svalue
                        End If
                        comparisonOperator = SearchType.BetweenDateOnly
                    Case "boolean"
                        comparisonOperator = SearchType.IsNumericEqualTo
                    Case Else
                        comparisonOperator = SearchType.NotUsed
                End Select
                txtTo = Nothing
                'set up searchfields arraylist
                sCompOp = CIntFromObj(comparisonOperator)
                ' A type not listed above gets NotUsed, and such a control adds no record.
                If comparisonOperator <> SearchType.NotUsed Then
                    ListOfSearchFields.Add(String.Format("{0}|{1}|{2}|{3}|{4}|{5}", skey, svalue, stovalue, sfield, stype, sCompOp.ToString))
                End If

            End If
        Next c
    End Sub


    ''' <summary>
    ''' Maps the text of the selected operator item to a SearchType; unrecognised text falls back to
    ''' Contains. The combo needs a selected item, since its text is read directly.
    ''' </summary>
    Private Function GetSearchTypeFromComboBox(ByVal pComboBox As ComboBox) As SearchType
        'search type codes for SQL
        'contains = 0
        'startswith = 1
        'endswith = 2
        'isequalto string = 3
        'isnumericequalto = 4
        'BetweenNumbers = 6
        'between dates = 7
        'NOTUSED = 8

        If pComboBox IsNot Nothing Then
            'search combo box for search criteria
            Select Case pComboBox.SelectedItem.ToString.ToLower
                Case "contains"
                    Return SearchType.Contains
                Case "starts with"
                    Return SearchType.StartsWith
                Case "ends with"
                    Return SearchType.EndsWith
                Case "exact match"
                    Return SearchType.IsEqualTo
                Case "true", "false"
                    Return SearchType.IsEqualTo
                Case Else
                    Return SearchType.Contains
            End Select
        Else
            Return SearchType.IsEqualTo
        End If
    End Function

#End Region

#Region "Data Binding"

    ''' <summary>
    ''' Takes the ID of the binding source's current row, except while the grid is being rebound,
    ''' when the flag is set.
    ''' </summary>
    Private Sub mbs_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbs.CurrentChanged
        If Not mbloading Then
            Dim rdv As DataRowView = CType(mbs.Current, DataRowView)
            If rdv IsNot Nothing Then
                _evidenceID = CIntFromObj(rdv("EvidenceID"))
            End If
        End If
    End Sub

#End Region

#Region "Grid"

    ''' <summary>
    ''' Cancelling cell activation and selecting the active row keeps the grid in whole-row
    ''' selection, so no cell can be edited.
    ''' </summary>
    Private Sub ugCasebonds_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles ugResults.BeforeCellActivate
        ugResults.DisplayLayout.ActiveRow.Selected = True
        e.Cancel = True
    End Sub

    Private Sub ugCasebonds_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugResults.DoubleClickRow
        ' The ID is read straight from the double-clicked row's EvidenceID cell rather than from
        ' the binding source's current row.
        _evidenceID = CIntFromObj(e.Row.Cells("EvidenceID").Value.ToString)
        ' Setting DialogResult on a modal form closes it, so a double-click both selects the
        ' record and ends the dialog.
        If Me.EvidenceID > 0 Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

#End Region

    Private Sub cboPredetermined_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cboPredetermined.SelectionChangeCommitted
        If Not mbloading Then
            ' SelectedValue holds the QueryText column, so the stored SQL is run exactly as it is
            ' stored.
            Dim sql As String = cboPredetermined.SelectedValue.ToString
            Search(sql)
        End If
    End Sub

    ''' <summary>
    ''' Copies the picker's text into the text box named txt plus the picker name without its
    ''' prefix, so dtpExhibitDateRange fills txtExhibitDateRange, the TO value for the exhibit date.
    ''' </summary>
    Private Sub dtpPostDate_CloseUp(sender As Object, e As System.EventArgs) Handles dtpExhibitDate.CloseUp, dtpExhibitDateRange.CloseUp
        If Me.mbloading Then Exit Sub
        If mbSettingDatePicker Then Exit Sub
        Dim txtName As String = String.Format("txt{0}", DirectCast(sender, DateTimePicker).Name.Substring(3))
        Dim txt As TextBox = DirectCast(ugbSearchCriteria.Controls(txtName), TextBox)
        If txt IsNot Nothing Then
            ' The flag is raised only for the duration of the assignment to the text box.
            Me.mbSettingTextBox = True
            txt.Text = DirectCast(sender, DateTimePicker).Text
            Me.mbSettingTextBox = False
        End If
    End Sub

    Private Sub picEvent_Click(sender As Object, e As EventArgs) Handles picEvent.Click
        ' Opens the event picker in single-selection mode; on OK the first selected event's text
        ' and EventID fill the description combo and txtEventID.
        Using frm As New frmNextEvent2(Nothing)
            frm.DisplayMode = frmNextEvent2.eDisplayMode.SelectSingleEvent
            If frm.ShowDialog = DialogResult.OK Then
                Me.cbxEventDescription.Text = frm.SelectedEvents.Items(0).ToString
                Me.txtEventID.Text = frm.SelectedEvents.Items(0).EventID.ToString
            End If
        End Using
    End Sub

    Private Sub cbxEventDescription_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxEventDescription.Validating
        ' Clearing the description also clears the event ID, so the event criterion drops out of
        ' the next search.
        If Me.cbxEventDescription.Text.Length = 0 Then txtEventID.Text = String.Empty
    End Sub

End Class
