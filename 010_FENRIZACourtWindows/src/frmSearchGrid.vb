Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZALib.Conversion

''' <summary>
''' Lists the query's fields as rows of questions. Each finished edit is written into that field's
''' FieldValue, and OK then saves the answers and either runs the query or keeps its text.
''' </summary>
Public Class frmSearchGrid

    'Notes: For the fields that do not have values pulled from another table...add boolean to control table 
    'called Remember and the default value would be on.
    Private _Query As cQuery = Nothing
    Private _SearchResult As DataSet = Nothing
    Private _QuerySaves As cQuerySaves = Nothing
    Private _DestinationObject As FENRIZABaseClassItem = Nothing  'In order to retrieve prior search values...need this field value
    Private mbLoadingGrid As Boolean = False
    Private _QueryText As String = String.Empty
    Private mbRunQuery As Boolean = False 'Tells the screen whether we want the query ran
        'or whether we want the objects populated and allow the programmer to do something else with the query object
    Private mbClearQueryFieldsAfterRun As Boolean = False  'Tells the screen whether we want the query objects cleared

    ''' <summary>
    ''' The Query setter builds the grid here. If QuerySaves is assigned afterwards, the grid is
    ''' built again with the saved answers filled in.
    ''' </summary>
    Public Sub New(ByVal pQueryID As Integer, _
            Optional ByVal pbClearQueryFieldsAfterRun As Boolean = True, _
            Optional ByVal pbRunQuery As Boolean = True)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Query = Globals.Queries.Item(pQueryID)
        mbRunQuery = pbRunQuery
        mbClearQueryFieldsAfterRun = pbClearQueryFieldsAfterRun
    End Sub
    ''' <summary>
    ''' This overload leaves mbRunQuery and mbClearQueryFieldsAfterRun False. OK then only fills
    ''' _QueryText and keeps the field values entered.
    ''' </summary>
    Public Sub New(ByVal pQuery As cQuery)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Query = pQuery
    End Sub
    ''' <summary>
    ''' Query will set up the grid fo the fields and also set the name of the form
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property Query() As cQuery
        Get
            Return _Query
        End Get
        Set(ByVal Value As cQuery)
            ' Assigning Nothing skips the grid rebuild, which the Disposed handler relies on.
            _Query = Value
            If _Query IsNot Nothing Then
                SetUpGrid()
                Me.Text = Query.Description
            End If
        End Set
    End Property
    ''' <summary>
    ''' Search result contains ado recordset result from running the query
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SearchResult() As DataSet
        'Values from the user fill the query fields collection()
        Get
            Return _SearchResult
        End Get
    End Property

    ''' <summary>
    ''' Write the query save values to the table and set up the grid of base values
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property QuerySaves() As cQuerySaves
        Get
            Return _QuerySaves
        End Get
        Set(ByVal Value As cQuerySaves)
            ' Assign only after Query is set, because SetUpGrid reads Query.QueryFields.
            _QuerySaves = Value
            If _QuerySaves IsNot Nothing Then
                SetUpGrid()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Destination object is the reference to what the user is entering prior search values from.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DestinationObject() As FENRIZABaseClassItem
        Get
            Return _DestinationObject
        End Get
        Set(ByVal Value As FENRIZABaseClassItem)
            ' Answers are saved only when both this and QuerySaves are set. The begin/end date
            ' check also runs only then.
            _DestinationObject = Value
        End Set
    End Property
    ''' <summary>
    ''' This property is the sql text when we do not run the query.  This allows other use of the query criteria
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property QueryText() As String
        Get
            Return _QueryText
        End Get
    End Property

    ''' <summary>
    ''' Builds one row per answerable field, with the answer in column 1. Each row gets its own cell
    ''' style named after QueryFieldID, and AfterEdit finds the date editor by that same name.
    ''' </summary>
    Private Sub SetUpGrid()
        Try
            ' Blocks BeforeEdit and AfterEdit while rows and values are being filled in.
            mbLoadingGrid = True
            ClearGrid()
            Dim l_Row As C1.Win.C1FlexGrid.Row = Nothing
            Dim l_FieldCellStyle As C1.Win.C1FlexGrid.CellStyle = Nothing
            Dim l_DateTimePicker As DateTimePicker = Nothing
            For Each l_QueryField As cQueryField In Query.QueryFields
                ' Fields with a FieldObject get no row, so they are never shown, edited or saved
                ' here.
                If l_QueryField.FieldObject.Length = 0 Then 'not pulling field values from a table

                    l_Row = fgQuestions.Rows.Add
                    l_Row.Item("Question") = l_QueryField.FieldQuestion
                    ' Every handler finds the field through UserData, and rows without it cannot
                    ' be edited.
                    l_Row.UserData = l_QueryField
                    l_FieldCellStyle = fgQuestions.Styles.Add(l_QueryField.QueryFieldID.ToString)
                    'Set the data type so that when the user saves the data, we will write it to the database correctly
                    Select Case l_QueryField.FieldDBType

                        Case DbType.Boolean
                            l_FieldCellStyle.DataType = GetType(Boolean)
                            Me.fgQuestions.SetCellStyle(l_Row.Index, 1, l_FieldCellStyle)
                            If QuerySaves IsNot Nothing Then
                                If QuerySaves.GetByQueryFieldID(l_QueryField.ID) IsNot Nothing Then
                                    l_Row.Item("Answer") = CBoolFromObj(QuerySaves.GetByQueryFieldID(l_QueryField.ID).EnteredValue)
                                    l_QueryField.FieldValue = CBoolFromObj(QuerySaves.GetByQueryFieldID(l_QueryField.ID).EnteredValue)
                                Else
                                    l_Row.Item("Answer") = False
                                End If
                            Else
                                l_Row.Item("Answer") = False
                            End If
                        Case DbType.Date, DbType.DateTime
                            l_DateTimePicker = New DateTimePicker
                            l_DateTimePicker.Format = DateTimePickerFormat.Short
                            l_DateTimePicker.CustomFormat = "MM/dd/YYYY"
                            l_FieldCellStyle.DataType = GetType(Date)
                            l_FieldCellStyle.Editor = l_DateTimePicker
                            Me.fgQuestions.SetCellStyle(l_Row.Index, 1, l_FieldCellStyle)
                            'Retrieve date and set the date time picker control if value exists for the QuerySaves
                            Dim ldDate As Date = DataLayer.DataBase.GetCurrentDateTime.Date 'Default to todays date
                            'First check the cQuerySaves for a previous session
                            If QuerySaves IsNot Nothing AndAlso QuerySaves.GetByQueryFieldID(l_QueryField.ID) IsNot Nothing AndAlso QuerySaves.GetByQueryFieldID(l_QueryField.ID).EnteredValue.Length > 0 Then
                                ldDate = CDateFromObj(QuerySaves.GetByQueryFieldID(l_QueryField.ID).EnteredValue)
                                ' A saved value that converts to Date.MinValue falls back to
                                ' today.
                                If ldDate = Date.MinValue Then
                                    ldDate = DataLayer.DataBase.GetCurrentDateTime.Date
                                End If
                                l_Row.Item("Answer") = ldDate.Date
                                l_QueryField.FieldValue = ldDate.Date
                            ElseIf l_QueryField.FieldDefault.Length > 0 Then  'Nope...no saved session...what is the default?
                                ' Keywords are matched case-insensitively. "today" and any unknown
                                ' keyword leave today's date.
                                Select Case l_QueryField.FieldDefault.ToLower
                                    Case "today"
                                    Case "yesterday"
                                        ldDate = ldDate.AddDays(-1).Date
                                    Case "yearbegin"
                                        ' These strings are month/day/year, and CDate reads them
                                        ' with the current culture's date order.
                                        ldDate = CDate("1/1/" & ldDate.Year.ToString)
                                    Case "yearend"
                                        ldDate = CDate("12/31/" & ldDate.Year.ToString)
                                    Case "monthbegin"
                                        ldDate = CDate(ldDate.Month.ToString & "/1/" & ldDate.Year.ToString)
                                    Case "monthend"
                                        ' The first day of the next month minus one day gives the
                                        ' last day of this month. In December the next month is
                                        ' January of the next year, so the result is December 31.
                                        If ldDate.Month = 12 Then  'Special case
                                            ldDate = CDate("1/1/" & CStr(ldDate.Year + 1)).AddDays(-1)
                                        Else
                                            ldDate = CDate(CStr(ldDate.Month + 1) & "/1/" & ldDate.Year.ToString).AddDays(-1)
                                        End If
                                    Case "priormonthbegin"
                                        If ldDate.Month = 1 Then  'Special case
                                            ldDate = CDate("12/1/" & CStr(ldDate.Year - 1))
                                        Else
                                            ldDate = CDate(CStr(ldDate.Month - 1) & "/1/" & ldDate.Year.ToString)
                                        End If
                                    Case "priormonthend"
                                        ' The first of this month minus one day needs no special
                                        ' case. In January it gives December 31 of the prior year.
                                        ldDate = CDate(CStr(ldDate.Month) & "/1/" & ldDate.Year.ToString).AddDays(-1)
                                    Case "nextmonthbegin"
                                        If ldDate.Month = 12 Then  'Special case
                                            ldDate = CDate("1/1/" & CStr(ldDate.Year + 1))
                                        Else
                                            ldDate = CDate(CStr(ldDate.Month + 1) & "/1/" & ldDate.Year.ToString)
                                        End If
                                    Case "nextmonthend"
                                        ' For November, Month - 10 = 1, so the result is January 1
                                        ' of next year minus one day, which is November's next
                                        ' month end, December 31. For December it is 2, so
                                        ' February 1 minus one day, the last day of January.
                                        If ldDate.Month >= 11 Then  'Special case
                                            ldDate = CDate(CStr(ldDate.Month - 10) & "/1/" & CStr(ldDate.Year + 1)).AddDays(-1)
                                        Else
                                            ldDate = CDate(CStr(ldDate.Month + 2) & "/1/" & ldDate.Year.ToString).AddDays(-1)
                                        End If
                                    Case Else
                                        'Nothing happens here...should we throw an error??
                                End Select
                                l_Row.Item("Answer") = ldDate.Date
                                l_QueryField.FieldValue = ldDate.Date
                            End If
                            'set the date to the combo box
                            l_DateTimePicker.Value = ldDate.Date
                        Case DbType.Currency, DbType.Double, DbType.Int16, DbType.Int32, DbType.Int64, DbType.String
                            ' Numbers are edited as text and parsed by FieldDBType in AfterEdit.
                            l_FieldCellStyle.DataType = GetType(String)
                            If l_QueryField.ComboListValue.Length > 0 Then
                                ' A "-" or "#" prefix means a list read from the database. After
                                ' the prefix come table|value column|display column|text appended
                                ' after the table name, and all four parts are required.
                                If l_QueryField.ComboListValue.Substring(0, 1) = "-" OrElse l_QueryField.ComboListValue.Substring(0, 1) = "#" Then
                                    Dim laFields() As String = Split(l_QueryField.ComboListValue.Substring(1), "|")
                                    Dim dt As DataTable = Nothing
                                    'This select distinct thing seems to have to have a field that is different than what is
                                    'in the list...at this point.  We must determined whether we want a distinct or not
                                    If laFields(1) = laFields(2) Then
                                        dt = Database.GetDataSet("SELECT DISTINCT " & laFields(1) & " FROM " & laFields(0) & " " & laFields(3) & " ORDER BY " & laFields(2), True).Tables(0)
                                    Else
                                        dt = Database.GetDataSet("SELECT " & laFields(1) & "," & laFields(2) & " FROM " & laFields(0) & " " & laFields(3) & " ORDER BY " & laFields(2), True).Tables(0)
                                    End If
                                    ' "#" gives a plain drop list of the first column's values,
                                    ' and "-" maps stored keys to display text.
                                    If l_QueryField.ComboListValue.Substring(0, 1) = "#" Then
                                        'OK...at this point...we accept a list of ({textitem}|){m} which IS DIFFERENT than what
                                        'the historical list I looked at said (;{textitem}|){m}.  Thus...no trailing semicolon which
                                        'thus means we need to keep the values in this routine to start or end with a pipe. This logic should
                                        'probably reside in a property of the cQueryField...but I'm leaving it here for now
                                        Dim lsb As New System.Text.StringBuilder
                                        For Each ldr As DataRow In dt.Rows
                                            ' Each value is preceded by a pipe, so rows A and B
                                            ' give "|A|B".
                                            lsb.Append("|")
                                            lsb.Append(ldr(0))
                                        Next
                                        l_FieldCellStyle.ComboList = lsb.ToString
                                    Else
                                        Dim rgsColumnsToDisplay() As String = {laFields(2)}
                                        ' The cell stores laFields(1) and shows laFields(2).
                                        Dim l_mcd As New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, laFields(1), rgsColumnsToDisplay, 0)
                                        l_FieldCellStyle.DataMap = l_mcd
                                    End If
                                ElseIf l_QueryField.ComboListValue.Contains(";") Then
                                    'The list holds the id and the display value ie 1;1st Courtroom|2;2nd Courtroom
                                    Dim laList() As String = Split(l_QueryField.ComboListValue, "|")
                                    Dim lt As New DataTable
                                    lt.Columns.Add("KeyValue", Type.GetType("System.Int16"))
                                    lt.Columns.Add("DisplayValue", Type.GetType("System.String"))
                                    ' Each item needs a ";", and its key must convert with CShort,
                                    ' so it must lie between -32768 and 32767.
                                    For X As Integer = 0 To UBound(laList)
                                        Dim lItem() As String = Split(laList(X), ";")
                                        Dim ldr As DataRow = lt.Rows.Add
                                        ldr("KeyValue") = CShort(lItem(0))
                                        ldr("DisplayValue") = lItem(1)
                                    Next
                                    Dim rgsColumnsToDisplay() As String = {"DisplayValue"}
                                    Dim l_mcd As New C1.Win.C1FlexGrid.MultiColumnDictionary(lt, "KeyValue", rgsColumnsToDisplay, 0)
                                    l_FieldCellStyle.DataMap = l_mcd
                                Else
                                    ' Any other list is passed to the grid's ComboList as written.
                                    l_FieldCellStyle.ComboList = l_QueryField.ComboListValue
                                End If
                            Else
                                ' Free-text answers wrap. ChangeEdit grows the row while the user
                                ' types.
                                l_FieldCellStyle.WordWrap = True
                            End If
                            Me.fgQuestions.SetCellStyle(l_Row.Index, 1, l_FieldCellStyle)
                            If QuerySaves IsNot Nothing AndAlso QuerySaves.GetByQueryFieldID(l_QueryField.ID) IsNot Nothing Then
                                l_Row.Item("Answer") = QuerySaves.GetByQueryFieldID(l_QueryField.ID).EnteredValue.ToString
                                l_QueryField.FieldValue = QuerySaves.GetByQueryFieldID(l_QueryField.ID).EnteredValue.ToString
                            Else
                                l_Row.Item("Answer") = String.Empty
                            End If
                        ' Other types get a row and a named style, but the style is not applied to
                        ' the cell.
                        Case Else
                            l_FieldCellStyle.WordWrap = True
                    End Select
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            ' Cleared even when setup throws, so later edits are not blocked.
            mbLoadingGrid = False
        End Try
    End Sub
    ''' <summary>
    ''' Drops field references and editors from the rows. Count = 1 keeps only the header row.
    ''' </summary>
    Private Sub ClearGrid()
        For Each lRow As C1.Win.C1FlexGrid.Row In fgQuestions.Rows
            lRow.UserData = Nothing
            If lRow.Style IsNot Nothing Then
                lRow.Style.Editor = Nothing
            End If
        Next
        fgQuestions.Rows.Count = 1
    End Sub

    Private Sub fgQuestions_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgQuestions.AfterEdit
        If mbLoadingGrid Then
            e.Cancel = True
            Exit Sub
        End If
        ' Checked before reading rows, so nothing is read from a grid that is already disposed.
        If fgQuestions.IsDisposed Then
            e.Cancel = True
            Exit Sub
        End If
        Dim lRow As C1.Win.C1FlexGrid.Row = fgQuestions.Rows(e.Row)
        Dim lField As cQueryField = TryCast(fgQuestions.Rows(e.Row).UserData, cQueryField)
        If lField Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        If lRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        ' Invalid numbers show a message and blank the cell. FieldValue then keeps whatever it
        ' held before.
        Select Case lField.FieldDBType
            Case DbType.Boolean
                lField.FieldValue = CBoolFromObj(lRow.Item("Answer"))
            Case DbType.Date, DbType.DateTime
                ' The date comes from the picker editor, not the cell text.
                If lRow.Item("Answer").ToString.Length > 0 Then
                    Dim ldt As DateTimePicker = TryCast(fgQuestions.Styles(lField.QueryFieldID.ToString).Editor, DateTimePicker)
                    lField.FieldValue = ldt.Value.Date
                End If
            Case DbType.Int16
                'other query fields...we put their values into the query field object
                'and make sure that it is properly seen as a integer.
                Dim liVal As Int16 = 0
                If Int16.TryParse(lRow.Item("Answer").ToString, liVal) Then
                    lField.FieldValue = liVal
                Else
                    MessageBox.Show("Please enter an integer between -127 and +127.", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    lRow.Item("Answer") = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
            Case DbType.Int32
                'other query fields...we put their values into the query field object
                'and make sure that it is properly seen as a integer.
                Dim lInt As Integer = 0
                If Integer.TryParse(lRow.Item("Answer").ToString, lInt) Then
                    lField.FieldValue = lInt
                Else
                    MessageBox.Show("Please enter an integer value", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    lRow.Item("Answer") = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
            Case DbType.Int64
                'other query fields...we put their values into the query field object
                'and make sure that it is properly seen as a integer.
                Dim liVal As Int64 = 0
                If Int64.TryParse(lRow.Item("Answer").ToString, liVal) Then
                    lField.FieldValue = liVal
                Else
                    MessageBox.Show("Please enter an integer value", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    lRow.Item("Answer") = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
            Case DbType.Currency
                'other query fields...we put their values into the query field object
                'and make sure that it is properly seen as a Decimal.
                Dim lDeciml As Decimal = 0
                If Decimal.TryParse(lRow.Item("Answer").ToString, lDeciml) Then
                    lField.FieldValue = lDeciml
                Else
                    MessageBox.Show("Please enter a decimal value", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    lRow.Item("Answer") = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
            Case DbType.Double
                'other query fields...we put their values into the query field object
                'and make sure that it is properly seen as a Decimal.
                Dim ldbl As Double = 0
                If Double.TryParse(lRow.Item("Answer").ToString, ldbl) Then
                    lField.FieldValue = ldbl
                Else
                    MessageBox.Show("Please enter a decimal value", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    lRow.Item("Answer") = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If
            Case DbType.String
                'other query fields...we put their values into the query field object
                'and make sure that it is properly seen as a string.
                lField.FieldValue = lRow.Item("Answer").ToString
            Case Else
                MessageBox.Show("This dbtype is not recognized")

        End Select
        ' Fits the row height to the value just entered.
        fgQuestions.AutoSizeRows(e.Row, 0, e.Row, e.Col, 0, C1.Win.C1FlexGrid.AutoSizeFlags.None)
    End Sub
    Private Sub fgQuestions_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgQuestions.BeforeEdit
        If mbLoadingGrid Then
            e.Cancel = True
            Exit Sub
        End If
        If fgQuestions.IsDisposed Then
            e.Cancel = True
            Exit Sub
        End If
        ' Header rows and the Question column are never editable.
        If e.Row < fgQuestions.Rows.Fixed OrElse e.Col = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        If TypeOf (fgQuestions.Rows(e.Row).UserData) IsNot cQueryField Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub fgQuestions_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgQuestions.ChangeEdit
        'Notify the grid that the data has changed and it needs to redraw resizing
        '--------------------------------------------------------------------------------------------
        Try
            Using MyGraph As Graphics = Me.fgQuestions.CreateGraphics()
                ' Measures the text at the column width minus 2 pixels and adds 2 to the height.
                ' If measuring fails, the row keeps its height.
                Dim siz As SizeF = MyGraph.MeasureString(Me.fgQuestions.Editor.Text, Me.fgQuestions.Editor.Font, Me.fgQuestions.Cols(fgQuestions.Col).Width - 2)
                Me.fgQuestions.Rows(Me.fgQuestions.Row).Height = CInt(siz.Height) + 2
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the values entered on every shown field, so they do not stay on the query after
    ''' Cancel. Nothing is saved.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Clear all query fields that are used for the parameters
        '--------------------------------------------------------------------------------------------
        Dim lQueryField As cQueryField = Nothing
        For Each lRow As C1.Win.C1FlexGrid.Row In fgQuestions.Rows
            lQueryField = TryCast(lRow.UserData, cQueryField)
            If lQueryField IsNot Nothing Then
                lQueryField.FieldValue = Nothing
            End If
            lQueryField = Nothing
        Next
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters. First answers are copied into the saves and the dates are collected. Then the
    ''' range is checked, and only then are the saves written and the query run.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        'Run the database query
        '--------------------------------------------------------------------------------------------
        Dim lbWait As Boolean = Application.UseWaitCursor
        Try
            ' Any Exit Sub below still passes through Finally, which restores the cursor.
            Application.UseWaitCursor = True
            Dim laQueryTokens As New List(Of String)
            'This section can be used for allowing the begin date to precede an end date query.
            'validation and swap
            Dim ldBeginDate As Date = Date.MinValue
            Dim ldEndDate As Date = Date.MinValue
            'Build the query string to send to the server for the string parsing
            For Each lRow As C1.Win.C1FlexGrid.Row In fgQuestions.Rows
                Dim lQueryField As cQueryField = TryCast(lRow.UserData, cQueryField)
                'Save the values entered by the user to be retrieved prior as a default value
                If lQueryField IsNot Nothing AndAlso QuerySaves IsNot Nothing AndAlso DestinationObject IsNot Nothing Then
                    Dim lQuerySave As cQuerySave = QuerySaves.GetByQueryFieldID(lQueryField.ID)
                    ' Covers fields added to the query after answers were last saved.
                    If lQuerySave Is Nothing Then  'field value exists in query but not in the database (added by the definer)
                        lQuerySave = QuerySaves.CreateNew
                        lQuerySave.SourceTableName = DestinationObject.GetTableName
                        lQuerySave.SourceTableID = DestinationObject.ID
                        lQuerySave.QueryFieldID = lQueryField.ID
                    End If
                    ' Unanswered fields become an empty string. The query is then run with that
                    ' value, not Nothing.
                    If lQueryField.FieldValue Is Nothing Then
                        lQueryField.FieldValue = String.Empty
                    End If
                    lQuerySave.EnteredValue = lQueryField.FieldValue.ToString
                    'Until the validation is done with business rules.  Let's validate here.
                    If String.Compare(lQueryField.FieldName, "begindate", True) = 0 Then
                        ' An empty or non-date value makes CDate throw. The outer handler then
                        ' reports it, clears the fields and cancels.
                        ldBeginDate = CDate(lQueryField.FieldValue)
                    End If
                    If String.Compare(lQueryField.FieldName, "enddate", True) = 0 Then
                        ldEndDate = CDate(lQueryField.FieldValue)
                    End If
                End If
            Next
            ' The range is checked only when both dates were found.
            If ldBeginDate <> Date.MinValue AndAlso ldEndDate <> Date.MinValue Then
                'Validation to say that the Begin Date must be prior to the start date.
                If ldBeginDate > ldEndDate Then
                    System.Windows.Forms.MessageBox.Show("Begin Date must be less than or equal to the End Date.", "Invalid Date Range", _
                                System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ' Returns before QuerySaves.Save, so nothing is written and the dialog stays
                    ' open.
                    Exit Sub
                End If
            End If
            If QuerySaves IsNot Nothing AndAlso DestinationObject IsNot Nothing Then
                QuerySaves.Save()
            End If
            Try
                If mbRunQuery Then
                    _SearchResult = Query.RunQuery(Nothing, Nothing)
                Else
                    _QueryText = Query.GetQueryTextWithEvaluatedQueryFields
                End If
            Catch ex As FieldRequiredException
                ' The dialog stays open with the entered values kept, so the user can fill in the
                ' required field.
                MessageBox.Show(ex.Message, "Valid Search Criteria Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Catch ex As QueryFailedException
                ShowError(ex, "")
                Exit Sub
            Catch ex As Exception
                'Database errors will not stop the processing of a frmSearchGrid
                'Workaround for Non Case Specific Text
            End Try
            ' When this is False, the caller can still read the entered values from Query after
            ' the dialog closes.
            If mbClearQueryFieldsAfterRun Then
                Query.ClearQueryFieldValues(False)
            End If
            ' Setting DialogResult closes a modal dialog.
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            ShowError(ex, "")
            ' On an unexpected failure the values are always cleared, whatever the clear flag
            ' says.
            Query.ClearQueryFieldValues(False)
            Me.DialogResult = DialogResult.Cancel

        Finally
            ' Restores the earlier cursor state rather than forcing it off.
            Application.UseWaitCursor = lbWait
        End Try

    End Sub

    Private Sub frmSearchGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        'Make sure that all disposable objects are disposed by setting these fields to nothing
        Query = Nothing
        QuerySaves = Nothing
        DestinationObject = Nothing
        _SearchResult = Nothing
    End Sub

    Private Sub frmSearchGrid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Make sure that the grid does not have object references after the form closes
        'But what about continue button and the detailed search which uses the questions?
        ClearGrid()
    End Sub
End Class
