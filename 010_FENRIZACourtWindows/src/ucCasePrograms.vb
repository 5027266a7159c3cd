' Shows a case's programs in an editable C1FlexGrid and keeps a question-and-answer grid in step
' with the selected program. The constructor builds the columns from the field defaults for
' tblCaseProgram, gives some columns lookup lists or date editors, then fills one row per program
' and stores the program object in that row's UserData. Grid edit events write changes back to
' that object, save it and redraw its row. Adding, deleting or a ChildChanged event from the
' case's program collection reloads every row. Setting CaseProgram, on load or on a row change,
' rebuilds the QA grid from the template for that program type.
Imports FENRIZA.GalsaLix

Public Class ucCasePrograms
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


#Region " Local Properties "

    ''' <summary>
    ''' Declared WithEvents, but the grid reload is wired by hand in the constructor to the
    ''' CasePrograms ChildChanged event, not through a Handles clause.
    ''' </summary>
    Private WithEvents _case As Court.Business.cCase = Nothing

    ''' <summary>
    ''' The selected program; its setter rebuilds the QA grid, so assign through CaseProgram rather
    ''' than this field.
    ''' </summary>
    Private _caseProgram As Business.cCaseProgram = Nothing

    ''' <summary>
    ''' True while LoadFgCasePrograms adds rows, so AfterSelChange ignores the selection changes
    ''' that row adds cause.
    ''' </summary>
    Private _fgCaseProgramsLoading As Boolean = False

    ''' <summary>
    ''' StartEdit loads this editor with the stored date, and AfterEdit reads the new date from it
    ''' rather than from the cell text.
    ''' </summary>
    Private _requiredByDateBox As New GalsaLix.CourtDateBox
    Private _completedDateBox As New GalsaLix.CourtDateBox

    ''' <summary>
    ''' Set when court-type lookups were found for the combo list, so AfterEdit searches the same
    ''' lookup group the list came from.
    ''' </summary>
    Private _courtTypePrograms As Boolean
    Private _courtTypeProgramStatuses As Boolean

#End Region


    ''' <summary>
    ''' The order matters: the case must be set before its collection's event is hooked, and the
    ''' columns must exist before LoadFgCasePrograms fills cells by column name.
    ''' </summary>
    Public Sub New(ByVal pCase As Court.Business.cCase)
        MyBase.New(pCase.ToBaseItem)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseObject = pCase

        AddHandler CaseObject.CasePrograms.ChildChanged, AddressOf UpdateCaseProgramsControl

        InitializeFg()

        SetupDisplay()

        ' A read-only case cannot add or delete programs; BeforeEdit also blocks cell edits for
        ' it.
        btnAddCaseProgram.Enabled = Not _case.IsReadOnly
        btnDeleteExhibit.Enabled = Not _case.IsReadOnly
    End Sub

#Region " Public Properties "

    Public Property CaseObject() As Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As Court.Business.cCase)
            ' The case being replaced is saved first. This also happens when the same instance is
            ' assigned again, but not on the first assignment, when the field is still Nothing.
            If Not _case Is Nothing Then _case.Save()

            If Me._case IsNot Value Then
                _case = Value
            End If
        End Set
    End Property

    Public Property CaseProgram() As Court.Business.cCaseProgram
        Get
            Return _caseProgram
        End Get
        Set(ByVal value As Court.Business.cCaseProgram)
            _caseProgram = value

            SetupQAGrid()
        End Set
    End Property

#End Region

#Region " Local Setup Methods "

    ''' <summary>
    ''' The first item is blank with value 0, so the party can be cleared. Secure parties store
    ''' OriginalPartyID instead of PartyID as the value.
    ''' </summary>
    Private Function GetCasePartiesComboBox() As ComboBox
        Dim items As New List(Of Business.cComboItem)
        items.Add(New Business.cComboItem("", 0))
        items.AddRange(From x In CaseObject.CaseParties Order By x.DisplayName Select New Business.cComboItem(x.DisplayName, If(x.IsSecure, x.OriginalPartyID, x.PartyID)))

        Return New ComboBox With {.DisplayMember = "Display", .ValueMember = "Value", .DataSource = items, .DropDownStyle = ComboBoxStyle.DropDownList}
    End Function

#End Region

#Region " Panels FlexGrid Setup "

    Private Sub InitializeFg()
        InitializeFgColumns()
        SetFgStyles()
    End Sub

    ''' <summary>
    ''' Every column after column 0 is replaced by one column per visible field default, in
    ''' DisplayOrder. If there are no visible defaults, the designer's columns stay as they are.
    ''' </summary>
    Private Sub InitializeFgColumns()
        Dim fieldDefaults As Business.cFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename("tblCaseProgram")
        Dim defaults As Generic.List(Of Business.cFieldDefault) = (From d In fieldDefaults Where d.FieldVisible Order By d.DisplayOrder).ToList

        If Not defaults Is Nothing AndAlso defaults.Count > 0 Then
            fgCasePrograms.Cols.RemoveRange(1, fgCasePrograms.Cols.Count - 1)

            For Each d As Business.cFieldDefault In defaults
                Dim newCol As C1.Win.C1FlexGrid.Column = fgCasePrograms.Cols.Add

                With newCol
                    ' The two ID columns can never be edited, whatever their field default says.
                    .AllowEditing = (Not d.FieldReadOnly AndAlso d.FieldName <> "CaseID" AndAlso d.FieldName <> "CaseProgramID")
                    .Visible = True
                    .Caption = d.FieldQuestion
                    .Name = d.FieldName

                    .DataType = d.GetFieldTypeDataType
                End With

                ' Any DateTime field gets a short-format date picker that opens on the database's
                ' current time; RequiredBy and CompleteDate later also get a CourtDateBox through
                ' their styles.
                If newCol.DataType.Name = "DateTime" Then
                    Dim dg As New DateTimePicker
                    dg.Format = DateTimePickerFormat.Short
                    dg.Value = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                    newCol.Editor = dg
                End If

                newCol.Format = d.FieldFormat
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lookups for the case's court type are used first, and the plain group is the fallback. For
    ''' example, court type code F tries group ProgramTypeF, and falls back to ProgramType if that
    ''' group has no active rows.
    ''' </summary>
    Private Sub SetFgStyleProgramType()
        ' Set Program Type
        Dim programTypeLookups As List(Of Business.cLookup) = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ProgramType" & _case.CourtTypeCode And x.Active).ToList
        If programTypeLookups.Count = 0 Then
            programTypeLookups = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ProgramType" And x.Active).ToList
        Else
            _courtTypePrograms = True
        End If

        Dim programTypeStyle As C1.Win.C1FlexGrid.CellStyle = fgCasePrograms.Styles.Add("ProgramType", "Normal")
        programTypeStyle.DataType = GetType(String)
        ' The cell holds the description, not the code; AfterEdit maps the chosen description back
        ' to a lookup code.
        programTypeStyle.ComboList = String.Join("|", (From x In programTypeLookups Order By x.Description Select x.Description).ToArray)
        fgCasePrograms.Cols("ProgramType").Style = programTypeStyle
    End Sub

    Private Sub SetFgStyleAssignedToPartyID()
        ' Set assigned to party
        Dim assignedToPartyIDStyle As C1.Win.C1FlexGrid.CellStyle = fgCasePrograms.Styles.Add("AssignedToParty", "Normal")
        assignedToPartyIDStyle.Editor = GetCasePartiesComboBox()
        fgCasePrograms.Cols("AssignedToPartyID").Style = assignedToPartyIDStyle
    End Sub

    Private Sub SetFgStyleRequiredBy()
        ' Set RequiredBy Format
        Dim requiredByStyle As C1.Win.C1FlexGrid.CellStyle = fgCasePrograms.Styles.Add("RequiredBy", "Normal")
        requiredByStyle.DataType = GetType(DateTime)
        requiredByStyle.Editor = _requiredByDateBox
        fgCasePrograms.Cols("RequiredBy").Style = requiredByStyle
    End Sub

    Private Sub SetFgStyleCompleteDate()
        ' Set CompleteDate Format
        Dim completeDateStyle As C1.Win.C1FlexGrid.CellStyle = fgCasePrograms.Styles.Add("CompleteDate", "Normal")
        completeDateStyle.DataType = GetType(DateTime)
        completeDateStyle.Editor = _completedDateBox
        fgCasePrograms.Cols("CompleteDate").Style = completeDateStyle
    End Sub

    Private Sub SetFgStyleStatus()
        ' Set Status
        Dim statusLookups As List(Of Business.cLookup) = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ProgramStatus" & _case.CourtTypeCode And x.Active).ToList
        If statusLookups.Count = 0 Then
            statusLookups = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ProgramStatus" And x.Active).ToList
        Else
            _courtTypeProgramStatuses = True
        End If

        Dim statusStyle As C1.Win.C1FlexGrid.CellStyle = fgCasePrograms.Styles.Add("ProgramStatus", "Normal")
        statusStyle.DataType = GetType(String)
        ' In C1FlexGrid a leading pipe makes the combo editable, so free text can be typed.
        ' AfterEdit turns a new description into a new lookup.
        statusStyle.ComboList = "|" & String.Join("|", (From x In statusLookups Order By x.Description Select x.Description).ToArray)
        fgCasePrograms.Cols("Status").Style = statusStyle
    End Sub

    ''' <summary>
    ''' Each named column gets its custom style only if the field defaults created that column; the
    ''' matching is case-insensitive.
    ''' </summary>
    Private Sub SetFgStyles()
        Dim fg As C1.Win.C1FlexGrid.C1FlexGrid = fgCasePrograms

        CourtGlobal.SetGridColors(fg, "tblCasePrograms")

        fgCasePrograms = fg

        For Each c As C1.Win.C1FlexGrid.Column In fgCasePrograms.Cols
            Select Case c.Name.ToUpper
                Case "PROGRAMTYPE"
                    Call SetFgStyleProgramType()
                Case "ASSIGNEDTOPARTYID"
                    Call SetFgStyleAssignedToPartyID()
                Case "REQUIREDBY"
                    Call SetFgStyleRequiredBy()
                Case "COMPLETEDATE"
                    Call SetFgStyleCompleteDate()
                Case "STATUS"
                    Call SetFgStyleStatus()
            End Select
        Next
    End Sub

#End Region

#Region " QAGrid Setup "

    ''' <summary>
    ''' The QA grid is shown only for a program that has been saved (ID above 0) and whose
    ''' ProgramType code matches a ProgramType template key. In every other case its sources are
    ''' cleared and it is hidden.
    ''' </summary>
    Private Sub SetupQAGrid()
        If Not CaseProgram Is Nothing AndAlso CaseProgram.ID > 0 Then
            Dim pt As Business.cTemplate = (From x In CourtGlobal.Globals.Templates Where x.TemplateGroup = "ProgramType" AndAlso x.TemplateKey = CaseProgram.ProgramType).FirstOrDefault

            If Not pt Is Nothing Then
                ProgramDetailsQAGrid.Visible = True

                ProgramDetailsQAGrid.TemplateID = pt.TemplateID

                ProgramDetailsQAGrid.SourceObjects.Clear()

                ProgramDetailsQAGrid.SourceObjects.Add(CaseProgram)

                ' RebuildQA runs only after the source objects are replaced, so the answers bind
                ' to the current program.
                ProgramDetailsQAGrid.RebuildQA(False)
                Exit Sub
            End If
        End If

        ProgramDetailsQAGrid.SourceObjects.Clear()
        ProgramDetailsQAGrid.Visible = False

    End Sub

#End Region

#Region " Setup and Refresh Display "

    Private Sub SetupDisplay()
        Call LoadFgCasePrograms()
    End Sub

    ''' <summary>
    ''' Any change to a child program rebuilds the whole grid, not just one row.
    ''' </summary>
    Private Sub UpdateCaseProgramsControl(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs)
        Call RefreshFgCasePrograms()
    End Sub

#End Region

#Region " DisposeMyStuff "

    ''' <summary>
    ''' Unhooks the handler added in the constructor, so the case's collection no longer calls back
    ''' into this control.
    ''' </summary>
    Private Sub DisposeMyStuff()
        RemoveHandler CaseObject.CasePrograms.ChildChanged, AddressOf UpdateCaseProgramsControl
    End Sub

#End Region

#Region " Panels FlexGrid "

    ''' <summary>
    ''' Each column's edit updates the program stored in the row's UserData; the program is then
    ''' saved, and the row is redrawn so the cells show the formatted values.
    ''' </summary>
    Private Sub fgCasePrograms_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCasePrograms.AfterEdit
        Dim row As C1.Win.C1FlexGrid.Row = fgCasePrograms.Rows(e.Row)
        Dim cp As Business.cCaseProgram = row.UserData

        Select Case fgCasePrograms.Cols(e.Col).Name.ToUpper

            Case "PROGRAMTYPE"
                Dim description As String = Convert.ToString(row(e.Col))

                Dim l As Business.cLookup = Nothing
                ' Searches the same lookup group that SetFgStyleProgramType used for the list. A
                ' description with no matching lookup leaves ProgramType unchanged.
                If _courtTypePrograms Then
                    l = (From x In CourtGlobal.Globals.Lookups Where x.Description = description AndAlso x.LookupGroup = "ProgramType" & _case.CourtTypeCode And x.Active).FirstOrDefault
                Else
                    l = (From x In CourtGlobal.Globals.Lookups Where x.Description = description AndAlso x.LookupGroup = "ProgramType" And x.Active).FirstOrDefault
                End If

                If Not l Is Nothing Then
                    cp.ProgramType = l.Code
                End If

                Call SetupQAGrid()
            Case "STATUS"
                Dim description As String = Convert.ToString(row(e.Col))
                Dim groupName As String = If(_courtTypeProgramStatuses, "ProgramStatus" & _case.CourtTypeCode, "ProgramStatus")

                ' A typed status that is not yet a lookup becomes a new active lookup, with the
                ' description used as its code. A blank entry clears the status.
                If description.Trim.Length > 0 Then
                    If CourtGlobal.Globals.Lookups.GetByDescription(description, groupName) Is Nothing Then

                        Dim newProgramStatus As Business.cLookup = CourtGlobal.Globals.Lookups.CreateNew
                        newProgramStatus.Code = description
                        newProgramStatus.Description = description
                        newProgramStatus.LookupGroup = groupName
                        newProgramStatus.Active = True
                        newProgramStatus.Save()

                    End If

                    cp.Status = (From x In CourtGlobal.Globals.Lookups Where x.Description = description AndAlso x.LookupGroup = groupName And x.Active).FirstOrDefault.Code
                Else
                    cp.Status = ""
                End If

                cp.Save()

                SetupQAGrid()
            Case "COMPLETE"
                cp.Complete = Convert.ToBoolean(row(e.Col))

                ' Ticking Complete records the current user and the database time; unticking
                ' resets them to 0 and DateTime.MinValue, which the row shows as empty.
                If cp.Complete Then
                    cp.CompleteByUserID = CourtGlobal.CurrentUser.PartyID
                    cp.CompleteDate = CourtGlobal.Globals.Database.GetCurrentDateTime
                Else
                    cp.CompleteByUserID = 0
                    cp.CompleteDate = DateTime.MinValue
                End If

            Case "REQUIREDBY"
                cp.RequiredBy = _requiredByDateBox.Value

            Case "COMPLETEDATE"
                cp.CompleteDate = _completedDateBox.Value
                ' Any real date also marks the program complete by the current user. Clearing the
                ' date back to MinValue does not untick Complete.
                If _completedDateBox.Value > DateTime.MinValue Then
                    cp.Complete = True
                    cp.CompleteByUserID = CourtGlobal.CurrentUser.PartyID
                End If

            Case "ASSIGNEDTOPARTYID"
                ' Reads the value from the column's editor; if that editor is not a ComboBox, the
                ' party stays unchanged.
                Dim cb As ComboBox = TryCast(fgCasePrograms.Cols(e.Col).Editor, ComboBox)
                If Not cb Is Nothing Then cp.AssignedToPartyID = Convert.ToInt32(cb.SelectedValue)
        End Select

        cp.Save()

        Call RefreshFgCaseProgramsRow(row)
    End Sub

    ''' <summary>
    ''' Loads the shared date editors with the row's stored value before editing, so AfterEdit reads
    ''' back either that value or the user's change.
    ''' </summary>
    Private Sub fgCasePrograms_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCasePrograms.StartEdit
        Dim cp As Business.cCaseProgram = fgCasePrograms.Rows(e.Row).UserData

        Select Case fgCasePrograms.Cols(e.Col).Name.ToUpper

            Case "REQUIREDBY"
                _requiredByDateBox.Value = cp.RequiredBy

            Case "COMPLETEDATE"
                _completedDateBox.Value = cp.CompleteDate

        End Select

    End Sub

    Private Sub ClearRowsForFgCasePrograms()
        ' Removes only the data rows and keeps the fixed header rows.
        fgCasePrograms.Rows.RemoveRange(fgCasePrograms.Rows.Fixed, fgCasePrograms.Rows.Count - fgCasePrograms.Rows.Fixed)
    End Sub


    Private Sub LoadFgCasePrograms()
        Try
            _fgCaseProgramsLoading = True

            ' The first program becomes the selection only if none is set. RefreshFgCasePrograms
            ' clears CaseProgram first, so a reload always selects the first row.
            For Each cp As Business.cCaseProgram In CaseObject.CasePrograms
                Dim newRow As C1.Win.C1FlexGrid.Row = fgCasePrograms.Rows.Add
                newRow.UserData = cp
                newRow.AllowEditing = True
                Call RefreshFgCaseProgramsRow(newRow)

                ' Select First Row
                If CaseProgram Is Nothing Then
                    CaseProgram = cp
                    FenrizaClassAssigner1.ReloadAll()
                End If
            Next

        Catch ex As Exception
            ' A failure part way through is shown to the user and leaves the rows loaded so far.
            ' Finally still clears the loading flag, so row selection works again.
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgCaseProgramsLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Turns stored values into display text. IDs become display names, DateTime.MinValue dates
    ''' become empty strings, and other columns are read by name through FieldByName. Column widths
    ''' are reset on every call.
    ''' </summary>
    Private Sub RefreshFgCaseProgramsRow(ByVal row As C1.Win.C1FlexGrid.Row)
        If Not row Is Nothing AndAlso Not row.UserData Is Nothing Then
            Dim cp As Business.cCaseProgram = TryCast(row.UserData, Business.cCaseProgram)

            If Not cp Is Nothing Then

                For Each c As C1.Win.C1FlexGrid.Column In fgCasePrograms.Cols
                    Select Case c.Name
                        Case "ProgramType"
                            row(c.Name) = cp.ProgramTypeDescription
                            c.Width = 166
                        Case "AssignedToPartyID"
                            row(c.Name) = cp.AssignedToPartyDisplayName
                            c.Width = 166
                        Case "RequiredBy"
                            row(c.Name) = If(cp.RequiredBy > DateTime.MinValue, cp.RequiredBy.ToShortDateString, "")
                            c.Width = 90
                        Case "CompleteDate"
                            row(c.Name) = If(cp.CompleteDate > DateTime.MinValue, cp.CompleteDate.ToShortDateString, "")
                            c.Width = 90
                        Case "CompleteByUserID"
                            row(c.Name) = cp.CompletedByDisplayName
                            c.Width = 100
                        Case "Status"
                            ' The status code is looked up in the court-type group first, then in
                            ' the plain group. If neither has it, the raw code is shown.
                            If Not CourtGlobal.Globals.Lookups.GetByCode(cp.Status, "ProgramStatus" & _case.CourtTypeCode) Is Nothing Then
                                row(c.Name) = CourtGlobal.Globals.Lookups.GetByCode(cp.Status, "ProgramStatus" & _case.CourtTypeCode).Description
                            ElseIf Not CourtGlobal.Globals.Lookups.GetByCode(cp.Status, "ProgramStatus") Is Nothing Then
                                row(c.Name) = CourtGlobal.Globals.Lookups.GetByCode(cp.Status, "ProgramStatus").Description
                            Else
                                row(c.Name) = cp.Status
                            End If
                            c.Width = 125
                        Case Else
                            row(c.Name) = cp.FieldByName(c.Name)
                    End Select
                Next
            End If
        End If
    End Sub

    Private Sub RefreshFgCasePrograms()
        CaseProgram = Nothing
        ClearRowsForFgCasePrograms()
        LoadFgCasePrograms()
    End Sub

#End Region

#Region " Panels Grid Buttons "

    Private Sub fgCasePrograms_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCasePrograms.KeyDown
        ' Row above 0 skips the header row and Col above 0 skips the row-header column.
        If fgCasePrograms.Row > 0 AndAlso fgCasePrograms.Col > 0 Then
            Select Case e.KeyData
                Case Keys.Delete
                    Dim row As C1.Win.C1FlexGrid.Row = fgCasePrograms.Rows(fgCasePrograms.Row)
                    Dim cp As Business.cCaseProgram = row.UserData
                    Dim column As C1.Win.C1FlexGrid.Column = fgCasePrograms.Cols(fgCasePrograms.Col)

                    ' Delete clears only RequiredBy and Status; any other column exits without
                    ' saving.
                    Select Case column.Name.ToUpper
                        Case "REQUIREDBY"
                            row(column.Name) = ""
                            cp.RequiredBy = Date.MinValue
                        Case "STATUS"
                            row(column.Name) = ""
                            cp.Status = ""
                        Case Else
                            Exit Sub
                    End Select

                    cp.Save()

            End Select
        End If
    End Sub

    Private Sub fgCasePrograms_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCasePrograms.BeforeEdit
        If _case.IsReadOnly Then e.Cancel = True
    End Sub

    Private Sub fgCasePrograms_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCasePrograms.AfterSelChange
        If Not _fgCaseProgramsLoading Then
            Dim intCCED As Integer = fgCasePrograms.RowSel

            ' Fires only when the top row of the selection changes, so moving between columns in
            ' one row does not rebuild the QA grid.
            If intCCED > 0 AndAlso intCCED < fgCasePrograms.Rows.Count AndAlso e.NewRange.r1 <> e.OldRange.r1 Then
                Dim newRow As C1.Win.C1FlexGrid.Row = fgCasePrograms.Rows(intCCED)

                If Not newRow Is Nothing Then
                    ' Setting CaseProgram rebuilds the QA grid before ReloadAll runs for the new
                    ' selection.
                    CaseProgram = TryCast(newRow.UserData, Business.cCaseProgram)

                    FenrizaClassAssigner1.ReloadAll()
                End If
            End If
        End If
    End Sub

    Private Sub btnAddCaseProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCaseProgram.Click
        If _case.IsReadOnly Then Exit Sub

        ' The new program is saved before the reload, so it has an ID and appears in the
        ' collection. The reload then selects the first row, which need not be the new one.
        CaseObject.CasePrograms.CreateNew.Save()

        Call RefreshFgCasePrograms()
    End Sub

    ''' <summary>
    ''' Deletes the selected program, not an exhibit, after a Yes answer, and then reloads the grid.
    ''' </summary>
    Private Sub btnDeleteExhibit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteExhibit.Click
        If _case.IsReadOnly Then Exit Sub
        If CaseProgram Is Nothing Then Exit Sub

        If MessageBox.Show("Are you sure you want to delete this Program?", "Delete Program", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            CaseProgram.Delete(True)

            Call RefreshFgCasePrograms()
        End If
    End Sub

#End Region

End Class
