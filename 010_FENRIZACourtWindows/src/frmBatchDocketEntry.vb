' Keys docket entries from scanned documents one at a time: the scanned pages show in an image
' viewer while a one-row grid takes the docket date, case number and docket text. Documents come
' from a checked-out scan batch or, with no batch, from the queues of court types the user may
' create in. GetNextDocument validates and saves the current docket, claims the next one for the
' logged-in user, and resets the grid. A case number typed into the grid is resolved on a worker
' thread, which sets CaseObject and saves the docket with its case; GetNextDocument joins that
' thread before it reads the result. Closing the form or switching batches releases each docket in
' the batch that has no case, then saves and disposes the batch.
Imports Court.InCourt
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.GUIUtils
Imports Drarivan.ImagXpressSdk
Imports FENRIZA.Court.CivilTraffic
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.GalsaLix

Public Class frmBatchDocketEntry

    ''' <summary>
    ''' These are column positions in fgNewDocket. Both enums hold the same values (Counter 0
    ''' through DocketText 3), so the code uses them interchangeably. Row 0 is the header and row 1
    ''' is the only data row that is read or written.
    ''' </summary>
    Public Enum eColumnNameIndex
        Counter
        DocketDate
        CaseNumber
        DocketText
    End Enum

    Public Enum eColumnNameFGCol
        Counter
        DocketDate
        CaseNumber
        DocketText
    End Enum

    Private _okStyle As CellStyle
    Private _errorStyle As CellStyle
    ''' <summary>
    ''' Set when a case number lookup finds no case, and reset only by StartKeyingDocket for each
    ''' new docket. GetNextDocument combines it with a CaseID of 0 to decide whether to offer a case
    ''' search.
    ''' </summary>
    Private _hasErrors As Boolean

    Private WithEvents _viewer As New ImageViewer()
    Private WithEvents _caseDocket As cCaseDocket
    Private _case As cCase
    ''' <summary>
    ''' Holds the thread of the latest case number lookup. It is joined before a new lookup starts
    ''' and before GetNextDocument reads the case result.
    ''' </summary>
    Private _lookupThread As System.Threading.Thread

    Private WithEvents _dateBoxEditor As New FENRIZA.GalsaLix.CourtDateBox
    Private WithEvents _docketTextBox As FENRIZA.Court.CourtControls.DocketEntryTextBox
    Private WithEvents _caseNumberTextBox As System.Windows.Forms.TextBox

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        IXXP.Licensing.UnlockRuntime(1111, 2222, 3333, 4444)
        IXXP.Licensing.LicenseEditionChoice = LicenseEditionType.ImagXpressStandard

        ' Allows GetCaseFromCaseNumber, running on the lookup thread, to set grid cell styles,
        ' toolbar captions and the docket without the cross-thread check raising an exception.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Uses the database's current date and time, so docket dates later than the server's clock
        ' cannot be picked in the date editor.
        _dateBoxEditor.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

        ' Stays hidden until StartKeyingDocket shows the first docket.
        Me.scMain.Visible = False

        Me._viewer.Dock = DockStyle.Fill
        scMain.Panel2.Controls.Add(Me._viewer)

        SetupCaseNumberTextBox()
        SetupGridStyles()

    End Sub

    Public ReadOnly Property Viewer() As ImageViewer
        Get
            Return _viewer
        End Get
    End Property

    Private _scanBatch As cScanBatch
    Public Property ScanBatch() As cScanBatch
        Get
            Return _scanBatch
        End Get
        Set(ByVal value As cScanBatch)
            ' The previous batch is checked in first: its dockets still without a case get
            ' KeyedByUserID 0, and it is saved and disposed before the new value replaces it.
            CloseAndCheckInBatch()

            _scanBatch = value

            If Not _scanBatch Is Nothing Then
                Dim strCourtTypeDescription As String

                ' The lookup falls back to "NONE" if it throws. For example, batch 42 with an
                ' unknown court type gives the caption "Batch: 42 Court Type: NONE".
                Try
                    strCourtTypeDescription = CourtGlobal.Globals.CourtTypes(_scanBatch.CourtTypeID).CourtType
                Catch ex As Exception
                    strCourtTypeDescription = "NONE"
                End Try

                Dim buttonText As String = String.Format("Batch: {0} Court Type: {1}", _scanBatch.ID.ToString, strCourtTypeDescription)
                OpenBatch.SharedProps.Caption = buttonText
            Else
                OpenBatch.SharedProps.Caption = ""
            End If
        End Set
    End Property

    Public Property CaseDocket() As cCaseDocket
        Get
            Return _caseDocket
        End Get
        Set(ByVal value As cCaseDocket)
            ' StartKeyingDocket reads CaseDocket.Documents(0) for the viewer, so only a docket
            ' that is not Nothing can be assigned here.
            _caseDocket = value
            ' set up the screen; viewers and text
            StartKeyingDocket()
        End Set
    End Property

    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            _case = value
            ' Requires CaseDocket to be set; the case ID and the docket's number of its day are
            ' written and saved at once, also when the docket text was keyed first. Setting
            ' Nothing leaves the docket's CaseID and the caption unchanged.
            If Not _case Is Nothing Then
                CaseInfo = "Case Info: " & _case.CaseStyle & "  (" & _case.CaseOpenDate.ToShortDateString & ")"
                CaseDocket.CaseID = _case.CaseID
                CaseDocket.DocketSequenceNumber = _case.CaseDockets.NextSequenceNumber(CaseDocket.DocketDate.Date, CaseDocket.CaseDocketID)
                ' assign case to the document; if blank, still saved though
                CaseDocket.Save()
            End If
        End Set
    End Property

    Public ReadOnly Property HasErrors() As Boolean
        Get
            Return _hasErrors
        End Get
    End Property


#Region "Toolbar Methods"

    ''' <summary>
    ''' Each tool is found by its key string in utmMain. utmMain_ToolClick dispatches by comparing
    ''' the clicked tool's key with the keys of these tools.
    ''' </summary>
    Public ReadOnly Property NextDocument() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools.Item("nextdocument")
        End Get
    End Property

    Public ReadOnly Property RejectDocument() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools.Item("rejectdocument")
        End Get
    End Property

    Public ReadOnly Property SplitDocument() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools.Item("splitdocument")
        End Get
    End Property

    Public ReadOnly Property OpenBatch() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools.Item("openbatch")
        End Get
    End Property

    Public Property DocumentInfo() As String
        Get
            Return utmMain.Tools.Item("documentinfo").SharedProps.Caption
        End Get
        Set(ByVal value As String)
            utmMain.Tools.Item("documentinfo").SharedProps.Caption = value
        End Set
    End Property

    Public Property QueueInfo() As String
        Get
            Return utmMain.Tools.Item("queueinfo").SharedProps.Caption
        End Get
        Set(ByVal value As String)
            utmMain.Tools.Item("queueinfo").SharedProps.Caption = value
        End Set
    End Property

    Public ReadOnly Property CaseButton() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools.Item("caseinfo")
        End Get
    End Property

    Public Property CaseInfo() As String
        Get
            Return utmMain.Tools.Item("caseinfo").SharedProps.Caption
        End Get
        Set(value As String)
            utmMain.Tools.Item("caseinfo").SharedProps.Caption = value
        End Set
    End Property

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case NextDocument.Key
                GetNextDocument()
            Case RejectDocument.Key
                RejectCurrentDocument()
            Case SplitDocument.Key
                SplitCurrentDocument()
            Case OpenBatch.Key
                ShowIncompleteBatches()
            Case CaseButton.Key
                OpenCase()
        End Select
    End Sub

    ''' <summary>
    ''' Opens the case in the main form by its ID. It only needs CaseObject to be set; the docket
    ''' itself plays no part.
    ''' </summary>
    Private Sub OpenCase()
        If CaseObject IsNot Nothing Then
            CourtGlobal.HandleToMainForm.OpenSingleCase(_case.CaseID)
        Else
            MessageBox.Show("No Valid Case to Open", "No Valid Case to Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Keeps CaseDocket in step with grid row 1 after each cell edit. Only a finished DocketText
    ''' edit with non-blank text writes the docket to the database.
    ''' </summary>
    Private Sub fgNewDocket_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.AfterEdit


        ' A case number edit only starts the asynchronous lookup. A blank entry starts no lookup
        ' and leaves any case already assigned.
        If e.Col = eColumnNameFGCol.CaseNumber Then 'validate the case number
            Dim s As String = fgNewDocket.Rows(e.Row)(eColumnNameFGCol.CaseNumber).ToString
            If s.Trim.Length > 0 Then
                ValidateCaseNumber(s)
            End If

        Else

            If Not CaseDocket Is Nothing Then

                ' set case docket items appropriately
                CaseDocket.DocketDate = FENRIZALib.Conversion.CDateFromObj(fgNewDocket.Rows(1)(eColumnNameFGCol.DocketDate)).Date

                ' Grid text only fills a docket whose text is empty. Once text exists, only the
                ' DocketText branch below replaces it, using the editor's text.
                If CaseDocket.DocketText.Trim.Length = 0 Then
                    CaseDocket.DocketText = FENRIZALib.StringUtils.GetString(fgNewDocket.Rows(1)(eColumnNameFGCol.DocketText), "")
                End If

                If Not CaseObject Is Nothing Then
                    CaseDocket.CaseID = CaseObject.CaseID
                End If

                ' A docket without a code first gets the free-type code. Any code held by the
                ' docket text editor, for example one chosen through ShowDocketLookup, then
                ' overrides it.
                If e.Col = eColumnNameFGCol.DocketText AndAlso CaseDocket.DocketText.Trim <> "" Then
                    If CaseDocket.DocketCodeID = 0 AndAlso CaseDocket.DocketText <> "" Then
                        CaseDocket.DocketCodeID = CourtGlobal.Globals.DocketCodes.GetFreeTypeID
                    End If
                    If _docketTextBox.DocketCodeID <> 0 Then
                        CaseDocket.DocketCodeID = _docketTextBox.DocketCodeID
                    End If
                    ' Copying the editor's text to both the grid cell and the docket keeps the
                    ' saved text the same as what the editor showed.
                    fgNewDocket.Rows(fgNewDocket.Row)(eColumnNameFGCol.DocketText) = _docketTextBox.Text
                    CaseDocket.DocketText = _docketTextBox.Text

                    ' The sequence number is worked out again because the docket date may have
                    ' just changed, and the number counts within that date.
                    If Not CaseObject Is Nothing Then
                        CaseDocket.DocketSequenceNumber = CaseObject.CaseDockets.NextSequenceNumber(CaseDocket.DocketDate.Date, CaseDocket.CaseDocketID)
                    End If
                    CaseDocket.Save()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the editor control for the column about to be edited. ShowDocketLookup relies on
    ''' StartEditClearVariables running here, inside StartEditing, before it sets the chosen code.
    ''' </summary>
    Private Sub fgNewDocket_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.StartEdit

        Try
            Select Case e.Col
                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameFGCol.DocketText)
                    fgNewDocket.Editor = _docketTextBox
                    Me._docketTextBox.StartEditClearVariables()
                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameIndex.DocketDate)
                    Me.fgNewDocket.Editor = Me._dateBoxEditor

                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameIndex.CaseNumber)
                    Me.fgNewDocket.Editor = Me._caseNumberTextBox
                    Me._caseNumberTextBox.CharacterCasing = CharacterCasing.Upper
            End Select

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Routes viewer navigation keys and the lookup key. The editor controls forward their own
    ''' KeyDown here, so the shortcuts also work while a cell is being edited.
    ''' </summary>
    Private Sub fgNewDocket_KeyDown(sender As Object, e As KeyEventArgs) Handles fgNewDocket.KeyDown

        Select Case e.KeyCode
            Case CourtGlobal.CourtKeys.DoLookup
                ShowDocketLookup(fgNewDocket)

            Case Keys.PageDown
                Me.Viewer.NextPage()
                e.Handled = True

            Case Keys.PageUp
                Me.Viewer.PreviousPage()
                e.Handled = True

            Case Keys.Home
                Me.Viewer.FirstPage()
                e.Handled = True

            Case Keys.End
                Me.Viewer.LastPage()
                e.Handled = True

            Case Keys.F10
                Me.Viewer.ZoomIn()
                e.Handled = True

            Case Keys.F11
                Me.Viewer.ZoomOut()
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Offers docket codes limited to the court type of the current docket's batch, or all docket
    ''' codes when the batch has no court type. The current grid row must be a data row, since row 0
    ''' is the header.
    ''' </summary>
    Public Sub ShowDocketLookup(ByVal pGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        If Not pGrid.Disposing AndAlso pGrid.Row > 0 Then
            Dim courtType As cCourtType = Nothing

            ' A temporary batch is loaded only to read its CourtTypeID; it is disposed at once.
            Using batch As New cScanBatch(Nothing, Nothing)
                batch.Load(CaseDocket.ScanBatchID)
                If batch.CourtTypeID > 0 Then courtType = CourtGlobal.Globals.CourtTypes(batch.CourtTypeID)
            End Using

            Dim lookup As FENRIZA.DradaNo.frmLookup = CourtGlobal.InitLookupForm("tblCaseDocket", "DocketCodeID")
            If Not lookup Is Nothing Then
                If courtType IsNot Nothing Then
                    lookup.DataSource = courtType.DocketCodes
                Else
                    lookup.DataSource = CourtGlobal.Globals.DocketCodes
                End If

                If lookup.ShowDialog = DialogResult.OK Then
                    ' Editing starts before the code is set, because starting an edit clears the
                    ' docket text editor's variables and would discard a code set earlier.
                    pGrid.Select(pGrid.Row, eColumnNameFGCol.DocketText)
                    pGrid.StartEditing()

                    ' The lookup's selected value is used as a key into the global docket code
                    ' collection, not into the court type's own list.
                    Dim docket As cDocketCode = CourtGlobal.Globals.DocketCodes(FENRIZALib.Conversion.CIntFromObj(lookup.SelectedValue))
                    _docketTextBox.SetDocketCode(docket.DocketCode)
                End If
            Else
                MessageBox.Show("Cannot Launch Docket Code Lookup." & ControlChars.CrLf & "Field Defaults Have not been set up for tblCaseDocket.DocketCode!", "tblFieldDefaults Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub DateBoxEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If TypeOf sender Is FENRIZA.DradaNo.FENRIZADateBox Then
                If e.KeyData = CourtGlobal.CourtKeys.SetCurrentDate Then
                    CaseDocket.DocketDate = FENRIZALib.Conversion.CDateFromObj(CourtDataLayer.CurrentDate.ToShortDateString)
                End If
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Finishes the current docket, then loads the next one from the batch or queue. It returns
    ''' early, without saving, if the user must fix the case number or the docket text.
    ''' </summary>
    Private Sub GetNextDocument()
        Dim sbi As cScanBatch.ScanBatchItem

        ' Waits for any case lookup still running, so CaseID and HasErrors are final before they
        ' are checked.
        If _lookupThread IsNot Nothing Then _lookupThread.Join()

        If Not CaseDocket Is Nothing Then
            ' do some quick data validations

            If CaseDocket.KeyedStatus.Trim.Length = 0 Then
                ' The search is offered only after a failed lookup with no case assigned. A docket
                ' whose case number was never keyed (CaseID 0 and no error) passes this check.
                If CaseDocket.CaseID = 0 AndAlso HasErrors = True Then
                    If (MessageBox.Show("Case Number is Invalid. Would you like to search?", "Search for Case Number?", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                        Using csf As New frmSearchCase(Nothing)
                            If (csf.ShowDialog = DialogResult.OK) Then
                                ' The chosen case is resolved here on the UI thread, not on a
                                ' worker, so CaseObject is set and the docket saved before the
                                ' next document is fetched.
                                GetCaseFromCaseNumber(csf.CaseFile.CaseNumber)
                                fgNewDocket.Rows(1)(eColumnNameIndex.CaseNumber) = csf.CaseFile.CaseNumber
                            End If
                        End Using
                    Else
                        fgNewDocket.Focus()
                        fgNewDocket.Select(1, eColumnNameIndex.CaseNumber)
                        Exit Sub
                    End If
                End If

                If CaseDocket.DocketText.Trim.Length = 0 Then
                    MessageBox.Show("Docket Text is Required", "Missing Required Field", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    fgNewDocket.Focus()
                    fgNewDocket.Select(1, eColumnNameIndex.DocketText)
                    Exit Sub

                End If

            End If

            ' Dockets that pass validation are marked "OK". A rejected docket keeps its reason
            ' code, which also made it skip the checks above.
            If CaseDocket.KeyedStatus.Trim.Length = 0 Then
                CaseDocket.KeyedStatus = "OK"
            End If
            CaseDocket.Save()
        End If

        ' A checked-out batch supplies its own next document. Without one, any batch of a court
        ' type the user may create in can supply it, so the batch caption is cleared.
        If Not ScanBatch Is Nothing Then
            sbi = cScanBatch.GetNextDocumentFromBatch(ScanBatch)
        Else
            sbi = cScanBatch.GetNextDocument(CourtGlobal.Globals.CourtTypes.GetCollectionByCreatePermissions(False))
            OpenBatch.SharedProps.Caption = ""

        End If

        ' With nothing left, the current docket stays on screen, already saved.
        If sbi Is Nothing OrElse sbi.CaseDocket Is Nothing Then
            MessageBox.Show("No More Documents", "All Documents Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Claims the document for the logged-in user before it is shown. FormClosing and
        ' CloseAndCheckInBatch clear this claim for dockets left without a case.
        sbi.CaseDocket.KeyedByUserID = CourtGlobal.Globals.LoggedInParty.PartyID
        sbi.CaseDocket.Save()

        ' Setting CaseDocket runs StartKeyingDocket, which reloads the viewer and resets HasErrors
        ' before the grid row is cleared below.
        CaseDocket = sbi.CaseDocket
        ' For example, an item with Count 12 shows "1 of 12".
        QueueInfo = "1 of " & sbi.Count.ToString
        DocumentInfo = "Document # " & CaseDocket.ID.ToString
        CaseInfo = "Case Not Set"
        fgNewDocket.Rows(1)(eColumnNameIndex.DocketDate) = sbi.FileDate
        fgNewDocket.Rows(1)(eColumnNameIndex.CaseNumber) = ""
        fgNewDocket.Rows(1)(eColumnNameIndex.DocketText) = ""
        _docketTextBox.Text = ""
        _dateBoxEditor.Value = sbi.FileDate
        _caseNumberTextBox.Text = ""
        ' Setting Nothing clears the held case only; the setter leaves the new docket's CaseID and
        ' the caption untouched.
        CaseObject = Nothing

    End Sub

    ''' <summary>
    ''' A rejected docket gets the reason code as its KeyedStatus, so GetNextDocument saves it
    ''' without checking the case or the text.
    ''' </summary>
    Private Sub RejectCurrentDocument()
        Using rdf As New frmRejectDocument
            If rdf.ShowDialog = DialogResult.OK Then
                CaseDocket.KeyedStatus = rdf.Reason.Code
                CaseDocket.Save()
                GetNextDocument()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Checking out through ScanBatch first checks in any batch already held, then moves straight
    ''' to the chosen batch's next document.
    ''' </summary>
    Private Sub ShowIncompleteBatches()
        Using ibf As New frmOpenBatch
            If ibf.ShowDialog = DialogResult.OK Then
                ScanBatch = cScanBatch.CheckoutBatch(ibf.ScanBatchID, CourtGlobal.Globals.LoggedInParty.ID)
                GetNextDocument()
            End If
        End Using
    End Sub

    Private Sub SplitCurrentDocument()

    End Sub

    ''' <summary>
    ''' Prepares the editors and viewer for the docket just assigned. The editors are created once
    ''' and reused for later dockets.
    ''' </summary>
    Private Sub StartKeyingDocket()
        If _docketTextBox Is Nothing Then
            _docketTextBox = New FENRIZA.Court.CourtControls.DocketEntryTextBox(Nothing)
            With _docketTextBox
                .AcceptsTab = True
                .Multiline = True
                .Height = 20
                .Width = 300
                .BorderStyle = BorderStyle.None
                .Height += 10
            End With
        Else
            _docketTextBox.StartEditClearVariables()
        End If

        Dim mainForm As frmMain = CourtGlobal.RetrieveParentFrmMain(Me)
        If Not mainForm Is Nothing Then
            mainForm.SpellChecker_SetActiveSpellChecking(_docketTextBox, CourtGlobal.Settings.CheckCaseDocketSpelling)
        End If

        If _caseNumberTextBox Is Nothing Then
            _caseNumberTextBox = New TextBox()
            With _caseNumberTextBox
                .CharacterCasing = CharacterCasing.Upper
                .Height = 20
                .BorderStyle = BorderStyle.None
                .Height += 10
            End With
        End If

        _hasErrors = False
        ' The viewer is cleared before the docket's first document collection is loaded, so no
        ' pages from the previous docket remain.
        Viewer.ClearViewer()
        CaseInfo = "Case Not Set"
        Me.scMain.Visible = True
        Me.fgNewDocket.Focus()
        Viewer.Documents = CaseDocket.Documents(0)
    End Sub

    ''' <summary>
    ''' Only one lookup runs at a time: joining the previous thread makes results apply in the order
    ''' the case numbers were typed.
    ''' </summary>
    Private Sub ValidateCaseNumber(ByVal caseNumber As String)
        If _lookupThread IsNot Nothing Then _lookupThread.Join()
        Dim fileThread As New System.Threading.Thread(AddressOf Me.GetCaseFromCaseNumber)
        _lookupThread = fileThread
        fileThread.Start(caseNumber)
    End Sub

    ''' <summary>
    ''' The parameter is an Object because the method is started as a parameterized thread.
    ''' GetNextDocument also calls it directly on the UI thread.
    ''' </summary>
    Private Sub GetCaseFromCaseNumber(ByVal caseNumber As Object)
        Dim cid As Integer = cCase.CaseIDByCaseNumber(caseNumber.ToString)
        ' A positive ID means the case number exists. Assigning CaseObject then saves the docket
        ' with its case ID and sequence number.
        If cid > 0 Then ' case successfully validated
            _case = New cCase(Nothing, Nothing)
            _case.Load(cid)
            CaseObject = _case
            ' SetCellStyle takes a row and then a column: DocketDate (1) is the row and CaseNumber
            ' (2) the column, so only the case number cell of the data row is restyled.
            fgNewDocket.SetCellStyle(eColumnNameFGCol.DocketDate, eColumnNameFGCol.CaseNumber, _okStyle)
        Else
            fgNewDocket.SetCellStyle(eColumnNameFGCol.DocketDate, eColumnNameFGCol.CaseNumber, _errorStyle)
            ' On failure, any case assigned earlier is kept; only the cell style and HasErrors
            ' change.
            _hasErrors = True

        End If
    End Sub

    Private Sub SetupCaseNumberTextBox()
        _caseNumberTextBox = New TextBox()
    End Sub

    ''' <summary>
    ''' Both styles are registered by name in the grid and shown by GetCaseFromCaseNumber: black
    ''' regular for a found case number, red bold for an unknown one.
    ''' </summary>
    Private Sub SetupGridStyles()
        _okStyle = fgNewDocket.Styles.Add("OkStyle")
        _okStyle.ForeColor = Color.Black
        _okStyle.Font = New Font(fgNewDocket.Font, FontStyle.Regular)

        _errorStyle = fgNewDocket.Styles.Add("ErrorStyle")
        _errorStyle.ForeColor = Color.Red
        _errorStyle.Font = New Font(fgNewDocket.Font, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' When the form sits in an MDI tab, the tab gets the document icon the first time the form is
    ''' activated, if no image is set yet.
    ''' </summary>
    Private Sub frmBatchScan_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Not Modal Then
            Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = DirectCast(MdiParent, frmMain).utMDI.TabFromForm(Me)
            If Not tab Is Nothing AndAlso tab.Settings.TabAppearance.Image Is Nothing Then
                tab.Settings.TabAppearance.Image = My.Resources.Document_32
            End If
        End If
    End Sub

    Private Sub _DateBoxEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dateBoxEditor.KeyDown
        fgNewDocket_KeyDown(sender, e)
    End Sub

    Private Sub _DocketTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _docketTextBox.KeyDown
        fgNewDocket_KeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' The grid's edit-mode key event is wrapped in a new KeyEventArgs so the same shortcut
    ''' handling applies inside cell editors.
    ''' </summary>
    Private Sub fgNewDocket_KeyDownEdit(sender As Object, e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgNewDocket.KeyDownEdit
        fgNewDocket_KeyDown(sender, New KeyEventArgs(e.KeyData))
    End Sub

    ''' <summary>
    ''' A docket left without a case is released by clearing its KeyedByUserID before the batch is
    ''' checked in.
    ''' </summary>
    Private Sub frmBatchScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not CaseDocket Is Nothing AndAlso CaseDocket.CaseID = 0 Then
            CaseDocket.KeyedByUserID = 0
            CaseDocket.Save()
        End If
        CloseAndCheckInBatch()
    End Sub

    ''' <summary>
    ''' Each docket in the batch with CaseID 0 has its claim cleared and is saved. The batch itself
    ''' is then saved and disposed.
    ''' </summary>
    Private Sub CloseAndCheckInBatch()
        If Not ScanBatch Is Nothing Then
            For Each cd As cCaseDocket In ScanBatch.CaseDockets
                If cd.CaseID = 0 Then
                    cd.KeyedByUserID = 0
                    cd.Save()
                End If
            Next
            ScanBatch.Save()
            ScanBatch.Dispose()
        End If
    End Sub

End Class
