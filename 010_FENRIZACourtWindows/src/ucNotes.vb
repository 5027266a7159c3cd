' Shows a case's notes in a grid beside an editor for the selected note, inside a split panel.
' Both constructors go through LoadCaseNotes, which builds the controls and then assigns
' CaseNotesObject; that assignment runs LoadData to fill one row per viewable note. Selecting a
' row loads the note into the child ucNote editor and sets CurrentNote, whose setter enables
' toolbar buttons from the note's permissions. Edits made in the editor flow back to the grid row
' through NoteChanged, and cell edits flow into the note. Splitter position and orientation are
' read from and saved to user settings, with separate keys for popup mode.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports CourtConstants

''' <summary>
''' Displays and manages a list of case notes.
''' <remarks>
''' When the object is first loaded any notes that are
''' contained in the case notes object as hidden are
''' not displayed.
''' </remarks>
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucNotes

    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
    ''' <summary>
    ''' Shared, so one value serves every instance, and each constructor overwrites it for all of
    ''' them.
    ''' </summary>
    Private Shared Globals As cGlobal = Nothing

    ''' <summary>
    ''' Raised by AddCaseDocketImages with the current note and a sequence of 1; the subscriber does
    ''' the attaching.
    ''' </summary>
    Public Event PasteImages(ByVal pCaseNote As cCaseNote, ByVal pDocumentSequence As Integer)

    ''' <summary>
    ''' Stays Nothing when built with the first constructor; ChangeTabColor ignores a Nothing tab.
    ''' </summary>
    Private _notesTab As Infragistics.Win.UltraWinTabControl.UltraTab = Nothing

    ''' <summary>
    ''' Falls back to CourtGlobal.Globals when no globals are passed.
    ''' </summary>
    Public Sub New(ByVal pcCaseNotes As cCaseNotes, ByVal popupMode As Boolean, Optional ByVal icpGlobals As cGlobal = Nothing)
        MyBase.New(pcCaseNotes.ToIPTGBaseCollection)

        If icpGlobals IsNot Nothing Then
            Globals = icpGlobals
        Else
            Globals = CourtGlobal.Globals
        End If

        LoadCaseNotes(pcCaseNotes, popupMode)

    End Sub

    Public Sub New(ByVal pcCaseNotes As cCaseNotes, ByRef notesTab As Infragistics.Win.UltraWinTabControl.UltraTab)
        MyBase.New(pcCaseNotes.ToIPTGBaseCollection)

        Globals = CourtGlobal.Globals
        _notesTab = notesTab
        ' The tab is coloured before loading, from the collection's count: red when it holds at
        ' least one note, black when it is empty.
        ChangeTabColor(notesTab, pcCaseNotes.Count > 0)

        LoadCaseNotes(pcCaseNotes, False)

    End Sub

    ''' <summary>
    ''' _popupMode must be set before InitControls, because it chooses which settings keys give the
    ''' orientation and splitter position. _loading keeps selection events quiet while the controls
    ''' are built. CaseNotesObject is assigned last because its setter calls LoadData, which manages
    ''' _loading itself.
    ''' </summary>
    Private Sub LoadCaseNotes(ByVal pcCaseNotes As cCaseNotes, ByVal popupMode As Boolean)
        _loading = True
        _popupMode = popupMode
        InitializeComponent()
        HandleOverflowClicks(utmMain, AddressOf utmMain_ToolClick)
        InitControls()
        AdjustControlPositions()
        _loading = False
        Me.CaseNotesObject = pcCaseNotes
    End Sub

#Region "Properties"
    Private _selectedNote As cCaseNote = Nothing

    Private _ucNote As ucNote = Nothing
    Private _autoSizeRows As Boolean = True
    Private _workWrapRows As Boolean = True
    Private _popupMode As Boolean = False
    ''' <summary>
    ''' The setter also enables or disables the add-copy button, so that button always follows the
    ''' flag.
    ''' </summary>
    Public Property EnablePasteImages As Boolean
        Get
            Return _enablePasteImages
        End Get
        Set(value As Boolean)
            _enablePasteImages = value
            btnAddCopy.Enabled = value
        End Set
    End Property


    ''' <summary>
    ''' Setting this resizes nothing at once; it takes effect on the next UpdateRow or ResizeRows.
    ''' </summary>
    Public Property AutoSizeRows() As Boolean
        Get
            AutoSizeRows = _autoSizeRows
        End Get
        Set(ByVal Value As Boolean)
            _autoSizeRows = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike AutoSizeRows, the setter applies word wrap to the grid's Normal style at once.
    ''' </summary>
    Public Property WordWrapRows() As Boolean
        Get
            WordWrapRows = _workWrapRows
        End Get
        Set(ByVal Value As Boolean)
            _workWrapRows = Value
            fg.Styles("Normal").WordWrap = WordWrapRows
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the flag; the layout is not reapplied until AdjustControlPositions or
    ''' SaveControls runs.
    ''' </summary>
    Public Property PopUpMode() As Boolean
        Get
            PopUpMode = _popupMode
        End Get
        Set(ByVal Value As Boolean)
            _popupMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a collection reloads the grid and reapplies the splitter layout.
    ''' </summary>
    Public Property CaseNotesObject() As cCaseNotes
        Get
            CaseNotesObject = _caseNotes
        End Get
        Set(ByVal Value As cCaseNotes)
            _caseNotes = Value
            Me.LoadData()
            AdjustControlPositions()
        End Set
    End Property

    ''' <summary>
    ''' The setter first saves the splitter distance under the key for the old orientation, then
    ''' switches and restores the saved distance for the new one. During InitControls the save is
    ''' skipped.
    ''' </summary>
    Public Shadows Property Orientation() As System.Windows.Forms.Orientation
        Get
            Orientation = SplitContainer1.Orientation
        End Get
        Set(ByVal Value As System.Windows.Forms.Orientation)
            SaveControls(False)
            SplitContainer1.Orientation = Value
            AdjustControlPositions()
        End Set
    End Property

    ''' <summary>
    ''' Picks one of four settings keys by popup mode and orientation. A stored 0 means nothing
    ''' saved yet and gives a default: 90 when horizontal, 311 when vertical. For example, popup and
    ''' vertical with NotesFVSplitterPos 250 gives 250, and with 0 gives 311. The horizontal layout
    ''' turns row wrap and auto-size off; the vertical one turns them on. The toggle buttons are
    ''' checked to match.
    ''' </summary>
    Private Sub AdjustControlPositions()

        If SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal Then
            If _popupMode Then
                If My.Settings.NotesFHSplitterPos = 0 Then
                    SplitContainer1.SplitterDistance = 90
                Else
                    SplitContainer1.SplitterDistance = My.Settings.NotesFHSplitterPos
                End If
            Else
                If My.Settings.NotesHSplitterPos = 0 Then
                    SplitContainer1.SplitterDistance = 90
                Else
                    SplitContainer1.SplitterDistance = My.Settings.NotesHSplitterPos
                End If
            End If
            Me.WordWrapRows = False
            Me.AutoSizeRows = False
            btnLandscape.CheckState = System.Windows.Forms.CheckState.Checked
            btnPortrait.CheckState = System.Windows.Forms.CheckState.Unchecked

        Else
            If _popupMode Then
                If My.Settings.NotesFVSplitterPos = 0 Then
                    SplitContainer1.SplitterDistance = 311
                Else
                    SplitContainer1.SplitterDistance = My.Settings.NotesFVSplitterPos
                End If
            Else
                If My.Settings.NotesVSplitterPos = 0 Then
                    SplitContainer1.SplitterDistance = 311
                Else
                    SplitContainer1.SplitterDistance = My.Settings.NotesVSplitterPos
                End If
            End If
            Me.WordWrapRows = True
            Me.AutoSizeRows = True
            btnLandscape.CheckState = System.Windows.Forms.CheckState.Unchecked
            btnPortrait.CheckState = System.Windows.Forms.CheckState.Checked


        End If

        Me.ResizeRows()

    End Sub
#End Region

    ''' <summary>
    ''' Row 0 is the grid's fixed header, so Rows.Count &gt; 1 means at least one note. The first
    ''' note is selected and loaded directly, because _loading suppresses fg_AfterSelChange. With no
    ''' notes, the whole split panel is hidden.
    ''' </summary>
    Public Sub LoadData()
        Dim note As cCaseNote
        _loading = True
        Me.ClearData()

        For Each note In _caseNotes.GetViewableNotes
            AddRow(note)
        Next 'note

        If fg.Rows.Count > 1 Then
            fg.Select(1, 1)
            LoadNote(fg.Rows(fg.Row).UserData)
            SplitContainer1.Visible = True
        Else
            SplitContainer1.Visible = False
        End If
        _loading = False

    End Sub

    ''' <summary>
    ''' Creates the editor only once, while the panel is still empty. It subscribes NoteChanged so
    ''' that edits reach the grid.
    ''' </summary>
    Private Sub SetupNoteControl()

        If pnlNote.Controls.Count = 0 Then

            _ucNote = New ucNote(Globals)

            _ucNote.Name = "ucNote1"
            pnlNote.Controls.Add(_ucNote)
            _ucNote.Dock = System.Windows.Forms.DockStyle.Fill
            AddHandler _ucNote.NoteChanged, AddressOf _ucNote_NoteChanged
            _ucNote.ClearData()
        End If

    End Sub

    Private _initControls As Boolean = False
    ''' <summary>
    ''' _initControls stops SaveControls while the Orientation setter runs here. Restoring the
    ''' orientation from settings therefore does not write the current splitter distance back over
    ''' them. The share button starts hidden until a note is made current.
    ''' </summary>
    Private Sub InitControls()
        _initControls = True

        Me.SetupNoteControl()

        fg.Styles("Normal").WordWrap = WordWrapRows


        If PopUpMode Then
            If My.Settings.NotesFHSplit Then
                Me.Orientation = System.Windows.Forms.Orientation.Horizontal
            Else
                Me.Orientation = System.Windows.Forms.Orientation.Vertical
            End If
        Else
            If My.Settings.NotesHSplit Then
                Me.Orientation = System.Windows.Forms.Orientation.Horizontal
            Else
                Me.Orientation = System.Windows.Forms.Orientation.Vertical
            End If
        End If

        btnShareNote.Visible = False
        _initControls = False

    End Sub

    Private Sub ClearData()
        ' Keeps only the header row.
        fg.Rows.Count = 1
        If _ucNote IsNot Nothing Then
            _ucNote.ClearData()
        End If
    End Sub

    Private Sub AddRow(ByVal note As cCaseNote)
        Dim newRow As C1.Win.C1FlexGrid.Row
        newRow = fg.Rows.Add
        UpdateRow(note, newRow)
    End Sub

    ''' <summary>
    ''' Column 1 takes the date and column 2 the text. UserData keeps the note so that the
    ''' selection, edit and delete code can get it back from the row. A Nothing note leaves the row
    ''' untouched.
    ''' </summary>
    Private Sub UpdateRow(ByVal note As cCaseNote, ByVal row As C1.Win.C1FlexGrid.Row)
        If note IsNot Nothing Then
            row.Item(1) = note.NoteDate
            row.Item(2) = note.NoteText

            row.UserData = note

            If AutoSizeRows Then
                fg.AutoSizeRow(row.Index)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts at 1 to skip the header. A height of -1 returns a row to the grid's default height
    ''' when auto-size is off.
    ''' </summary>
    Private Sub ResizeRows()

        Dim i As Integer
        For i = 1 To fg.Rows.Count - 1
            If AutoSizeRows Then
                fg.AutoSizeRow(i)
            Else
                fg.Rows(i).Height = -1
            End If
        Next 'i

    End Sub

    Private _currentNote As cCaseNote = Nothing

    ''' <summary>
    ''' For a non-null note, the setter enables buttons from its permissions. View-attachments needs
    ''' view rights plus at least one document in either collection. Add needs a writable parent
    ''' case, reached directly or through the docket chain. Nothing leaves the buttons as they were,
    ''' but the share button is still re-evaluated and so hidden.
    ''' </summary>
    Private Property CurrentNote() As cCaseNote
        Get
            Return _currentNote
        End Get
        Set(ByVal value As cCaseNote)
            _currentNote = value
            If _currentNote IsNot Nothing Then
                mnuAddAttachment.Enabled = _currentNote.LoggedInUserCanUpdate
                btnViewAttachments.Enabled = (_currentNote.LoggedInUserCanView AndAlso (_currentNote.Documents.Count > 0 OrElse _currentNote.CaseNoteDocuments IsNot Nothing AndAlso _currentNote.CaseNoteDocuments.Count > 0))
                btnDelete.Enabled = _currentNote.LoggedInUserCanDelete
                btnAdd.Enabled = (CaseNotesObject.ParentCase IsNot Nothing AndAlso Not CaseNotesObject.ParentCase.IsReadOnly()) OrElse (CaseNotesObject.ParentCaseDocket IsNot Nothing AndAlso
                                                                                                                                         CaseNotesObject.ParentCaseDocket.ParentCaseDockets IsNot Nothing AndAlso
                                                                                                                                         CaseNotesObject.ParentCaseDocket.ParentCaseDockets.ParentCase IsNot Nothing AndAlso
                                                                                                                                         Not CaseNotesObject.ParentCaseDocket.ParentCaseDockets.ParentCase.IsReadOnly())
                fg.AllowEditing = _currentNote.LoggedInUserCanUpdate
            End If
            SetBtnShareNoteVisibility()

        End Set
    End Property

    Private Sub SetBtnShareNoteVisibility()

        ' Shown only for private or linked notes that the logged-in user can update.
        btnShareNote.Visible = _currentNote IsNot Nothing AndAlso
            (_currentNote.ePrivateNote = NoteType.PrivateNote Or
             _currentNote.ePrivateNote = NoteType.LinkedNote) AndAlso _currentNote.LoggedInUserCanUpdate

    End Sub

    ''' <summary>
    ''' The editor loads first, then CurrentNote updates the buttons. _ucNote must already exist,
    ''' which InitControls ensures.
    ''' </summary>
    Private Sub LoadNote(ByVal note As cCaseNote)
        _ucNote.LoadNote(note)
        Me.CurrentNote = note
    End Sub

    Private Sub AddNote()
        ' Same writable-case test that enables btnAdd in the CurrentNote setter.
        If (CaseNotesObject.ParentCase IsNot Nothing AndAlso Not CaseNotesObject.ParentCase.IsReadOnly()) OrElse _
            (CaseNotesObject.ParentCaseDocket IsNot Nothing AndAlso
            CaseNotesObject.ParentCaseDocket.ParentCaseDockets IsNot Nothing AndAlso
            CaseNotesObject.ParentCaseDocket.ParentCaseDockets.ParentCase IsNot Nothing AndAlso
            Not CaseNotesObject.ParentCaseDocket.ParentCaseDockets.ParentCase.IsReadOnly()) Then
            Dim newNote As cCaseNote
            newNote = _caseNotes.CreateNew
            newNote.NoteText = "<New Note>"
            newNote.NoteDate = Now
            ' The new note is saved at once with placeholder text and the current time, so that
            ' LoadData finds it.
            newNote.Save()

            LoadData()
            fg.Select(fg.Rows.Count - 1, 1)
            ' The header row keeps Rows.Count at least 1, so this sets the tab red after every
            ' add.
            ChangeTabColor(_notesTab, fg.Rows.Count > 0)
            _ucNote.Focus()
        End If

    End Sub

    Private Sub DeleteNote()
        Dim noteRow As Integer
        Dim note As cCaseNote = Nothing
        ' Row 0 is the header and carries no note.
        If fg.Row > 0 Then
            note = fg.Rows(fg.Row).UserData
        End If

        If note Is Nothing Then
            MessageBox.Show("There is nothing selected to delete.", "Nothing Selected", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If MessageBox.Show("Are you sure you want to delete this note:" & vbNewLine & vbNewLine & note.NoteText, "Confirm Delete", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            noteRow = fg.Row
            note.Delete(True)
            _ucNote.ClearData()
            LoadData()
            ' Keeps the cursor at the same row index, clamped to the last row. With notes in rows
            ' 1 to 3, deleting row 3 leaves Rows.Count 3, and 2 < 3 selects row 2. Deleting row 2
            ' keeps row 2, now the next note. Deleting the only note gives row 0, a black tab and
            ' no current note.
            If fg.Rows.Count - 1 < noteRow Then
                fg.Row = fg.Rows.Count - 1
            Else
                fg.Row = noteRow
            End If
            ChangeTabColor(_notesTab, fg.Row > 0)
            If fg.Row > 0 Then
                LoadNote(fg.Rows(fg.Row).UserData)
            Else
                CurrentNote = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the splitter distance under the key for popup mode and orientation. The orientation
    ''' flag is written only when saveOrientation is True, which only Save passes.
    ''' </summary>
    Private Sub SaveControls(ByVal saveOrientation As Boolean)

        If _initControls Then
            Exit Sub
        End If

        If PopUpMode Then
            If Me.Orientation = System.Windows.Forms.Orientation.Horizontal Then
                My.Settings.NotesFHSplitterPos = SplitContainer1.SplitterDistance
            Else
                My.Settings.NotesFVSplitterPos = SplitContainer1.SplitterDistance
            End If

            If saveOrientation Then
                My.Settings.NotesFHSplit = Me.Orientation = System.Windows.Forms.Orientation.Horizontal
            End If
        Else
            If Me.Orientation = System.Windows.Forms.Orientation.Horizontal Then
                My.Settings.NotesHSplitterPos = SplitContainer1.SplitterDistance
            Else
                My.Settings.NotesVSplitterPos = SplitContainer1.SplitterDistance
            End If
            If saveOrientation Then
                My.Settings.NotesHSplit = Me.Orientation = System.Windows.Forms.Orientation.Horizontal
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ignored while loading, and for the header row.
    ''' </summary>
    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange

        If Not _loading Then
            If fg.Row > 0 Then
                LoadNote(fg.Rows(fg.Row).UserData)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Insert adds a note and Delete removes the selected one.
    ''' </summary>
    Private Sub fg_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyUp

        Select Case e.KeyCode
            Case Keys.Insert
                AddNote()
            Case Keys.Delete
                ' With no selected note, DeleteNote shows its own nothing-selected message.
                Dim selectedNote As cCaseNote = If(fg.Row > 0, TryCast(fg.Rows(fg.Row).UserData, cCaseNote), Nothing)
                ' Permission is checked only when a note is selected.
                If selectedNote Is Nothing OrElse selectedNote.LoggedInUserCanDelete Then
                    DeleteNote()
                Else
                    MessageBox.Show("You do not have permissions to delete this type of note.", "Insufficient Permissions", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Handles both the toolbar and the attachment drop-down, dispatching by item name. The
    ''' drop-down is closed unless the click was on the drop-down item itself. Add and delete are
    ''' ignored while the control is read-only.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, mnuAddAttachment.DropDownItemClicked

        If e.ClickedItem.Name <> mnuAddAttachment.Name Then
            mnuAddAttachment.HideDropDown()
        End If

        Select Case e.ClickedItem.Name
            Case btnAdd.Name
                If Not Me.ReadOnly Then
                    AddNote()
                End If
            Case btnDelete.Name
                If Not Me.ReadOnly Then
                    DeleteNote()
                End If
            Case btnPortrait.Name
                Orientation = System.Windows.Forms.Orientation.Vertical
            Case btnLandscape.Name
                Orientation = System.Windows.Forms.Orientation.Horizontal
            Case btnAddCopy.Name

                AddCaseDocketImages()
            Case btnAddFile.Name
                AddFileSystemFile()

            Case btnViewAttachments.Name
                ViewAttachments()
            Case btnShareNote.Name
                ShareNote()

        End Select
    End Sub

    ''' <summary>
    ''' Writes the changed note into the selected row, on the premise that the editor shows that
    ''' row's note.
    ''' </summary>
    Private Sub _ucNote_NoteChanged(ByVal note As cCaseNote)

        If fg.Row >= 1 Then
            UpdateRow(note, fg.Rows(fg.Row))
            SetBtnShareNoteVisibility()
        End If

    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Only the vertical layout auto-sizes wrapped rows, so only there do row heights depend on
        ' the panel width.
        If Orientation = System.Windows.Forms.Orientation.Vertical Then
            Me.ResizeRows()
        End If
    End Sub

    ''' <summary>
    ''' Saves the editor's note, then the layout including orientation; the result is always 1.
    ''' </summary>
    Public Overrides Function Save() As Integer
        _ucNote.Save()
        SaveControls(True)
        Return 1
    End Function


    ''' <summary>
    ''' Red when the caller reports notes present, black otherwise; a Nothing tab is skipped.
    ''' </summary>
    Public Shared Sub ChangeTabColor(ByRef notesTab As Infragistics.Win.UltraWinTabControl.UltraTab, ByVal isRed As Boolean)
        If notesTab IsNot Nothing Then
            If isRed Then
                notesTab.Appearance.ForeColor = Color.Red
            Else
                notesTab.Appearance.ForeColor = Color.Black
            End If
        End If
    End Sub

    'this is for file system add
    Private Sub AddFileSystemFile()
        ' Attaching needs a current note.
        If CurrentNote Is Nothing Then
            MessageBox.Show("Please select a note!", "No Note Selected",
                            System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If ImportFile() Then

            ' Re-evaluated from the document counts so that the view button turns on after the
            ' first import.
            btnViewAttachments.Enabled = (_currentNote.Documents.Count > 0 OrElse _currentNote.CaseNoteDocuments IsNot Nothing AndAlso _currentNote.CaseNoteDocuments.Count > 0)

        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled.
    ''' </summary>
    Private Function GetFileNamesForImport() As String()

        Dim fileNames As String() = Nothing

        Using ofd As System.Windows.Forms.OpenFileDialog = New OpenFileDialog
            With ofd
                .InitialDirectory = "C:"
                .Title = "Please navigate to the source file."
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    fileNames = ofd.FileNames
                End If
            End With
        End Using

        Return fileNames

    End Function

    ''' <summary>
    ''' Creates one note document per chosen file and saves it before AddDocumentsForImportFile
    ''' runs. DocumentName is the text after the last backslash, so "dir\order.pdf" becomes
    ''' "order.pdf". Returns False on cancel or after any exception, which is shown through
    ''' CourtGlobal.ShowError.
    ''' </summary>
    Private Function ImportFile() As Boolean
        Try
            Dim doAttach As Boolean = True
            Dim fileNames As String() = GetFileNamesForImport()
            If fileNames IsNot Nothing AndAlso fileNames.Count > 0 Then
                For Each fileName As String In fileNames
                    Dim ext As String = fileName.Substring(fileName.LastIndexOf(".") + 1).ToLower
                    Dim noteDocument = DirectCast(CurrentNote.CaseNoteDocuments.CreateNew, cCaseNoteDocument)
                    With noteDocument
                        .IsUserUploaded = True
                        .DocumentPath = Nothing
                        .DocumentName = fileName.Substring(fileName.LastIndexOf("\") + 1)
                        .Save()
                        .AddDocumentsForImportFile(fileName)
                    End With
                Next
            Else
                doAttach = False
            End If

            Return doAttach
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
            Return False
        End Try
    End Function

    Private Sub ViewAttachments()

        ' Keys take the form "table|id". The note itself goes in once when it has Documents, and
        ' each CaseNoteDocument is added under its own key.
        Dim genericFiles As New Collections.Specialized.ListDictionary()

        If CurrentNote Is Nothing Then
            MessageBox.Show("Please select a note!", "No Note Selected",
                            System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If CurrentNote.Documents IsNot Nothing AndAlso CurrentNote.Documents.Count > 0 Then
            genericFiles.Add(CurrentNote.GetTableName & "|" & CurrentNote.CaseNoteID.ToString, CurrentNote)
        End If

        If CurrentNote.CaseNoteDocuments IsNot Nothing AndAlso CurrentNote.CaseNoteDocuments.Count > 0 Then
            For Each imageFile As cCaseNoteDocument In CurrentNote.CaseNoteDocuments

                genericFiles.Add(imageFile.GetTableName() & "|" & imageFile.CaseNoteDocumentID.ToString(), imageFile)
            Next
        End If

        ' The image form opens only when there is at least one entry.
        If genericFiles IsNot Nothing AndAlso genericFiles.Count > 0 Then
            Using form as New frmImageControl(genericFiles, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
                ' The viewer is read-only whenever this control is.
                form.ReadOnly = Me.ReadOnly

                ' hide these controls since not applicable
                form.btnSearch.Visible = False
                form.txtCaseNumber.Visible = False
                form.lblUCN.Visible = False

                form.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub ShareNote()

        ' The share button is visible only while a note is current and shareable, so CurrentNote
        ' is set when this runs from the toolbar.
        Using noteParties As New frmSelectCaseNoteParties(CurrentNote)
            noteParties.ShowDialog()
        End Using
    End Sub

    'this is for IDA and other images add
    Private Sub AddCaseDocketImages()

        ' Without the main form, the method exits with no message.
        If CourtGlobal.HandleToMainForm Is Nothing Then
            Exit Sub
            End If
        If CurrentNote Is Nothing Then
            MessageBox.Show("Please select a note!", "No Note Selected",
                            System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' The handler of PasteImages attaches the images. Afterwards Documents and
        ' CaseNoteDocuments are counted to set the view button.
        RaiseEvent PasteImages(CurrentNote, 1)

        btnViewAttachments.Enabled = (CurrentNote.Documents.Count > 0 OrElse CurrentNote.CaseNoteDocuments IsNot Nothing AndAlso CurrentNote.CaseNoteDocuments.Count > 0)

    End Sub

    Private Sub DeletePage()
        If CurrentNote Is Nothing Then
            MessageBox.Show("Please select a note!", "No Note Selected",
                            System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
    End Sub

	Private Sub ucNotes_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
		' With Nothing, the setter leaves the buttons alone and only hides the share button.
		CurrentNote = Nothing
	End Sub

	''' <summary>
	''' The cell value is copied back into the current note by column, 1 for the date and 2 for the
	''' text, through the conversion helpers. The note is not saved here.
	''' </summary>
	Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
		If CurrentNote IsNot Nothing Then
			If fg.Row > 0 Then
				Select Case fg.Col
					Case 1
						CurrentNote.NoteDate = CDateFromObj(fg.Rows(e.Row).Item(e.Col))
					Case 2
						CurrentNote.NoteText = StringFromObject(fg.Rows(e.Row).Item(e.Col))
				End Select
			End If
		End If
	End Sub

	''' <summary>
	''' Editing is cancelled by default. Only data rows holding a note that the logged-in user can
	''' update are editable; fixed rows and rows without a note stay read-only.
	''' </summary>
	Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
		Dim isReadOnly As Boolean = True

		If e.Row >= fg.Rows.Fixed AndAlso e.Row < fg.Rows.Count Then
			Dim row As C1.Win.C1FlexGrid.Row = fg.Rows.Item(e.Row)
			If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
				Dim note As cCaseNote = TryCast(row.UserData, cCaseNote)
				If note IsNot Nothing AndAlso note.LoggedInUserCanUpdate Then
					isReadOnly = False
				End If
			End If
		End If

		e.Cancel = isReadOnly
	End Sub

	''' <summary>
	''' Backing field for CaseNotesObject; LoadData reads it.
	''' </summary>
	Private _caseNotes As FENRIZA.Court.Business.cCaseNotes
	Private _partyDisposition As ucPartyDisposition = Nothing
	''' <summary>
	''' True while the grid is being filled or the control is being built, so that fg_AfterSelChange
	''' does not load notes.
	''' </summary>
	Private _loading As Boolean = False
	Private _enablePasteImages As Boolean = False

End Class
