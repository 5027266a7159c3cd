' Shows one DataRow of an admin table as a two-column grid of labels and values, lets the user
' edit it, and writes the values back either as a new record or as an update to the existing one.
' Load builds one grid row for each DataRow column that has a field-default entry, and AddField
' gives each of those rows its own cell style carrying type, format, read-only colour and any
' drop-down list or data map. Each grid row's UserData holds the real column name, and FindRow,
' RequiredFieldsMissing, UpdateDataRow and UpdateClassItem use it to tie grid rows back to fields.
' On OK, ValidData checks required fields and unique-field duplicates, then SaveNewRecord or
' UpdateDataRow saves the record and ClearGlobals is called for the table. The user table gets
' extra handling: the password is masked on screen and is set only through a separate reset dialog
' once the record exists.
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.GalsaLix
Imports FENRIZA.SharedRemoting
Imports System.Text
Imports FENRIZALib
Imports FENRIZAShared

Imports CourtGlobal

Public Class frmAdminDetail

    ''' <summary>
    ''' Data Row that contains the current record
    ''' </summary>
    Private _dr As DataRow = Nothing

    ''' <summary>
    ''' Lower-cased for every table-specific branch, and Substring(3) of it builds the ID column
    ''' name, so names are expected to carry a three-character prefix; for example, tblUser gives
    ''' UserID.
    ''' </summary>
    Private _sTableName As String = String.Empty
    ''' <summary>
    ''' Starts as the ID passed in; for a new record it is replaced by the ID produced when
    ''' SaveNewRecord stores the row.
    ''' </summary>
    Private _iID As Integer
    ''' <summary>
    ''' Stays true until SaveNewRecord stores the row; it decides between insert and update on OK,
    ''' triggers default values in AddField, and blocks password entry before the first save.
    ''' </summary>
    Private _bNewRecord As Boolean

    ''' <summary>
    ''' Gets the Data Row that contains the current record
    ''' </summary>
    Public ReadOnly Property dr() As DataRow
        Get
            Return _dr
        End Get
    End Property

    ''' <summary>
    ''' If it is a new record, the record ID will change after saving.
    ''' </summary>
    Public ReadOnly Property ID() As Integer
        Get
            Return _iID
        End Get
    End Property

    ''' <summary>
    ''' Runs before every in-grid edit and may cancel it: node rows toggle instead, silver cells are
    ''' refused, and some fields of particular tables are edited through their own dialog rather
    ''' than the grid editor.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
     Handles fg.StartEdit

        ' A node row is a group header, so a click expands or collapses it and never opens an
        ' editor.
        If fg.Rows(e.Row).IsNode Then
            fg.Rows(e.Row).Node.Expanded = Not fg.Rows(e.Row).Node.Expanded
            e.Cancel = True
            Exit Sub
        End If

        Dim csRowCell As CellStyle = fg.GetCellStyle(e.Row, e.Col)

        If csRowCell IsNot Nothing Then

            ' Silver forecolor is the marker AddField gives read-only fields, so the colour, not a
            ' separate flag, decides whether a cell is editable.
            If csRowCell.ForeColor = Color.Silver Then
                e.Cancel = True
                Exit Sub
            End If

            Select Case _sTableName.ToLower
                Case "tbluser"
                    Dim sUserData As String = fg.Rows(e.Row).UserData.ToString.ToLower
                    Select Case sUserData
                        ' The password and GUID rows are written together, so either one opens the
                        ' same reset dialog.
                        Case "password", "userguid"

                            'if the record is new, don't allow password change until the record has been saved.
                            If _bNewRecord Then
                                ' The reset dialog needs the party's ID, which a new record lacks;
                                ' answering Yes saves it first with pbFirstSave set, so the
                                ' still-empty password is not reported as missing.
                                If MessageBox.Show("The password cannot be set for a new user until the record has " _
                                 & "been saved to the database." & vbCrLf & "Do you want to save the new user now?" _
                                 , "Save Record", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

                                    e.Cancel = True
                                    Exit Sub
                                Else
                                    ' added to save a new record - party needs to exist before can update their fields
                                    If Not SaveNewRecord(True) Then
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                                End If
                            End If

                            Dim frm As New frmResetPassword
                            frm.PartyID = _iID
                            If frm.ShowDialog = DialogResult.OK Then
                                Dim sNewPassword As String = frm.NewPassword
                                ' Starts at 0 and is handed to the encryption call; whatever it
                                ' holds afterwards is stored as UserGUID, so it remains 0 when the
                                ' password is kept unencrypted.
                                Dim iGUID As Integer = 0
                                If frm.EncryptPassword Then
                                    sNewPassword = cPartyUser.EncryptPassword(frm.NewPassword, iGUID)
                                End If
                                ' Both the grid cell and the DataRow are set so the new value
                                ' shows at once and is also present in the row that UpdateDataRow
                                ' copies from and that the caller receives.
                                fg.Rows(FindRow("UserGUID")).Item(1) = iGUID
                                fg.Rows(FindRow("Password")).Item(1) = sNewPassword

                                _dr.Item("UserGUID") = iGUID
                                _dr.Item("Password") = sNewPassword

                                ' A separate party object is loaded and saved so the previous
                                ' password is kept and the change time stamped by the database
                                ' clock, apart from this form's own save.
                                Dim oNew As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                                oNew.Load(frm.PartyID)
                                If oNew IsNot Nothing Then
                                    oNew.PushCurrentPasswordToOld()
                                    oNew.PasswordLastModified = CourtGlobal.Database.GetCurrentDateTime()
                                    oNew.Save()
                                End If
                            End If
                            frm.Dispose()
                            ' The edit is always cancelled here because the value has already been
                            ' placed by code and the grid editor must not open over it.
                            e.Cancel = True
                            Exit Sub
                    End Select
                Case "tblfielddefault"
                    Select Case fg.Rows(e.Row).UserData.ToString.ToLower
                        ' These three flags are fixed for rows of the field-default table itself,
                        ' so the edit is refused with an error message.
                        Case "fieldreadonly", "fieldvisible", "isrequired"
                            MessageBox.Show(_dr.Item("FieldName").ToString() & " cannot be changed for table tblFieldDefault.", _
                                _dr.Item("FieldName").ToString & " Cannot Be Changed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Cancel = True
                            Exit Sub
                    End Select
                Case "tbljudgedockethighlight"
                    ' The colour comes from a ColorDialog: its ARGB integer goes into the cell and
                    ' the cell style's back colour previews it; the grid edit is cancelled whether
                    ' or not a colour was chosen.
                    If fg.Rows(e.Row).UserData.ToString.ToLower = "highlightargb" Then
                        Dim dlg As New ColorDialog()
                        If dlg.ShowDialog = DialogResult.OK Then
                            fg.Rows(e.Row).Item(e.Col) = dlg.Color.ToArgb
                            csRowCell.BackColor = dlg.Color
                        End If
                        e.Cancel = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Masks the text editor when it opens on the password value cell of the user table, and clears
    ''' the mask for any other cell so a mask set for the password row does not carry over.
    ''' </summary>
    Private Sub fg_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
   Handles fg.SetupEditor

        ' change to password char if in the password row.
        ' This is also done in the OwnerDrawCell handler to allow changes to the value used for display only, not editing.
        If _sTableName.ToLower = "tbluser" AndAlso TypeOf fg.Editor Is TextBox Then
            Dim ed As TextBox = CType(fg.Editor, TextBox)
            If Not ed Is Nothing Then
                If fg.Rows(e.Row).UserData.ToString.ToLower = "password" And e.Col = 1 Then
                    ' A WinForms TextBox shows PasswordChar only when it is single-line, so
                    ' Multiline is turned off first.
                    ed.Multiline = False
                    ed.PasswordChar = "*"c
                Else
                    ed.PasswordChar = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For the user table, the password value cell always draws as eight asterisks whatever its
    ''' length, while the stored value stays unchanged.
    ''' </summary>
    Private Sub fg_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fg.OwnerDrawCell
        ' The shared flag is raised while the cell is drawn and lowered again at the end of the
        ' handler.
        CourtGlobal.SuppressBGUIUpdates = True
        ' change to password char if in the password row.
        ' This is also done in the SetupEditor handler to allow changes to the value used for display only, not editing.
        If _sTableName.ToLower = "tbluser" Then
            Select Case fg.Rows(e.Row).UserData.ToString.ToLower
                Case "password"
                    If e.Col = 1 Then
                        e.Text = New String("*"c, 8)
                    End If
            End Select
        End If
        CourtGlobal.SuppressBGUIUpdates = False
    End Sub

    ''' <summary>
    '''  If no changes were made, just close the dialog. If changes were made, save the record first. 
    ''' </summary>
    ''' <param name="sender">Default parameter</param>
    ''' <param name="e">Default parameter</param>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' When validation fails, nothing is saved and the dialog stays open; otherwise a new
        ' record is inserted or an existing one updated before the dialog returns OK.
        If ValidData() Then
            If _bNewRecord Then
                SaveNewRecord(False)  'catch if unique row constraints fails
            Else
                UpdateDataRow()
            End If

            CourtGlobal.Globals.ClearGlobals(_sTableName)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    '''  X the form.
    ''' </summary>
    ''' <param name="sender">Default parameter</param>
    ''' <param name="e">Default parameter</param>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnPrint_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' The print title combines the table name with the database's current time rather than the
        ' local clock.
        PrintFlexGrid(fg, "Admin Detail:  " & _sTableName & "  Print Date:  " & CourtGlobal.Database.GetCurrentDateTime().ToString, False, False)
    End Sub

    ''' <summary>
    ''' pdr is the row being edited: its table's columns decide which grid rows appear, and it
    ''' receives the edited values when an update is saved. pbNewRecord marks a row not yet in the
    ''' database, whose ID column is then shown as 0.
    ''' </summary>
    Public Sub New(ByVal psTableName As String, ByVal piID As Integer, ByRef pdr As DataRow, Optional ByVal pbNewRecord As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _sTableName = psTableName
        _iID = piID
        _dr = pdr
        _bNewRecord = pbNewRecord

        Me.Text = "Edit Detail"
    End Sub

    'handle ESC (like clicking X)
    Private Sub frmAdminDetail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Once a new record has been saved through a class item, Cancel is disabled, so closing by
        ' X or ESC then still returns OK and the caller knows the record exists.
        If Not btnCancel.Enabled Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub frmAdminDetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case (e.KeyCode())
            Case Keys.Enter
                ' Enter is turned into Tab so it moves focus to the next control.
                System.Windows.Forms.SendKeys.Send("{TAB}")
        End Select
    End Sub

    Private Sub frmAdminDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column 0 is the fixed label column and column 1 the value column; every other method
        ' reads values from Item(1).
        fg.Cols.Count = 2
        fg.Cols.Fixed = 1
        fg.Rows.Count = 0

        If _bNewRecord Then
            Me.Text = "Add New " & _sTableName & " row"
        End If

        'add fields and required values
        For Each col As DataColumn In _dr.Table.Columns
            ' Only columns with a field-default entry for this table appear, so the others stay in
            ' the DataRow but cannot be edited or saved from this form.
            Dim cFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(_sTableName, col.ColumnName)
            If cFieldDefault IsNot Nothing Then
                AddField(cFieldDefault, col)
            End If
        Next col

        'configure grid
        Select Case _sTableName.ToLower
            Case "tbluser"
                ' Owner drawing is needed only for the user table, where fg_OwnerDrawCell masks
                ' the password.
                fg.DrawMode = DrawModeEnum.OwnerDraw
            Case Else
                fg.DrawMode = DrawModeEnum.Normal
        End Select

        fg.AutoSizeCols()
        ' The value column is set to a fixed width after auto-sizing, while rows are still sized
        ' to their content.
        fg.Cols(1).Width = 100
        fg.AutoSizeRows()

        If fg.Rows.Count > 0 Then
            fg.Select(1, 1)
        End If
    End Sub

    ''' <summary>
    ''' Add a Row and associated Style for the row.
    ''' </summary>
    ''' <param name="pcFieldDefault">cFieldDefault class for the FieldName</param>
    ''' <param name="pcol">Associated DataTable Column information</param>
    Private Sub AddField(ByRef pcFieldDefault As cFieldDefault, ByRef pcol As DataColumn)
        'Add the field row to the grid
        Dim fgRow As Row = fg.Rows.Add()
        ' The label in column 0 may show a question text, so UserData keeps the real column name
        ' that every lookup uses.
        fgRow.UserData = pcol.ColumnName
        If pcFieldDefault.FieldQuestion = String.Empty Then
            fgRow.Item(0) = pcFieldDefault.FieldName
        Else
            fgRow.Item(0) = pcFieldDefault.FieldQuestion
        End If

        ' The leading asterisk marks a required field in the label only; RequiredFieldsMissing
        ' checks the field default itself.
        If pcFieldDefault.IsRequired Then
            fgRow.Item(0) = "* " & fgRow.Item(0).ToString
        End If

        '********Look for value, if fails, it means the FileDefault record is incorrect
        fgRow.Item(1) = _dr.Item(pcol.ColumnName)
        ' For a new row the ID column is shown as 0, and any other field with a non-empty
        ' configured default shows that default in place of the DataRow's value.
        If _bNewRecord Then
            If pcol.ColumnName.ToLower = (_sTableName.Substring(3) & "ID").ToLower Then
                fgRow.Item(1) = 0
            Else
                If pcFieldDefault.DefaultValue <> String.Empty Then
                    fgRow.Item(1) = pcFieldDefault.DefaultValue
                End If
            End If
        End If

        'add a style if necessary
        Dim cs As CellStyle = fg.Styles.Add(pcFieldDefault.GetTableName & "|" & pcFieldDefault.FieldName)

        ' Each field gets its own style, named table|field, holding its type, format, alignment,
        ' read-only colour and lookup list.
        With cs
            .DataType = pcol.DataType
            ' Of the listed types, only DateTime receives a format here; the other branches keep
            ' the grid defaults.
            Select Case .DataType.ToString.ToLower
                Case "system.int16", "system.int32", "system.string"
                Case "system.datetime"
                    .Format = "MM/dd/yyyy"
                Case "system.decimal"
                Case "system.boolean"
            End Select
            .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
            Select Case pcFieldDefault.FieldName.ToLower
                ' Create and modify dates are displayed as text that includes the time of day.
                Case "createdate", "modifydate"
                    .Format = "MM/dd/yyyy h:mm:ss tt"
                    .DataType = System.Type.GetType("System.String")
            End Select

            ' Silver is the colour fg_StartEdit checks to block editing.
            If pcFieldDefault.FieldReadOnly Then
                .ForeColor = Color.Silver
            End If

            If pcFieldDefault.ComboListValue <> String.Empty Then
                ' A leading - or # means the rest is table|valueColumn|displayColumn|tail split on
                ' |, with the tail placed after FROM and before ORDER BY, so at least four pieces
                ' are required. Example: #tblX|Code|Code|WHERE Active=1 gives SELECT DISTINCT Code
                ' FROM tblX WHERE Active=1 ORDER BY Code.
                If pcFieldDefault.ComboListValue.Substring(0, 1) = "-" OrElse _
                   pcFieldDefault.ComboListValue.Substring(0, 1) = "#" Then

                    Dim sSplit() As String = Split(pcFieldDefault.ComboListValue.Substring(1), "|")
                    Dim oDataView As DataTable = Nothing

                    Dim sFieldNames() As String

                    ' When the value and display columns are the same, a single distinct column is
                    ' selected; otherwise both columns are selected, ordered by the display
                    ' column.
                    If sSplit(1) = sSplit(2) Then
                        'only one pair field in ComboList Statement
                        oDataView = CourtGlobal.Database.GetDataSet("SELECT DISTINCT " & sSplit(1) & " FROM " & sSplit(0) & " " & _
                            sSplit(3) & " ORDER BY " & sSplit(2), True).Tables(0)
                    Else
                        oDataView = CourtGlobal.Database.GetDataSet("SELECT " & sSplit(1) & "," & sSplit(2) & " FROM " & sSplit(0) & " " & _
                            sSplit(3) & " ORDER BY " & sSplit(2), True).Tables(0)
                    End If

                    ' With #, the first column of each result row is appended after a | to form a
                    ' plain drop-down list.
                    If pcFieldDefault.ComboListValue.Substring(0, 1) = "#" Then
                        Dim sbCSValues As New StringBuilder
                        For Each drv As DataRow In oDataView.Rows
                            sbCSValues.Append("|")
                            sbCSValues.Append(drv(0))
                        Next drv

                        .ComboList = sbCSValues.ToString
                    Else

                        ' With -, a data map is built so the cell stores the value column while
                        ' showing the display column.
                        ReDim sFieldNames(0)
                        sFieldNames(0) = sSplit(2)

                        Dim sColumnValue As String = sSplit(1)

                        ' A value column written as a convert expression is narrowed with
                        ' GetTextWithin, using a comma and a closing parenthesis as delimiters, to
                        ' get the key column name passed to the data map.
                        If sColumnValue.ToLower.Contains("convert") Then
                            sColumnValue = GetTextWithin(sColumnValue, ",", ")")(0).Trim
                        End If

                        Dim dm As New C1.Win.C1FlexGrid.MultiColumnDictionary(oDataView, sColumnValue, sFieldNames, 0)
                        .DataMap = dm


                    End If
                ElseIf pcFieldDefault.ComboListValue.Contains(";") Then

                    'comboList value is a test set (testvalue|testvalue2...,Sequence|Sequence2...
                    'Change to a dictionary key test1|test2, test3|test4 where test1 is key and test2 is valid value
                    Dim sSplit() As String = Split(pcFieldDefault.ComboListValue, "|")
                    ' The semicolon form is key;display pairs separated by |; for example,
                    ' 1;Open|2;Closed maps keys 1 and 2 to Open and Closed. Each key goes through
                    ' CShort, so it must be a number that fits Int16.
                    Dim oTable As New DataTable
                    oTable.Columns.Add("KeyValue", System.Type.GetType("System.Int16"))
                    oTable.Columns.Add("DisplayValue", System.Type.GetType("System.String"))
                    For lCnt As Integer = 0 To UBound(sSplit)
                        Dim sSeq() As String = Split(sSplit(lCnt), ";")
                        Dim drNew As DataRow = oTable.Rows.Add()
                        drNew("KeyValue") = CShort(sSeq(0))
                        drNew("DisplayValue") = sSeq(1)
                    Next

                    Dim sFieldNames() As String
                    ReDim sFieldNames(0)
                    sFieldNames(0) = "DisplayValue"
                    Dim dm As New C1.Win.C1FlexGrid.MultiColumnDictionary(oTable, "KeyValue", sFieldNames, 0)
                    .DataMap = dm
                Else
                    ' Any other non-empty value is handed unchanged to the grid as its own combo
                    ' list string.
                    .ComboList = pcFieldDefault.ComboListValue

                End If
            End If

        End With

        ' The setting value cell takes its type from the same row's SettingDataType, so all six
        ' type styles are created and the one named by that value replaces the field's own style;
        ' the value must match one of those style names.
        If _sTableName.ToLower = "tblsetting" AndAlso _
         pcol.ColumnName.ToLower = "settingvalue" Then
            'special for settingvalue - ComboList = getset SettingDataType
            cs = fg.Styles.Add("Boolean")
            cs.DataType = System.Type.GetType("System.Boolean")
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

            cs = fg.Styles.Add("Int32")
            cs.DataType = System.Type.GetType("System.Int32")
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

            cs = fg.Styles.Add("Decimal")
            cs.DataType = System.Type.GetType("System.Decimal")
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

            cs = fg.Styles.Add("String")
            cs.DataType = System.Type.GetType("System.String")
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

            cs = fg.Styles.Add("Date")
            cs.Format = "MM/dd/yyyy"
            cs.DataType = System.Type.GetType("System.DateTime")

            cs = fg.Styles.Add("DateTime")
            cs.Format = "MM/dd/yyyy h:mm:ss tt"
            cs.DataType = System.Type.GetType("System.DateTime")

            cs = fg.Styles(_dr.Item("SettingDataType").ToString)

        ElseIf _sTableName.ToLower = "tbljudgedockethighlight" AndAlso _
         pcol.ColumnName.ToLower = "highlightargb" Then
            ' The existing highlight colour is previewed as the cell background when the cached
            ' highlights hold this record's ID.
            If CourtGlobal.Globals.JudgeDocketHighlights.Contains(_iID) Then
                cs.BackColor = Color.FromArgb(CourtGlobal.Globals.JudgeDocketHighlights.Item(_iID).HighlightArgb)
            End If
        End If

        'set style to new row - ie row with all style being the same
        Dim rng As CellRange = fg.GetCellRange(fg.Rows.Count - 1, 1)
        ' The style goes to the value cell of the row just added, which is always the last grid
        ' row at this point.
        rng.Style = cs

        If Not pcFieldDefault.FieldVisible Then
            ' A hidden field keeps its row at zero height, so it is still checked as required and
            ' still saved.
            fgRow.Height = 0
        End If

    End Sub

    ''' <summary>
    ''' Find the row with the indicated UserData (FieldName).
    ''' </summary>
    ''' <param name="psFieldName">The FieldName for the field</param>
    ''' <returns>Returns the row if found or -1 otherwise.</returns>
    Private Function FindRow(ByVal psFieldName As String) As Integer
        ' The match ignores case; -1 is returned when no row holds the name.
        For Each rowTemp As Row In fg.Rows
            If rowTemp.UserData.ToString.ToLower = psFieldName.ToLower Then
                Return rowTemp.Index
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Returns comma delimited list of required fields that have not had data entered.
    ''' </summary>
    ''' <returns> the required fields that are missing, otherwise string.empty.</returns>
    Private Function RequiredFieldsMissing(Optional ByVal pbFirstSave As Boolean = False) As String
        'Look at each field in table that is required, if data not entered, then add it to the list.
        Dim sRequiredList As New StringBuilder
        ' Rows are checked in grid order, so the missing names come out in the order the fields
        ' were added.
        For Each fgRow As Row In fg.Rows
            Dim cFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(_sTableName, fgRow.UserData.ToString)
            If cFieldDefault IsNot Nothing AndAlso _
                        cFieldDefault.IsRequired Then

                ' A DBNull value, or a typed cell the user emptied (Nothing), gives String.Empty,
                ' so a null required field counts as missing.
                If Convert.ToString(fgRow.Item(1)) = String.Empty Then
                    ' On the first save of a new user an empty password is allowed, because the
                    ' password can only be set after the record exists.
                    If Not (_sTableName.ToLower() = "tbluser" And cFieldDefault.FieldName.ToLower() = "password" And pbFirstSave) Then
                        If sRequiredList.Length > 0 Then sRequiredList.Append(", ")
                        sRequiredList.Append(cFieldDefault.FieldName)
                    End If
                End If
            End If
        Next fgRow
        Return sRequiredList.ToString()

    End Function

    ''' <summary>
    ''' Returns False only when validation fails; a failure while creating the class item is
    ''' rethrown as an ApplicationException that wraps the original.
    ''' </summary>
    Private Function SaveNewRecord(Optional ByVal pbFirstSave As Boolean = False) As Boolean
        'save new record
        Dim classItem As FENRIZABaseClassItem

        If Not ValidData(pbFirstSave) Then
            Return False
        End If

        Try
            classItem = CourtGlobal.DataLayer.CreateClassByTableName(_sTableName, False)
        Catch ex As Exception
            Throw New ApplicationException("Could not Create a New " & _sTableName & " row class item. " & ex.Message, ex)
        End Try

        ' When the table has no business class, a bare record is created to obtain an ID and then
        ' filled by UpdateDataRow; otherwise the class item is filled, saved and disposed, and its
        ' ID taken.
        If classItem Is Nothing Then
            _iID = CourtGlobal.Database.CreateRecordReturnID(_sTableName)
            UpdateDataRow()
            _bNewRecord = False
        Else
            UpdateClassItem(classItem)
            classItem.Save()
            classItem.Dispose()
            _bNewRecord = False

            _iID = classItem.ID

            ' After this, any close of the form returns OK, since the record now exists.
            btnCancel.Enabled = False
        End If
        Return True

    End Function


    ''' <summary>
    ''' Builds a COUNT(*) over this table's UniqueOn fields using the grid values, and returns those
    ''' field names joined by commas when another matching row exists, or an empty string otherwise.
    ''' </summary>
    Public Function CheckForDuplicateRow() As String
        Try
            Dim sSQL As String = "SELECT "
            Dim colFieldNames As New Collection
            Dim sbFieldNames As New StringBuilder

            'build column names
            For Each cFieldDefault As cFieldDefault In CourtGlobal.Globals.FieldDefaults_GetByTablename(_sTableName)
                If cFieldDefault.FieldTableName.ToLower = _sTableName.ToLower Then
                    If cFieldDefault.UniqueOn Then
                        colFieldNames.Add(cFieldDefault.FieldName, cFieldDefault.FieldName)
                        If sbFieldNames.Length > 0 Then sbFieldNames.Append(", ")
                        sbFieldNames.Append(cFieldDefault.FieldName)
                    End If
                End If
            Next cFieldDefault
            If colFieldNames.Count > 0 Then
                sSQL &= " COUNT(*) FROM " & _sTableName & " WHERE "

                Dim lCnt As Integer = 0
                For Each sFieldName As String In colFieldNames
                    If lCnt > 0 Then
                        sSQL &= " AND "
                    End If

                    sSQL &= " " & sFieldName
                    ' Numeric values go through SqlNumericLiteral, strings and dates are quoted
                    ' with single quotes doubled, so O'Neil becomes 'O''Neil', and booleans become
                    ' 1 or 0.
                    Dim sFieldValue As String = fg.Item(FindRow(sFieldName), 1).ToString
                    Select Case _dr.Table.Columns(sFieldName).DataType.ToString.ToLower
                        Case "system.int32", "system.int16", "system.int64", "system.decimal", "system.single", "system.double"
                            sSQL &= " = " & SqlNumericLiteral(sFieldValue)
                        Case "system.string", "system.datetime"
                            sSQL &= " = '" & sFieldValue.Replace("'", "''") & "' "
                        Case "system.boolean"
                            If CBool(sFieldValue) Then
                                sSQL &= " = 1 "
                            Else
                                sSQL &= " = 0 "
                            End If
                    End Select

                    lCnt += 1
                Next sFieldName

                ' An existing record excludes itself; for example, tblUser with UserID 12 appends
                ' AND UserID <> 12, so its own row never counts as a duplicate.
                If Not _bNewRecord Then 'Changed to update existing record if FieldName the same as well as other fields
                    sSQL &= " AND " & _sTableName.Substring(3) & "ID <> " & _dr.Item(_sTableName.Substring(3) & "ID").ToString
                End If


                ' A query that fails is treated as finding no duplicate.
                Try
                    If CInt(CourtGlobal.Database.ExecuteScalar(sSQL)) > 0 Then
                        Return sbFieldNames.ToString
                    End If
                Catch
                End Try
            End If
            Return String.Empty
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Check the required fields and look for a duplicate row.
    ''' </summary>
    ''' <returns>True if there are no missing required values and no duplicate row.</returns>
    Private Function ValidData(Optional ByVal pbFirstSave As Boolean = False) As Boolean
        ' Required fields are checked before duplicates, so only one message is shown per attempt.
        Dim sMissing As String = RequiredFieldsMissing(pbFirstSave)

        If sMissing <> String.Empty Then
            MessageBox.Show("The following fields must be entered before saving:" & vbCrLf & sMissing, "Cannot Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim sBadFieldName As String = CheckForDuplicateRow()
        If sBadFieldName <> String.Empty Then
            MessageBox.Show("There already exists a row in " & _sTableName & " with the same values for " & sBadFieldName & "." & vbLf & _
               "Save is Canceled.", "Save Canceled", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Select Case _sTableName.ToLower
            Case "tbluser"
                Dim sUserCode As String = fg.Item(FindRow("usercode"), 1).ToString
                Dim sUserType As String = fg.Item(FindRow("usertype"), 1).ToString
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Look for the FieldName associated with each row in the flexgrid and the UserValue.
    ''' </summary>
    Private Sub UpdateDataRow()
        ' ID column name: tblUser gives UserID, while a name without the tbl prefix has ID
        ' appended to the whole name.
        Dim psIDFieldName As String = If(_sTableName.StartsWith("tbl"), _sTableName.Substring(3) & "ID", _sTableName & "ID")

        Dim sUpdateList As String = String.Empty
        Dim sSQL As String = "UPDATE " & _sTableName & " SET "

        ' One UPDATE is built from every grid row except ID columns, and each value is copied into
        ' _dr along the way.
        For Each fgRow As Row In fg.Rows
            Dim cFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(_sTableName, fgRow.UserData.ToString)

            'Add to the UpdateDataRow the Value
            If cFieldDefault.FieldName.ToLower = psIDFieldName.ToLower OrElse _
             cFieldDefault.FieldName.ToLower = (_sTableName & "ID").ToLower Then
                'skip ID fields - put these in seperate routine, only call if new record - never update for current record - (that could happen when you have multiple table updates, but add that code if requested)
            Else
                Try
                    ' A value the DataRow column rejects is left out of _dr, but it is still
                    ' written into the SQL text below.
                    _dr.Item(fgRow.UserData.ToString) = fgRow.Item(1)

                Catch ex As Exception
                End Try

                sUpdateList &= If(sUpdateList.Length = 0, "", ",") & cFieldDefault.FieldName & "="
                Select Case (cFieldDefault.FieldName.ToLower)
                    ' Audit columns ignore the grid: user IDs take the current user's PartyID, and
                    ' dates take the database's current time written with ToString.
                    Case "createbyuserid", "modifybyuserid"
                        sUpdateList &= CourtGlobal.CurrentUser.PartyID.ToString
                    Case "createdate", "modifydate"
                        sUpdateList &= "'" & CourtGlobal.Database.GetCurrentDateTime().ToString & "'"
                    Case Else
                        ' Quoting follows the field default's FieldType; any type not listed is
                        ' quoted as text.
                        Select Case (cFieldDefault.FieldType.ToLower)
                            Case "string", "date", "datetime"
                                sUpdateList &= "'" & CStrFromObj(fgRow.Item(1)).Replace("'", "''") & "'"
                            Case "int", "int16", "int32", "integer", "decimal", "boolean"
                                sUpdateList &= SqlNumericLiteral(fgRow.Item(1))
                            Case Else
                                sUpdateList &= "'" & CStrFromObj(fgRow.Item(1)).Replace("'", "''") & "'"
                        End Select
                End Select
            End If

        Next
        ' The WHERE clause uses _iID, which for a new record is the ID returned by
        ' CreateRecordReturnID.
        sSQL &= sUpdateList & " WHERE " & psIDFieldName & "=" & _iID.ToString
        CourtGlobal.Database.ExecuteScalar(sSQL)
        ' A stored row's changed fields are audited as a business object's save audits them.
        If _dr.HasVersion(DataRowVersion.Original) Then FENRIZABaseClassItem.WriteAudit(CourtGlobal.Database, _sTableName, _iID, _dr.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName), Function(f) _dr(f, DataRowVersion.Original), Function(f) _dr(f), CourtGlobal.Database.GetCurrentDateTime(), CourtGlobal.CurrentUser.PartyID)
    End Sub

    ''' <summary>
    ''' Returns a SQL literal for a numeric or boolean value: a plain number when the value parses as one, otherwise a quoted string.
    ''' </summary>
    Private Function SqlNumericLiteral(ByVal poValue As Object) As String
        ' Parses with the current culture and writes with the invariant culture; for example, 1,5
        ' in a comma-decimal culture becomes 1.5. Text that does not parse, such as True, is
        ' returned as 'True' with single quotes doubled.
        Dim sValue As String = CStrFromObj(poValue)
        Dim dValue As Decimal
        If Decimal.TryParse(sValue, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, dValue) Then
            Return dValue.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & sValue.Replace("'", "''") & "'"
    End Function
    Private Sub UpdateClassItem(ByVal poClassItem As FENRIZABaseClassItem)
        ' Copies each grid value into the class item field of the same name, skipping its ID
        ' field; a grid row with no field default, or a missing class item, ends the copy at that
        ' point.
        For Each fgRow As Row In fg.Rows
            Dim cFieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(_sTableName, fgRow.UserData.ToString)
            If cFieldDefault Is Nothing Then
                Exit Sub
            End If

            If poClassItem Is Nothing Then
                Exit Sub
            End If

            If cFieldDefault.FieldName.ToLower = poClassItem.IDFieldName.ToLower Then
                Continue For
            End If
            Try
                If poClassItem.FieldExists(fgRow.UserData.ToString) Then
                    ' The runtime type name of the field's current value is passed to FilterDBNull
                    ' together with the grid value.
                    poClassItem.FieldByName(fgRow.UserData.ToString) = FilterDBNull(poClassItem.FieldByName(fgRow.UserData.ToString).GetType().ToString, fgRow.Item(1))
                End If
            Catch ex As Exception
                ' A field that cannot be set is logged as a warning, and the loop continues with
                ' the next row.
                LogMessage("Could not set field " & fgRow.UserData.ToString & " to class " & poClassItem.GetType.Name & _
                " To Data " & GetString(fgRow.Item(1), "") & " : " & ex.Message, ex, Diagnostics.TraceEventType.Warning, False)

            End Try
        Next

    End Sub

End Class
