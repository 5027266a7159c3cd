' Runs a modal search dialog for NSF checks. Search collects the filled-in panel controls into
' pipe-delimited field records, validates them, and builds a WHERE predicate. It places that
' predicate into the stored "SearchNSFChecks" query, binds the results to the grid, and keeps the
' CaseID or TransactionID of the chosen row for the caller to read after the dialog closes.
' GetSearchInfo writes records as name|value|tovalue|tableprefix|datatype|searchtype, and
' ValidateSearchValues and CreateSql split and index that same layout, so all three must change
' together.
Option Explicit On
Option Strict On

Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion


Public Class frmSeacrhNSFCheck


    ''' <summary>
    ''' CreateSql uses these values to choose the SQL comparison, and they travel as their integer
    ''' text in field six of each record. Contains is 0, so an enum variable that is never assigned
    ''' reads as Contains.
    ''' </summary>
    Private Enum eSearchType
        Contains
        StartsWith
        EndsWith
        ExactMatch
        SingleValue
        Range
        DateRange
        None
    End Enum

    ''' <summary>
    ''' Tells callers which kind of record was picked. Nothing in this form sets _RecordType, so it
    ''' stays Transaction.
    ''' </summary>
    Public Enum eRecordType
        Transaction
        [Case]
    End Enum
#Region " Class Level Variables "

    ''' <summary>
    ''' Holds the chosen row's transaction ID, or 0 when nothing usable is selected or the selected
    ''' row has a positive CaseID.
    ''' </summary>
    Private _TransactionID As Integer = 0
    ''' <summary>
    ''' Reused as the split buffer for each record inside ValidateSearchValues.
    ''' </summary>
    Private arySearchInfo() As String
    ''' <summary>
    ''' Holds one pipe-delimited record per filled-in search field. It is rebuilt on each
    ''' GetSearchInfo call and read by ValidateSearchValues and CreateSql.
    ''' </summary>
    Private ListOfSearchFields As New List(Of String)
    Private WithEvents mbs As New BindingSource
    ''' <summary>
    ''' Set while the grid is being rebound, so mbs_CurrentChanged ignores position changes caused
    ''' by the binding itself.
    ''' </summary>
    Private mbloading As Boolean = False
    Private _RecordType As eRecordType = eRecordType.Transaction
    ''' <summary>
    ''' A positive value takes priority over _TransactionID. When it is set, both selection handlers
    ''' force _TransactionID to 0.
    ''' </summary>
    Private _caseID As Integer = 0
    Private _enableopen As Boolean = True
    Private _SearchAfterShown As Boolean


#End Region

#Region "Properties"
    Public Property SearchAfterShown() As Boolean
        Get
            Return _SearchAfterShown
        End Get
        Set(ByVal value As Boolean)
            _SearchAfterShown = value
        End Set
    End Property

    Public ReadOnly Property TransactionID() As Integer
        Get
            Return _TransactionID
        End Get
    End Property

    Public ReadOnly Property CaseID As Integer
        Get
            Return _caseID
        End Get
    End Property

    Public ReadOnly Property RecordType As eRecordType
        Get
            Return _RecordType
        End Get
    End Property

#End Region

#Region " Private Properties "

#End Region

#Region " Private Functions and Subs "
    ''' <summary>
    ''' With no argument, the SQL is built from the screen. A non-empty pSQL skips collecting and
    ''' validating fields and runs as given. Either way, an empty statement shows the "no results"
    ''' panel and resets _TransactionID.
    ''' </summary>
    Public Sub Search(Optional ByVal pSQL As String = "")
        Dim strSQL As String = String.Empty

        ' Collection and validation happen only here. Each step returns early with a message, so
        ' no query runs while any field is invalid.
        If pSQL.Length = 0 Then
            ' Start by getting the info from the search screen
            GetSearchInfo()

            ' If no fields were filled out, tell the user.
            If ListOfSearchFields.Count = 0 Then
                MessageBox.Show("No values to search on.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' Validate the Search Values
            Dim sbErrors As System.Text.StringBuilder = ValidateSearchValues()
            If sbErrors.Length > 0 Then
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine("Some values are not correct:")
                sb.AppendLine(sbErrors.ToString)
                sb.AppendLine("Please correct these problems.")
                MessageBox.Show(sb.ToString, "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' Create Sql
            strSQL = CreateSql()
        Else
            strSQL = pSQL
        End If

        ' CreateSql returns an empty string when the stored query is missing, so this also covers
        ' that case.
        If strSQL.Length = 0 Then
            MessageBox.Show("Could not create SQL query.", "Could Not Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            pnlNoResults.BringToFront()
            _TransactionID = 0
            Return
        End If

        ' Only the first table of the returned set is bound.
        Dim dt As DataTable = CourtGlobal.Database.GetDataSet(strSQL, False).Tables(0)

        mbs.DataSource = dt
        mbloading = True
        ' The data source is set to mbs before mbloading is cleared, so the grid's initial
        ' current-row change does not overwrite the selected IDs.
        With ugTransactions
            .DataSource = mbs
            .DataBind()

        End With

        mbloading = False

        ' Selecting the first row and focusing the grid lets Enter accept straight away. An empty
        ' result shows the "no results" panel in front of the grid.
        If ugTransactions.Rows.Count > 0 Then
            ugTransactions.Rows(0).Selected = True
            ugTransactions.Focus()
            ugTransactions.BringToFront()
        Else
            pnlNoResults.BringToFront()
            _TransactionID = 0
        End If

        ' Runs after every bind, because a new data source rebuilds the band's columns and loses
        ' any captions set earlier.
        SetColumnHeaders()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Me.Search()
    End Sub


    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears both IDs so a caller that reads them after Cancel sees no selection.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        _TransactionID = 0
        _caseID = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter means "accept" while the grid has focus and "search" anywhere else. On a dialog opened
    ''' with ShowDialog, setting DialogResult closes the form. e.Handled stops the key from reaching
    ''' the focused control.
    ''' </summary>
    Private Sub frmOpenReceipt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                If ugTransactions.Focused Then
                    ' The result is OK only if a selection handler has stored a positive ID.
                    ' Otherwise Enter cancels the dialog.
                    If CaseID > 0 OrElse TransactionID > 0 Then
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

    Private Sub frmOpenReceipt_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtReceiptNumber.Focus()

        ' Start things off with a reasonable configuration
        cboReferenceNumber.SelectedIndex = 2    ' Contains
        cboTransactionName.SelectedIndex = 2    ' Contains
        ' Index 2 sets the check-name matching mode the same way as the two lines above.
        cboCheckName.SelectedIndex = 2


        ' Filling the court-type combo sets its data source, which can raise SelectedIndexChanged
        ' and so set txtCourtTypeID at load.
        FillcbxCombos()
    End Sub

    Private Sub SetColumnHeaders()
        With ugTransactions.DisplayLayout.Bands(0)
            .Columns("TransactionID").Header.Caption = "TransID"
            .Columns("ReceiptNumber").Header.Caption = "Receipt#"
            .Columns("CashierDate").Header.Caption = "Trans Date"
        End With
    End Sub
    ''' <summary>
    ''' The blank first item lets the user choose no court type. Its empty value leaves
    ''' txtCourtTypeID empty, so GetSearchInfo adds no court filter.
    ''' </summary>
    Private Sub FillcbxCombos()
        Dim li As cComboItem = Nothing
        Dim items As New List(Of Business.cComboItem)
        ' Get the combo cases into an array so we can sort them
        items.Add(New cComboItem("", ""))
        CourtGlobal.Globals.CourtTypes.Sort("CourtType")
        For Each gli As cBaseCourtType In CourtGlobal.Globals.CourtTypes
            li = New cComboItem(gli.CourtType, gli.CourtTypeID)
            items.Add(li)
        Next
        With cbxCourtType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = items
        End With
    End Sub

    Private Function CreateSql() As String
        Dim sb As New System.Text.StringBuilder
        Dim nIndex As Integer = 0
        Dim aryFieldTagInfo() As String
        Dim Predicate As String = String.Empty
        Dim SearchType As eSearchType = eSearchType.None

        ' Build Predicate
        For Each Item As String In ListOfSearchFields
            nIndex += 1

            ' Split up our field info 0=fieldname 1=value 2=tovalue 3=tableprefix 4=datatype 5=searchtype
            aryFieldTagInfo = Item.Split("|".ToCharArray)
            SearchType = CType(CIntFromString(aryFieldTagInfo(5)), eSearchType)

            ' sb holds only the current field's fragment. The fragment is cleared and rebuilt each
            ' pass, then appended to Predicate.
            sb.Length = 0
            With sb
                If nIndex = 1 Then
                    .AppendLine("WHERE ")
                Else
                    .AppendLine("  AND")
                End If
                sb.Append("  " & aryFieldTagInfo(3) & "@SearchField ")
                Select Case SearchType
                    Case eSearchType.Contains
                        ' The quotes and % wildcards are part of the template, so the value is
                        ' placed inside a string literal.
                        .AppendLine(" LIKE '%@SearchValue%' ")
                    Case eSearchType.StartsWith
                        .AppendLine(" LIKE '@SearchValue%' ")
                    Case eSearchType.EndsWith
                        .AppendLine(" LIKE '%@SearchValue' ")
                    Case eSearchType.ExactMatch
                        .AppendLine(" = '@SearchValue' ")
                    Case eSearchType.SingleValue
                        ' SingleValue and Range leave the value unquoted. They are used for
                        ' numeric and boolean fields, whose values are checked or converted to 1/0
                        ' before this point.
                        .AppendLine(" = @SearchValue ")
                    Case eSearchType.Range
                        .AppendLine(" >= @SearchValue  AND " & aryFieldTagInfo(3) & "@SearchField <= @SearchToValue ")
                    Case eSearchType.DateRange
                        ' The upper bound is moved one day later so that rows with a time of day
                        ' on the to-date still match. A single date, whose to-value equals its
                        ' from-value, becomes a one-day window.
                        .AppendLine(" >= '@SearchValue'  AND  " & aryFieldTagInfo(3) & "@SearchField <= DATEADD(day,1,'@SearchToValue')")
                End Select

            End With
            Predicate = Predicate & sb.ToString

            ' The placeholders are replaced across the whole accumulated predicate. Earlier
            ' fragments no longer contain them, so only the current fragment changes.
            Predicate = Predicate.Replace("@SearchField", aryFieldTagInfo(0))
            ' Single quotes are doubled to fit the SQL literal, so O'Neil becomes O''Neil.
            Predicate = Predicate.Replace("@SearchValue", aryFieldTagInfo(1).Replace("'", "''"))
            Predicate = Predicate.Replace("@SearchToValue", aryFieldTagInfo(2).Replace("'", "''"))
        Next

        Dim SQLStatement As String

        If Predicate.Length > 0 Then
            Dim _Query As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("SearchNSFChecks", "Financial")
            ' A missing query definition stops the search with an explanation and returns empty,
            ' which Search then reports as a failure.
            If _Query Is Nothing Then
                MessageBox.Show("The query 'SearchNSFChecks' has not been set up in the database.",
                                "Cannot Perform Search",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                SQLStatement = String.Empty
            Else
                _Query.ClearQueryFieldValues(False)
                SQLStatement = _Query.QueryText.Replace("@Predicate", Predicate)
            End If
        Else
            SQLStatement = String.Empty
        End If

        Return SQLStatement
    End Function

    ''' <summary>
    ''' Returns one line per problem, and an empty builder means every field passed. Range "to"
    ''' values are checked only for integer and decimal fields. Date "to" values are checked
    ''' whenever they are present.
    ''' </summary>
    Private Function ValidateSearchValues() As System.Text.StringBuilder
        Dim sbErrors As New System.Text.StringBuilder
        For Each Item As String In ListOfSearchFields
            arySearchInfo = Item.Split("|".ToCharArray)
            Dim SearchType As eSearchType = CType(CIntFromString(arySearchInfo(5)), eSearchType)
            Select Case arySearchInfo(4)
                Case "integer"
                    Dim n As Integer
                    If Integer.TryParse(arySearchInfo(1), n) = False Then
                        sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires an integer.")
                    End If
                    If SearchType = eSearchType.Range Then
                        If Integer.TryParse(arySearchInfo(2), n) = False Then
                            sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires an integer.")
                        End If
                    End If
                Case "decimal"
                    Dim Dec As Decimal
                    If Decimal.TryParse(arySearchInfo(1), Dec) = False Then
                        sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a decimal.")
                    End If
                    If SearchType = eSearchType.Range Then
                        If Decimal.TryParse(arySearchInfo(2), Dec) = False Then
                            sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a decimal.")
                        End If
                    End If
                ' Any text is accepted for string fields, so these produce no errors.
                Case "string"

                Case "date"
                    Dim d As DateTime
                    ' Dates before year 1800 are rejected even when they parse.
                    If DateTime.TryParse(arySearchInfo(1), d) = False OrElse d.Year < 1800 Then
                        sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a valid date format... eg(1/2/2008)")
                    Else
                        arySearchInfo(1) = d.ToShortDateString
                    End If
                    If arySearchInfo(2).Length > 0 Then
                        If DateTime.TryParse(arySearchInfo(2), d) = False OrElse d.Year < 1800 Then
                            sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a valid date format... eg(1/2/2008)")
                        Else
                            arySearchInfo(2) = d.ToShortDateString
                        End If
                    End If
                Case "boolean"
                    Dim b As Boolean
                    If Boolean.TryParse(arySearchInfo(1), b) = False Then
                        sbErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires True or False.")
                    End If
            End Select
        Next
        Return sbErrors
    End Function

    ''' <summary>
    ''' Turns a record's field name into the label shown in validation messages. The comparison is
    ''' made against the lower-cased name.
    ''' </summary>
    Private Function GetUISearchFieldName(ByVal pSearchField As String) As String
        Select Case pSearchField.ToLower
            Case "receiptnumber" : Return "Receipt #"
            Case "transactionid" : Return "Transaction ID"
            Case "checknumber" : Return "Check # (issued)"
            Case "cashierdate" : Return "Transaction Date"
            Case "transactionname" : Return "Receipt Name"
            Case "referencenumber" : Return "Check # (received)"
            Case "Status" : Return "Status"
            Case Else
                Return "could not find ui field name"
        End Select
    End Function

    ''' <summary>
    ''' Walks every control on pnlBase. A control's name after its three-letter prefix ("txt"/"cbo")
    ''' becomes the field name, and its Tag holds "tableprefix|datatype". Controls whose names
    ''' contain "Range" are not read directly; they are looked up by name as the partner of their
    ''' base field.
    ''' </summary>
    Private Sub GetSearchInfo()
        ' Find all controls, get data from filled in controls, place in list
        ListOfSearchFields.Clear()
        Dim t As TextBox = Nothing
        Dim t2 As TextBox = Nothing
        Dim c As ComboBox = Nothing
        Dim fieldName As String = String.Empty
        Dim fieldValue As String = String.Empty
        Dim fieldValueRange As String = String.Empty
        Dim fieldTag As String = String.Empty
        Dim fieldTagType As String = String.Empty
        Dim fieldSearchType As eSearchType = eSearchType.None
        Dim SearchTypeInt As Integer = 0

        For Each C1 As Control In pnlBase.Controls
            If TypeOf (C1) Is TextBox Then
                t = CType(C1, TextBox)
                ' Range boxes are skipped here and found below through "txt" & fieldName &
                ' "Range".
                If t.Name.Contains("Range") Then Continue For
                If t.Text.Length > 0 Then
                    fieldName = t.Name.Substring(3)
                    fieldValue = t.Text
                    ' Tag must contain at least two pipe-separated parts, or astr(1) fails.
                    Dim astr() As String = t.Tag.ToString.Split("|".ToCharArray)
                    fieldTag = astr(0)
                    fieldTagType = astr(1)
                    GoTo GetValue
                End If
            ElseIf TypeOf (C1) Is ComboBox Then

                c = CType(C1, ComboBox)
                ' Only combos named cbo... whose text is True or False become filters, as 1 or 0.
                ' Combos that choose a matching mode, such as "Contains", fall through to Continue
                ' For below.
                If c.Name.StartsWith("cbo") = False OrElse
                    String.Compare(c.Text, "none", True) = 0 Then Continue For
                If String.Compare(c.Text, "true", True) = 0 Then
                    fieldValue = "1"
                ElseIf String.Compare(c.Text, "false", True) = 0 Then
                    fieldValue = "0"
                Else
                    Continue For
                End If
                fieldName = c.Name.Substring(3)
                Dim astr() As String = c.Tag.ToString.Split("|".ToCharArray)
                fieldTag = astr(0)
                fieldTagType = astr(1)
                GoTo GetValue
            Else
                Continue For
            End If

            ' Reached only when a text box is empty, so blank fields add no record.
            Continue For

GetValue:
            t = Nothing
            c = Nothing

            Select Case fieldTagType
                Case "string"
                    ' String fields take their matching mode from the companion combo "cbo" &
                    ' fieldName.
                    fieldSearchType = GetSearchTypeFromComboBox(CType(pnlBase.Controls("cbo" & fieldName), ComboBox))

                ' A non-empty partner Range box turns a numeric field into a Range search.
                ' Otherwise the field matches a single value.
                Case "integer", "decimal", "int", "dec"
                    t2 = TryCast(pnlBase.Controls("txt" & fieldName & "Range"), TextBox)
                    If t2 IsNot Nothing Then
                        If t2.Text.Length > 0 Then
                            ' We have a range
                            fieldValueRange = t2.Text
                            fieldSearchType = eSearchType.Range
                        Else
                            ' We have a single value
                            fieldSearchType = eSearchType.SingleValue
                        End If
                    Else
                        fieldSearchType = eSearchType.SingleValue
                    End If
                ' Dates are always searched as a range. With no to-date, the to-value is copied
                ' from the from-value, so CreateSql's one-day extension matches that single day.
                Case "date"
                    t2 = TryCast(pnlBase.Controls("txt" & fieldName & "Range"), TextBox)
                    If t2 IsNot Nothing Then
                        If t2.Text.Length > 0 Then
                            ' We have a range
                            fieldValueRange = t2.Text
                            fieldSearchType = eSearchType.DateRange
                        Else
                            ' We have a single value
                            fieldValueRange = fieldValue
                            fieldSearchType = eSearchType.DateRange
                        End If
                    Else
                        fieldSearchType = eSearchType.DateRange
                        fieldValueRange = fieldValue

                    End If
                Case "boolean"
                    fieldSearchType = eSearchType.SingleValue

                Case Else
                    fieldSearchType = eSearchType.None
            End Select
            SearchTypeInt = CIntFromObj(fieldSearchType)
            ' A record is added only for recognised data types. An unknown Tag type is dropped
            ' without a message.
            If fieldSearchType <> eSearchType.None Then
                ListOfSearchFields.Add(String.Format("{0}|{1}|{2}|{3}|{4}|{5}", fieldName, fieldValue, fieldValueRange, fieldTag, fieldTagType, SearchTypeInt.ToString))
            End If
        Next


    End Sub

    ''' <summary>
    ''' If the selected text matches no case, searchType keeps its default of 0, which is Contains.
    ''' </summary>
    Private Function GetSearchTypeFromComboBox(ByVal pComboBox As ComboBox) As eSearchType
        Dim searchType As eSearchType
        Dim cboValue As String = pComboBox.SelectedItem.ToString.ToLower
        Select Case cboValue
            Case "contains"
                searchType = eSearchType.Contains
            Case "starts with"
                searchType = eSearchType.StartsWith
            Case "ends with"
                searchType = eSearchType.EndsWith
            Case "exact match"
                searchType = eSearchType.ExactMatch
        End Select
        Return searchType
    End Function

    ''' <summary>
    ''' Tracks the grid's current row outside of binding. A positive CaseID wins and clears
    ''' TransactionID. Otherwise the row's TransactionID is stored.
    ''' </summary>
    Private Sub mbs_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mbs.CurrentChanged
        If mbloading = False Then
            Dim rv As DataRowView = CType(mbs.Current, DataRowView)
            If rv IsNot Nothing Then
                _caseID = CIntFromObj(rv.Item("CaseID"))
                If _caseID > 0 Then
                    _TransactionID = 0
                    Return
                End If
                _TransactionID = CIntFromObj(rv.Item("TransactionID"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same CaseID-first rule as mbs_CurrentChanged, but reads the double-clicked row
    ''' directly. Setting DialogResult then closes the modal form with OK or Cancel.
    ''' </summary>
    Private Sub ugTransactions_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugTransactions.DoubleClickRow
        _caseID = CIntFromObj(e.Row.Cells("CaseID").Value)
        If _caseID > 0 Then
            _TransactionID = 0
        Else
            _TransactionID = CIntFromObj(e.Row.Cells("TransactionID").Value)
        End If
        If CaseID > 0 OrElse TransactionID > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If

    End Sub

    ''' <summary>
    ''' Draws four brackets 24 pixels wide. Two open to the right of the receipt and case-year
    ''' columns. Two face the other way, 26 pixels left of the matching Range boxes. Each bracket's
    ''' height runs from the first box's top to the bottom of the last box in its group.
    ''' </summary>
    Private Sub pnlBase_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBase.Paint
        Dim x As Int32 = txtReceiptNumber.Location.X + txtReceiptNumber.Width + 2
        Dim y As Int32 = txtReceiptNumber.Location.Y
        Dim h As Int32 = txtCashierDate.Location.Y + txtCashierDate.Height - (y)
        Dim loc As New Drawing.Point(x, y)

        x = txtReceiptNumberRange.Location.X - 26
        y = txtReceiptNumberRange.Location.Y
        Dim h2 As Int32 = txtCashierDate.Location.Y + txtCashierDateRange.Height - (y)
        Dim loc2 As New Drawing.Point(x, y)

        x = txtCaseOpenYear.Location.X + txtCaseOpenYear.Width + 2
        y = txtCaseOpenYear.Location.Y
        Dim h3 As Int32 = txtCaseSequenceNumber.Location.Y + txtCaseSequenceNumber.Height - (y)
        Dim loc3 As New Drawing.Point(x, y)

        x = txtCaseOpenYearRange.Location.X - 26
        y = txtCaseOpenYearRange.Location.Y
        Dim h4 As Int32 = txtCaseSequenceNumber.Location.Y + txtCaseSequenceNumber.Height - (y)
        Dim loc4 As New Drawing.Point(x, y)


        Dim g As Graphics = e.Graphics
            cGlobal.CurlyBracket(g, loc, 24, h, False)
            cGlobal.CurlyBracket(g, loc2, 24, h2, True)
            cGlobal.CurlyBracket(g, loc3, 24, h3, False)
            cGlobal.CurlyBracket(g, loc4, 24, h4, True)
    End Sub

    ''' <summary>
    ''' Lets a caller that has preset fields run the search as soon as the dialog appears, instead
    ''' of waiting for a click.
    ''' </summary>
    Private Sub frmSeacrhNSFCheck_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Me.SearchAfterShown Then
            Me.Search()
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen court type's value into txtCourtTypeID, which GetSearchInfo then reads as
    ''' an ordinary text field. A null selection clears it.
    ''' </summary>
    Private Sub cbxCourtType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCourtType.SelectedIndexChanged
        Dim li As cComboItem = CType(cbxCourtType.SelectedItem, cComboItem)
        If li IsNot Nothing Then
            txtCourtTypeID.Text = li.Value.ToString
        Else
            txtCourtTypeID.Text = ""
        End If
        li = Nothing
    End Sub

    ''' <summary>
    ''' Stores the PartyID picked in the party search dialog into txtCheckPartyID, where it becomes
    ''' a search field. Cancelling leaves the current value unchanged.
    ''' </summary>
    Private Sub pbSearchParty_Click(sender As Object, e As EventArgs) Handles pbSearchParty.Click
        Using f As New frmSearchParty(False, True)
            If f.ShowDialog = DialogResult.OK Then
                Me.txtCheckPartyID.Text = f.Party.PartyID.ToString
            End If
        End Using

    End Sub

    Private Sub lblClearParty_Click(sender As Object, e As EventArgs) Handles lblClearParty.Click
        Me.txtCheckPartyID.Text = String.Empty
    End Sub
#End Region

End Class
