' Lets the user find a receipt transaction or a payment plan from the inputs on pnlBase, then
' hands the choice back through TransactionID, PaymentPlanID and RecordType with an OK dialog
' result. A search reads the non-empty inputs into pipe-delimited entries in ListOfSearchFields
' and validates them by column type. It turns them into a WHERE predicate and puts that in place
' of @Predicate in the stored SearchTransaction query, then binds the result to ugTransactions
' through mbs. The unposted button skips the input steps and hands Search a finished query. Row
' movement, double-click, Enter and a one-row result all set _TransactionID, and Cancel puts it
' back to 0.
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports System.Text

Partial Public Class frmOpenReceipt
    Inherits FENRIZAForm

    ''' <summary>
    ''' Zero means no transaction is picked; Cancel, an empty result and a query that could not be
    ''' built all return it to 0.
    ''' </summary>
    Private _TransactionID As Int32 = 0
    ''' <summary>
    ''' Scratch split of one search entry, overwritten by ValidateSearchValues for each entry in
    ''' turn.
    ''' </summary>
    Private arySearchInfo() As String
    ''' <summary>
    ''' Each entry is FieldName|SearchValue|SearchToValue|ColumnName|ColumnType|SearchTypeNum, built
    ''' by GetSearchInfo and read by position in Search, ValidateSearchValues and CreateSql.
    ''' </summary>
    Private ListOfSearchFields As New List(Of String)
    Private WithEvents mbs As New BindingSource
    ''' <summary>
    ''' True only while the grid is being bound, so CurrentChanged and the payment plan TextChanged
    ''' handler ignore events raised by binding.
    ''' </summary>
    Private mbloading As Boolean = False
    Private _PaymentPlanID As Int32 = 0
    ''' <summary>
    ''' Becomes PaymentPlan only when the search held a lone PaymentPlanID that PaymentPlanExists
    ''' reports on; otherwise it stays Transaction.
    ''' </summary>
    Private _RecordType As eRecordType = eRecordType.Transaction
    ''' <summary>
    ''' These values travel as integer text in the sixth segment of each entry and are read back
    ''' with CIntFromString, so each number must stay paired with its member.
    ''' </summary>
    Private Enum eSearchType
        Contains = 0
        StartsWith = 1
        EndsWith = 2
        ExactMatch = 3
        SingleValue = 4
        Range = 5
        DateRange = 6
        None = 7
    End Enum
    Public Enum eRecordType
        Transaction = 0
        PaymentPlan = 1
    End Enum
    Public ReadOnly Property TransactionID() As Int32
        Get
            Return _TransactionID
        End Get
    End Property
    Public ReadOnly Property PaymentPlanID() As Int32
        Get
            Return _PaymentPlanID
        End Get
    End Property
    Public ReadOnly Property RecordType() As eRecordType
        Get
            Return _RecordType
        End Get
    End Property
    ''' <summary>
    ''' With no argument, builds the query from the inputs; with pSQL, runs that text as given and
    ''' skips collection and validation. Either way an empty query shows a message and the
    ''' no-results panel, and a result of exactly one row picks that transaction at once.
    ''' </summary>
    Private Sub Search(Optional ByVal pSQL As String = "")
        Dim sSQL As String = String.Empty
        If pSQL.Length = 0 Then
            Call GetSearchInfo()
            If ListOfSearchFields.Count = 0 Then
                'do not try to do search if nothing entered.
                MessageBox.Show("No values to search on.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' An empty builder means every entry passed; otherwise it holds one message line per
            ' bad value.
            Dim sb As System.Text.StringBuilder = ValidateSearchValues()
            If sb.Length > 0 Then
                Dim sbMain As New System.Text.StringBuilder
                sbMain.AppendLine("Some values are not correct:")
                sbMain.AppendLine(sb.ToString)
                sbMain.AppendLine("Please correct these problems.")
                MessageBox.Show(sbMain.ToString(), "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' A lone PaymentPlanID entry is treated as a plan lookup rather than a transaction
            ' search: an entry PaymentPlanID|42|... sets _PaymentPlanID to 42 and, when
            ' PaymentPlanExists returns more than 0, closes the form with OK.
            If ListOfSearchFields.Count = 1 Then
                Dim aryInfo() As String = ListOfSearchFields(0).Split("|".ToCharArray)
                If String.Compare(aryInfo(0), "PaymentPlanID", True) = 0 Then
                    _PaymentPlanID = CIntFromString(aryInfo(1))
                    If cPaymentPlans.PaymentPlanExists(_PaymentPlanID) > 0 Then
                        _RecordType = eRecordType.PaymentPlan
                        Array.Clear(aryInfo, 0, aryInfo.Length)
                        Array.Resize(aryInfo, 0)
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        MessageBox.Show("There are no scheduled payment records needing to be paid for this payment plan.", "No Payments Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                Array.Clear(aryInfo, 0, aryInfo.Length)
                Array.Resize(aryInfo, 0)
            End If
            ' CreateSql gives an empty string when there are no entries or when no
            ' SearchTransaction query is found.
            sSQL = CreateSql()
        Else
            sSQL = pSQL
        End If
        If sSQL.Length = 0 Then
            MessageBox.Show("Could not create SQL query.", "Could Not Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            pnlNoResults.BringToFront()
            _TransactionID = 0
            Exit Sub
        End If
        ' Only the first table of the result is used.
        Dim dt As DataTable = CourtGlobal.Database.GetDataSet(sSQL, False).Tables(0)
        mbs.DataSource = dt
        mbloading = True
        With ugTransactions
            .DataSource = mbs
            .DataBind()
        End With
        mbloading = False
        ' The first row is selected and focused so that Enter in the grid accepts it.
        If ugTransactions.Rows.Count > 0 Then
            ugTransactions.Rows(0).Selected = True
            ugTransactions.Focus()
            ugTransactions.BringToFront()
            If ugTransactions.Rows.Count = 1 Then
                _TransactionID = CIntFromObj(ugTransactions.Rows(0).Cells("TransactionID").Value)
                If TransactionID > 0 Then
                    ' On a form shown with ShowDialog, setting DialogResult ends the dialog, so a
                    ' one-row result returns without another click.
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            End If
        Else
            pnlNoResults.BringToFront()
            _TransactionID = 0
        End If
        ' Runs after both outcomes, so the result must carry the seven column names used there
        ' even when it has no rows.
        SetColumnHeaders()
    End Sub
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        _TransactionID = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmOpenReceipt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            ' In the grid, Enter accepts the held transaction, or cancels when none is held;
            ' anywhere else it moves focus to the search button and runs the search. Handled keeps
            ' the key from further processing.
            Case Keys.Enter
                If ugTransactions.Focused Then
                    If TransactionID > 0 Then
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Else
                        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    End If
                Else
                    btnSearch.Focus()
                    Search()
                End If
                e.Handled = True

        End Select
    End Sub
    Private Sub frmOpenReceipt_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtReceiptNumber.Focus()
        ' Index 2 is the same choice ClearControls restores for every cbo combo, so the load state
        ' matches a cleared form.
        cboReferenceNumber.SelectedIndex = 2
        cboTransactionName.SelectedIndex = 2
        cboStatus.SelectedIndex = 2
        Call FillcbxCombos()
        Call PopulateCashiers()
    End Sub
    ''' <summary>
    ''' Columns are looked up by name, so the query's result has to contain all seven of these.
    ''' </summary>
    Private Sub SetColumnHeaders()
        'tblTransaction.TransactionID, tblTransaction.ReceiptNumber, tblTransaction.CheckNumber, 
        'tblTransaction.CashierDate, tblTransaction.TransactionName, tblTransaction.ReferenceNumber, tblTransaction.Status
        With ugTransactions
            .DisplayLayout.Bands(0).Columns("TransactionID").Header.Caption = "TransID"
            .DisplayLayout.Bands(0).Columns("ReceiptNumber").Header.Caption = "Receipt#"
            .DisplayLayout.Bands(0).Columns("CheckNumber").Header.Caption = "Check# (issued)"
            .DisplayLayout.Bands(0).Columns("CashierDate").Header.Caption = "Trans Date"
            .DisplayLayout.Bands(0).Columns("TransactionName").Header.Caption = "Receipt Name"
            .DisplayLayout.Bands(0).Columns("ReferenceNumber").Header.Caption = "Check# (received)"
            .DisplayLayout.Bands(0).Columns("Status").Header.Caption = "Status"
        End With
    End Sub

    ''' <summary>
    ''' Fills the court type picker with a blank first item, so index 0 means no court type,
    ''' followed by every court type in the global list. Sort is called on that global collection
    ''' itself.
    ''' </summary>
    Private Sub FillcbxCombos()
        Dim ComboItem As cComboItem = Nothing
        Dim colComboItems As New List(Of cComboItem)
        ComboItem = New cComboItem("", "")
        colComboItems.Add(ComboItem)
        With CourtGlobal.Globals.CourtTypes
            .Sort("CourtType")
        End With
        For Each courtType As cCourtType In CourtGlobal.Globals.CourtTypes
            ' Display is the court type name and the value is its ID, which
            ' cbxCourtType_SelectedIndexChanged copies into txtCourtTypeID.
            ComboItem = New cComboItem(courtType.CourtType, courtType.CourtTypeID)
            colComboItems.Add(ComboItem)
        Next
        With cbxCourtType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = colComboItems
        End With
    End Sub

    ''' <summary>
    ''' Lists users who have cashiered at least one transaction, leaving out party IDs of 0 or less,
    ''' and adds the current user when not already present so that user is always offered. The list
    ''' is then re-sorted by login.
    ''' </summary>
    Private Sub PopulateCashiers()
        Dim sSql As String = "select * from tblparty where partyid in (select distinct cashierbyuserid from tbltransaction) and partyid > 0 order by userlogin"
        Dim colParties As New cParties(CourtGlobal.Database, CourtGlobal.Globals)
        colParties.Load(sSql)
        If colParties.Contains(CourtGlobal.DataLayer.CurrentUser.PartyID) = False Then
            Dim party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            party.Load(CourtGlobal.DataLayer.CurrentUser.PartyID)
            colParties.Add(party)
        End If
        colParties.Sort("UserLogin")
        cbxCashieredBy.Items.Clear()
        cbxCashieredBy.Items.Add(New cComboItem("", ""))
        For Each party As cParty In colParties
            ' The value is the party ID as text; cbxCashieredBy_SelectedIndexChanged copies it
            ' into txtCashierByUserID, which is the box the search reads.
            cbxCashieredBy.Items.Add(New cComboItem(party.UserLogin, party.PartyID.ToString()))
        Next
        cbxCashieredBy.DisplayMember = "Display"
        cbxCashieredBy.ValueMember = "Value"

        ' Choosing the blank item raises SelectedIndexChanged, which empties txtCashierByUserID.
        cbxCashieredBy.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Searches for pending transactions that have no cashier date, handing Search a finished query
    ''' so the inputs and their validation play no part.
    ''' </summary>
    Private Sub btnUnposted_Click(sender As System.Object, e As System.EventArgs) Handles btnUnposted.Click
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("WHERE")
        sb.AppendLine("    t.CashierDate is NULL")
        sb.AppendLine("  AND ")
        sb.AppendLine("    t.Status = 'PENDINGTRANS' ")
        Dim pSql As String = String.Empty

        Dim query As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("SearchTransaction", "Financial")
        If query Is Nothing Then
            MessageBox.Show("The query 'SearchTransaction' has not been set up in the database.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The stored query text must hold the @Predicate marker; the predicate built here, WHERE
        ' included, takes its place.
        pSql = query.QueryText.Replace("@Predicate", sb.ToString)

        Call Search(pSql)
    End Sub

    ''' <summary>
    ''' Resets every search input on pnlBase except the one named, so that one can be searched
    ''' alone. Date boxes go to DateTime.MinValue, which GetSearchInfo treats as empty.
    ''' </summary>
    Private Sub ClearControls(Optional ByVal psOmitControlName As String = "")
        For Each ctrl As Control In pnlBase.Controls
            If psOmitControlName.Length > 0 Then
                If String.Compare(psOmitControlName, ctrl.Name, True) = 0 Then
                    Continue For
                End If
            End If
            Select Case True
                Case TypeOf ctrl Is TextBox
                    Dim txt As TextBox = DirectCast(ctrl, TextBox)
                    txt.Text = String.Empty
                Case TypeOf ctrl Is ComboBox
                    Dim cbo As ComboBox = DirectCast(ctrl, ComboBox)
                    ' cbo combos go back to index 2 as at load; cbx pickers go back to their blank
                    ' first item, whose SelectedIndexChanged then empties the linked ID text box.
                    If cbo.Name.StartsWith("cbo") Then
                        cbo.SelectedIndex = 2
                    ElseIf cbo.Name.StartsWith("cbx") Then
                        cbo.SelectedIndex = 0
                    End If
                Case TypeOf ctrl Is CourtDateBox
                    Dim txt As CourtDateBox = DirectCast(ctrl, CourtDateBox)
                    txt.Value = DateTime.MinValue
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Builds one clause per entry and joins them with AND, the first one opening with WHERE. The
    ''' column written is ColumnName immediately followed by FieldName, so the column part of a Tag
    ''' acts as a prefix to the name taken from the control.
    ''' </summary>
    Private Function CreateSql() As String
        Dim iCnt As Integer = 0
        Dim sb As New System.Text.StringBuilder
        Dim ary() As String
        Dim sRet As String = String.Empty
        Dim SearchType As eSearchType = eSearchType.None

        For Each strSearchReq As String In ListOfSearchFields
            iCnt += 1
            ary = strSearchReq.Split("|".ToCharArray)
            SearchType = CIntFromString(ary(5))
            ' sb holds only the current clause, while sRet gathers all of them.
            sb.Length = 0
            With sb
                If iCnt = 1 Then
                    .AppendLine("WHERE ")
                Else
                    .AppendLine("  AND")
                End If
                ' For example, a Contains entry for ReceiptNumber with value 12 adds a WHERE line
                ' and then the prefixed ReceiptNumber followed by LIKE '%12%'.
                sb.Append("  " & ary(3) & "@SearchField ")
                Select Case SearchType
                    Case eSearchType.Contains
                        .AppendLine(" LIKE '%@SearchValue%' ")
                    Case eSearchType.StartsWith
                        .AppendLine(" LIKE '@SearchValue%' ")
                    Case eSearchType.EndsWith
                        .AppendLine(" LIKE '%@SearchValue' ")
                    Case eSearchType.ExactMatch
                        .AppendLine(" = '@SearchValue' ")
                    Case eSearchType.SingleValue
                        .AppendLine(" = @SearchValue ")
                    Case eSearchType.Range
                        ' Range is inclusive at both ends: TransactionID 5 to 9 gives >= 5 AND the
                        ' same column <= 9.
                        .AppendLine(" >= @SearchValue " & " AND " & ary(3) & "@SearchField <= @SearchToValue ")
                    Case eSearchType.DateRange
                        ' The end date gets one day added, so 1/2/2008 to 1/2/2008 compares
                        ' against <= midnight starting 1/3/2008 and takes in every time during
                        ' 1/2/2008.
                        .AppendLine(" >= '@SearchValue' " & " AND  " & ary(3) & "@SearchField <= DATEADD(day,1,'@SearchToValue')")
                End Select
            End With
            ' Replacing across the whole of sRet only touches the new clause, because earlier
            ' clauses already had their markers replaced. Single quotes are doubled so a value
            ' such as it's stays inside its SQL string literal; SingleValue and Range values are
            ' written unquoted, which is why numeric entries go through ValidateSearchValues
            ' first.
            sRet = sRet & sb.ToString
            sRet = sRet.Replace("@SearchField", ary(0))
            sRet = sRet.Replace("@SearchValue", ary(1).Replace("'", "''"))
            sRet = sRet.Replace("@SearchToValue", ary(2).Replace("'", "''"))
        Next

        ' Empty when there were no entries; when no SearchTransaction query is found the result is
        ' also empty, which Search reports as a query it could not create.
        If sRet.Length > 0 Then
            Dim query As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("SearchTransaction", "Financial")
            If query Is Nothing Then
                MessageBox.Show("The query 'SearchTransaction' has not been set up in the database.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                sRet = String.Empty
            Else
                sRet = query.QueryText.Replace("@Predicate", sRet)
            End If
        Else
            Return String.Empty
        End If
        Return sRet
    End Function

    ''' <summary>
    ''' Checks each entry's values against the type from its control's Tag and collects one message
    ''' line per failure; string entries are not checked. The second value is checked for numbers
    ''' only when the search type is Range, and for dates whenever it is present, which
    ''' GetSearchInfo always arranges for dates.
    ''' </summary>
    Private Function ValidateSearchValues() As System.Text.StringBuilder
        Dim sb As New System.Text.StringBuilder
        For Each strSearchReq As String In ListOfSearchFields
            arySearchInfo = strSearchReq.Split("|".ToCharArray)
            Dim colType As Integer = CIntFromString(arySearchInfo(5))
            Dim SearchType As eSearchType = colType
            Select Case arySearchInfo(4)
                Case "integer"
                    Dim result As Integer
                    If Integer.TryParse(arySearchInfo(1), result) = False Then
                        sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires an integer.")
                    End If
                    If SearchType = eSearchType.Range Then
                        If Integer.TryParse(arySearchInfo(2), result) = False Then
                            sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires an integer.")
                        End If
                    End If
                Case "decimal"
                    Dim result As Decimal
                    If Decimal.TryParse(arySearchInfo(1), result) = False Then
                        sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a decimal.")
                    End If
                    If SearchType = eSearchType.Range Then
                        If Decimal.TryParse(arySearchInfo(2), result) = False Then
                            sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a decimal.")
                        End If
                    End If
                Case "string"
                    'do nothing for string types.
                Case "date"
                    Dim result As DateTime
                    ' Years before 1800 are refused even when the text parses.
                    If DateTime.TryParse(arySearchInfo(1), result) = False OrElse result.Year < 1800 Then
                        sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a valid date format... eg(1/2/2008)")
                    Else
                        arySearchInfo(1) = result.ToShortDateString
                    End If
                    If arySearchInfo(2).Length > 0 Then
                        If DateTime.TryParse(arySearchInfo(2), result) = False OrElse result.Year < 1800 Then
                            sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a valid date format... eg(1/2/2008)")
                        Else
                            arySearchInfo(2) = result.ToShortDateString
                        End If
                    End If
                Case "boolean"
                    Dim result As Boolean
                    If Boolean.TryParse(arySearchInfo(1), result) = False Then
                        sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires True or False.")
                    End If
                Case "long"
                    Dim result As Int64
                    If Int64.TryParse(arySearchInfo(1), result) = False Then
                        sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a long integer.")
                    End If
                    If SearchType = eSearchType.Range Then
                        If Int64.TryParse(arySearchInfo(2), result) = False Then
                            sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a long integer.")
                        End If
                    End If
            End Select
        Next

        Return sb
    End Function
    ''' <summary>
    ''' Maps a field name, compared in lower case, to the label used in validation messages;
    ''' unrecognised names get a fixed fallback text.
    ''' </summary>
    Private Function GetUISearchFieldName(ByVal pSearchField As String) As String
        Dim sRet As String
        Select Case pSearchField.ToLower
            Case "receiptnumber"
                sRet = "Receipt #"
            Case "transactionid"
                sRet = "Transaction ID"
            Case "checknumber"
                sRet = "Check # (issued)"
            Case "cashierdate"
                sRet = "Transaction Date"
            Case "transactionname"
                sRet = "Receipt Name"
            Case "referencenumber"
                sRet = "Check # (received)"
            Case "Status"
                sRet = "Status"
            Case Else
                sRet = "could not find ui field name"
        End Select
        Return sRet
    End Function
    Private Sub GetSearchInfo()
        'returns field name | value | 2nd value if needed for range | TableColumnName
        ListOfSearchFields.Clear()
        ' Control names carry the field: the first three characters are a prefix and the rest is
        ' FieldName. Tags hold ColumnName|ColumnType.
        Dim txtBox1 As TextBox = Nothing
        Dim txtBox2 As TextBox = Nothing
        Dim comboBox As ComboBox = Nothing
        Dim dte2 As CourtDateBox = Nothing
        Dim dateBox As CourtDateBox = Nothing
        Dim ColumnName As String = String.Empty
        Dim FieldName As String = String.Empty
        Dim ColumnType As String = String.Empty
        Dim SearchValue As String = String.Empty
        Dim SearchToValue As String = String.Empty
        Dim SearchType As eSearchType = eSearchType.None
        Dim SearchTypeNum As Integer = 0
        For Each ctrl As Control In pnlBase.Controls
            Select Case True
                Case TypeOf ctrl Is TextBox  'grab the values entered
                    txtBox1 = DirectCast(ctrl, TextBox)
                    ' Range boxes are skipped here and read further down as the partner of their
                    ' main box.
                    If txtBox1.Name.Contains("Range") Then
                        Continue For
                    End If
                    If txtBox1.Text.Length > 0 Then
                        FieldName = txtBox1.Name.Substring(3)
                        SearchValue = txtBox1.Text
                        ' A box with text must have a Tag in the form column|type; ToString on an
                        ' empty Tag would throw.
                        Dim ary() As String = txtBox1.Tag.ToString.Split("|".ToCharArray)
                        ColumnName = ary(0)
                        ColumnType = ary(1)
                    Else
                        Continue For
                    End If
                Case TypeOf ctrl Is ComboBox
                    comboBox = DirectCast(ctrl, ComboBox)
                    ' Only cbo combos can be filters, and only when their selected text reads true
                    ' or false, giving 1 or 0. Other cbo text, such as a string match choice, is
                    ' skipped, and cbx pickers never become entries because their values reach the
                    ' search through linked text boxes.
                    If comboBox.Name.StartsWith("cbo") Then
                        If String.Compare(comboBox.SelectedText, "none", True) = 0 Then
                            Continue For
                        End If
                        If String.Compare(comboBox.SelectedText, "true", True) = 0 Then
                            SearchValue = "1"
                        ElseIf String.Compare(comboBox.SelectedText, "false", True) = 0 Then
                            SearchValue = "0"
                        Else
                            'invalid choice of true/false
                            Continue For
                        End If
                        FieldName = comboBox.Name.Substring(3)
                        Dim ary() As String = comboBox.Tag.ToString.Split("|".ToCharArray)
                        ColumnName = ary(0)
                        ColumnType = ary(1)
                    Else
                        'do not add this control to the list of search fields.
                        Continue For
                    End If
                Case TypeOf ctrl Is CourtDateBox
                    dateBox = DirectCast(ctrl, CourtDateBox)
                    If dateBox.Name.Contains("Range") Then
                        Continue For
                    ElseIf dateBox.Value <= DateTime.MinValue Then
                        Continue For
                    Else
                        FieldName = dateBox.Name.Substring(3)
                        SearchValue = dateBox.Value.ToShortDateString
                        Dim ary() As String = dateBox.Tag.ToString.Split("|".ToCharArray)
                        ColumnName = ary(0)
                        ColumnType = ary(1)
                    End If
                Case Else
                    Continue For
            End Select
            txtBox1 = Nothing
            comboBox = Nothing
            dateBox = Nothing
            ' The column type chooses the search type: a string field uses its cbo combo's match
            ' choice, a number with a filled Range box becomes Range, otherwise SingleValue, and a
            ' date always becomes DateRange.
            Select Case ColumnType
                Case "string"
                    SearchType = Me.GetSearchTypeFromComboBox(DirectCast(pnlBase.Controls("cbo" & FieldName), ComboBox))
                Case "integer", "decimal", "int", "dec", "long"
                    txtBox2 = TryCast(pnlBase.Controls("txt" & FieldName & "Range"), TextBox)
                    If txtBox2 Is Nothing = False Then
                        If txtBox2.Text.Length > 0 Then
                            SearchToValue = txtBox2.Text
                            SearchType = eSearchType.Range
                        Else
                            SearchType = eSearchType.SingleValue
                        End If
                    Else
                        SearchType = eSearchType.SingleValue
                    End If
                Case "date"
                    dte2 = TryCast(pnlBase.Controls("txt" & FieldName & "Range"), CourtDateBox)
                    If dte2 Is Nothing = False Then
                        If dte2.Value > DateTime.MinValue Then
                            SearchToValue = dte2.Value.ToShortDateString
                            SearchType = eSearchType.DateRange
                        Else
                            ' With no end date the range collapses to one day, so 1/2/2008 gives
                            ' 1/2/2008 to 1/2/2008.
                            SearchToValue = SearchValue
                            SearchType = eSearchType.DateRange
                        End If
                    Else
                        SearchType = eSearchType.DateRange
                        SearchToValue = SearchValue
                    End If
                Case "boolean"
                    SearchType = eSearchType.SingleValue
                Case Else
                    SearchType = eSearchType.None
            End Select
            SearchTypeNum = CIntFromObj(SearchType)
            ' Entries whose column type is not recognised are dropped.
            If SearchType <> eSearchType.None Then
                ListOfSearchFields.Add(String.Format("{0}|{1}|{2}|{3}|{4}|{5}", FieldName, SearchValue, SearchToValue, ColumnName, ColumnType, SearchTypeNum.ToString))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any text other than the four names falls through with no Return, so the function gives the
    ''' enum's default, 0, which is Contains.
    ''' </summary>
    Private Function GetSearchTypeFromComboBox(ByVal pComboBox As ComboBox) As eSearchType
        Dim sSearch As String = pComboBox.SelectedItem.ToString.ToLower
        Select Case sSearch
            Case "contains"
                Return eSearchType.Contains
            Case "starts with"
                Return eSearchType.StartsWith
            Case "ends with"
                Return eSearchType.EndsWith
            Case "exact match"
                Return eSearchType.ExactMatch
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Keeps _TransactionID on the row at the binding source's current position as the user moves
    ''' through the grid.
    ''' </summary>
    Private Sub mbs_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbs.CurrentChanged
        If mbloading = True Then Exit Sub
        Dim drv As System.Data.DataRowView = DirectCast(mbs.Current, System.Data.DataRowView)
        If drv Is Nothing Then Exit Sub
        _TransactionID = CIntFromObj(drv("TransactionID"))
    End Sub

    'to avoid having to see the next record
    Private Sub ugTransactions_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles ugTransactions.BeforeCellActivate
        ' Cancelling activation keeps cells out of edit mode while the active row stays selected.
        ugTransactions.DisplayLayout.ActiveRow.Selected = True
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Double-clicking a row picks it; a row without a positive TransactionID cancels instead.
    ''' </summary>
    Private Sub ugTransactions_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugTransactions.DoubleClickRow
        _TransactionID = CIntFromObj(e.Row.Cells("TransactionID").Value)
        If TransactionID > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Draws bracket pairs beside two groups of inputs: one from txtReceiptNumber down to the
    ''' bottom of txtCashierDate, the other from txtCaseOpenYear to txtCaseSequenceNumber. Each pair
    ''' has a bracket 2 pixels right of the main column and one 26 pixels left of the Range column,
    ''' 24 wide and as tall as the group.
    ''' </summary>
    Private Sub pnlBase_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlBase.Paint
        'TransactionID Drawing
        Dim xStart As Integer = txtReceiptNumber.Location.X + txtReceiptNumber.Width + 2
        Dim yStart As Integer = txtReceiptNumber.Location.Y
        Dim iMultiplierHeight As Integer = (txtCashierDate.Location.Y + txtCashierDate.Height) - yStart
        Dim location As New Point(xStart, yStart)

        Dim xStartRange As Integer = txtReceiptNumberRange.Location.X - 26
        Dim yStartRange As Integer = txtReceiptNumberRange.Location.Y
        Dim iMultiplierHeightRange As Integer = (txtCashierDate.Location.Y + txtCashierDateRange.Height) - yStartRange
        Dim locationRange As New Point(xStartRange, yStartRange)

        'CaseNumberDrawing
        xStart = txtCaseOpenYear.Location.X + txtCaseOpenYear.Width + 2
        yStart = txtCaseOpenYear.Location.Y
        Dim iMultiplierHeightCaseNumber As Integer = (txtCaseSequenceNumber.Location.Y + txtCaseSequenceNumber.Height) - yStart
        Dim locationCaseNumber As New Point(xStart, yStart)

        xStartRange = txtCaseOpenYearRange.Location.X - 26
        yStartRange = txtCaseOpenYearRange.Location.Y
        Dim iMultiplierHeightCaseNumberRange As Integer = (txtCaseSequenceNumber.Location.Y + txtCaseSequenceNumber.Height) - yStartRange
        Dim locationCaseNumberRange As New Point(xStartRange, yStartRange)
        Dim g As Graphics = e.Graphics
            Call cGlobal.CurlyBracket(g, location, 24, iMultiplierHeight, False)    'point to the left
            Call cGlobal.CurlyBracket(g, locationRange, 24, iMultiplierHeightRange, True)    'point to the right

            Call cGlobal.CurlyBracket(g, locationCaseNumber, 24, iMultiplierHeightCaseNumber, False)    'point to the left
            Call cGlobal.CurlyBracket(g, locationCaseNumberRange, 24, iMultiplierHeightCaseNumberRange, True)    'point to the right
    End Sub

    ''' <summary>
    ''' Typing a payment plan ID clears every other input, so the next search holds that one entry
    ''' and takes the payment plan path in Search.
    ''' </summary>
    Private Sub txtPaymentPlanID_TextChanged(sender As Object, e As EventArgs) Handles txtPaymentPlanID.TextChanged
        If mbloading = True Then Exit Sub
        ClearControls("txtPaymentPlanID")
    End Sub

    ''' <summary>
    ''' The court type picker is not read by the search itself; it writes the chosen ID, or an empty
    ''' string for the blank item, into txtCourtTypeID, which GetSearchInfo reads like any other
    ''' text box.
    ''' </summary>
    Private Sub cbxCourtType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbxCourtType.SelectedIndexChanged
        Dim ComboCourtType As cComboItem = DirectCast(cbxCourtType.SelectedItem, cComboItem)
        If ComboCourtType Is Nothing = False Then
            txtCourtTypeID.Text = ComboCourtType.Value.ToString()
        Else
            txtCourtTypeID.Text = ""
        End If
        ComboCourtType = Nothing
    End Sub

    ''' <summary>
    ''' Same link as the court type picker: the chosen party ID, or an empty string for the blank
    ''' item, goes into txtCashierByUserID for the search to read.
    ''' </summary>
    Private Sub cbxCashieredBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCashieredBy.SelectedIndexChanged
        Dim ComboItem As cComboItem = DirectCast(cbxCashieredBy.SelectedItem, cComboItem)
        If ComboItem Is Nothing = False Then
            txtCashierByUserID.Text = ComboItem.Value.ToString()
        Else
            txtCashierByUserID.Text = ""
        End If
        ComboItem = Nothing
    End Sub
End Class
