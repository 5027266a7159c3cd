' Drives a scan-batch form: an embedded image viewer shows scanned pages, a flex grid lists the
' batch's documents, and a scanner control reports each new document, page and case docket back
' through delegates and events. Assigning ScanBatch closes the previous batch, sets the viewer's
' stamping options and redisplays the batch. CurrentDocument, CaseDocket and ViewStyle are setters
' with side effects that refresh buttons or layout. The active queue's type, reached through
' ScanBatch, decides which docket actions are enabled and keys the saved grid layout.
Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Private WithEvents _currentDocument As FENRIZA.Court.Business.cDocument
    Private WithEvents _scanBatch As FENRIZA.Court.Business.cScanBatch = Nothing
    Private WithEvents _caseDocket As FENRIZA.Court.Business.cCaseDocket
    Private WithEvents _viewer As FENRIZA.Court.CivilTraffic.ImageViewer = New FENRIZA.Court.CivilTraffic.ImageViewer(AddressOf CourtGlobal.GetOverridePrompt)
    Private WithEvents _dateBoxEditor As FENRIZA.GalsaLix.CourtDateBox = New FENRIZA.GalsaLix.CourtDateBox()
    Private WithEvents _docketTextBox As FENRIZA.Court.CourtControls.DocketEntryTextBox = New FENRIZA.Court.CourtControls.DocketEntryTextBox(Nothing, FENRIZA.Court.CourtControls.DocketEntryTextBox.DocketEntryText.Description)
    Private WithEvents _docketTextBox2 As FENRIZA.Court.CourtControls.DocketEntryTextBox = New FENRIZA.Court.CourtControls.DocketEntryTextBox(Nothing, FENRIZA.Court.CourtControls.DocketEntryTextBox.DocketEntryText.Code)
    Private WithEvents _caseNumberTextBox As System.Windows.Forms.TextBox = New System.Windows.Forms.TextBox()

#Region " Constructor "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not DesignMode Then
            IXXP.Licensing.UnlockRuntime(1908224971, 373671632, 1341321345, 16819)
            IXXP.Licensing.LicenseEditionChoice = Drarivan.ImagXpressSdk.LicenseEditionType.DocumentImagingProfessional
            CreateStyles()
            ' Leaves only the fixed header row, so data rows start at index 1.
            Grid.Rows.Count = 1 'Reset the grid size to 1

            ' The scanner hands new documents, pages and dockets to these form methods, which also
            ' back the scanner's events further down.
            If Scan1 IsNot Nothing Then
                Scan1.SetNewDocumentDelegate(AddressOf CreateCaseDocketRecord)
                Scan1.SetNewPageDelegate(AddressOf PageScanned)
                Scan1.SetNewCasedocketDelegate(AddressOf SetCaseDocket)
            End If

            Viewer.NavigatorVisible = True
            Viewer.RedactingVisible = False
            Viewer.Dock = DockStyle.Fill
            InitializeCaseAlertGrid()
            ' The viewer is created with the field, so it is added to the panel only when it is
            ' not already there.
            If pnlViewer.Controls.Contains(_viewer) = False Then
                pnlViewer.Controls.Add(_viewer)
            End If

            btnBatchInfo.Visible = False
            btnBatchInfo.Text = ""

            'Need to acomodate different databases in a different thread.
            Control.CheckForIllegalCrossThreadCalls = False

            '! Attention
            'must add max date for the databox is the current
            'day.

            _dateBoxEditor.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()

            SetupCaseNumberTextBox()

            SetupGridStyles()

            SetAssignButtons()
            _dateBoxEditor.IsInFrmScanBatch = True
            Viewer.FromScanBatch = True
        End If
    End Sub

    Public Sub New(ByVal batch As FENRIZA.Court.Business.cScanBatch)
        ' Runs the full default setup first. The batch is assigned last because its setter
        ' displays the batch in the grid and viewer that setup prepared.
        Me.New()

        InitializeCaseAlertGrid()

        CreateStyles()

        ScanBatch = batch

    End Sub

#End Region

    Private Property AllowEditDocketInfo() As Boolean
        Get
            Return _AllowEditDocketInfo
        End Get
        Set(ByVal value As Boolean)
            _AllowEditDocketInfo = value
        End Set
    End Property

    Private Property ViewStyle() As eViewStyle
        Get
            Return _ViewStyle
        End Get
        Set(ByVal value As eViewStyle)
            _ViewStyle = value
            ' Assigning a style immediately re-applies the layout.
            SetViewStyle()
        End Set
    End Property

    Private Property CurrentDocument() As FENRIZA.Court.Business.cDocument
        Get
            ' Lazily takes the document from the selected row's UserData. Row 0 is the header, so
            ' nothing is read while it is selected.
            If _currentDocument Is Nothing AndAlso Grid.Row > 0 Then
                _currentDocument = CType(Grid.Rows(Grid.Row).UserData, FENRIZA.Court.Business.cDocument)
            End If
            Return _currentDocument
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cDocument)
            _currentDocument = value
            ' Reading back through the getter means a Nothing value is replaced by the selected
            ' row's document when a data row is selected.
            If CurrentDocument IsNot Nothing AndAlso CurrentQueueType IsNot Nothing Then
                ' A first page can only be merged into an existing docket, and any later page can
                ' only start a new one. Both need edit or create docket rights on the active queue
                ' type.
                If CurrentDocument.PageSequence = 1 Then
                    btnMergeDocket.Enabled = CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
                    btnStartDocket.Enabled = False
                Else
                    btnMergeDocket.Enabled = False
                    btnStartDocket.Enabled = CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets")
                End If
                CurrentDocument.BatchMode = CurrentQueueType.Sequence
            Else
                btnMergeDocket.Enabled = False
                btnStartDocket.Enabled = False
            End If
        End Set
    End Property

    Private Property MyScanMode() As ScanMode
        Get
            Return _scanMode
        End Get
        Set(ByVal value As ScanMode)
            _scanMode = value
        End Set
    End Property

    Private Property PreviewScan() As Boolean
        Get
            Return _previewScan
        End Get
        Set(ByVal value As Boolean)
            _previewScan = value
        End Set
    End Property

    Private ReadOnly Property Grid() As C1.Win.C1FlexGrid.C1FlexGrid
        Get
            Return fg
        End Get
    End Property

    Private ReadOnly Property Viewer() As FENRIZA.Court.CivilTraffic.ImageViewer
        Get
            Return _viewer
        End Get
    End Property

    Public Property ScanBatch() As FENRIZA.Court.Business.cScanBatch
        Get
            Return _scanBatch
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cScanBatch)
            ' The outgoing batch is closed before the field is replaced.
            CloseScanBatch()
            _scanBatch = value
            If _scanBatch IsNot Nothing AndAlso _scanBatch.ScanBatchType IsNot Nothing Then
                ' Timestamping on scan needs both the batch type's flag and the batch's imprint
                ' setting. Manual stamping also allows a stamp-only queue type. For example, with
                ' EnableTimeStamp True, ImprintImage False and StampOnlyQueueTypeID 5, scan
                ' timestamping is off but stamping and stamp removal are allowed.
                Viewer.ScanBatchEnableTimeStamp = _scanBatch.ScanBatchType.EnableTimeStamp And _scanBatch.ImprintImage
                Viewer.AllowStampImage = _scanBatch.ScanBatchType.EnableTimeStamp AndAlso (_scanBatch.ImprintImage OrElse _scanBatch.StampOnlyQueueTypeID() > 0)
                Viewer.AllowRemoveStamp = Viewer.AllowStampImage
            Else
                Viewer.ScanBatchEnableTimeStamp = False
                Viewer.AllowRemoveStamp = False
                Viewer.AllowStampImage = False
            End If
            DisplayBatch()
        End Set
    End Property

    Private Property CaseDocket() As FENRIZA.Court.Business.cCaseDocket
        Get
            Return _caseDocket
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseDocket)
            _caseDocket = value
            ' Changing the docket refreshes the case button text and the assign buttons so they
            ' match the new docket.
            SetButtonCaseStyleText()
            SetAssignButtons()
        End Set
    End Property

    Private ReadOnly Property CheckedOutStatus() As System.Windows.Forms.ToolStripLabel
        Get
            Return lblCheckedOutStatus
        End Get
    End Property

    Private ReadOnly Property CurrentQueueType() As FENRIZA.Court.Business.cScanBatchQueueType
        Get
            ' Walks batch, active queue and parent type, and gives Nothing if any link is missing,
            ' so callers must check for Nothing.
            If ScanBatch IsNot Nothing AndAlso ScanBatch.ActiveQueue IsNot Nothing AndAlso ScanBatch.ActiveQueue.ParentScanBatchQueueType IsNot Nothing Then
                Return ScanBatch.ActiveQueue.ParentScanBatchQueueType
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property ScanBatchGridLayoutKey() As String
        Get
            If ScanBatch Is Nothing Then
                Return Nothing
            ElseIf CurrentQueueType Is Nothing Then
                Return Nothing
            Else
                ' Produces a key such as ScanBatchGrid|typeCode|queueKey|viewStyle|caseFormat, so
                ' each combination of batch type, queue type, view style and case number format
                ' keeps its own grid layout. The batch type is looked up by ScanBatchTypeID in the
                ' global table.
                Return String.Format("ScanBatchGrid|{0}|{1}|{2}|{3}", CourtGlobal.Globals.ScanBatchTypes(ScanBatch.ScanBatchTypeID).ScanBatchTypeCode, ScanBatch.ActiveQueue.ParentScanBatchQueueType.ScanBatchQueueTypeKey, ScanBatch.ActiveQueue.ParentScanBatchQueueType.ViewStyle.ToString(), ScanBatch.ActiveQueue.ParentScanBatchQueueType.CaseNumberFormat.ToString())
            End If
        End Get
    End Property

    Private Sub Scan_NewDocumentDetected(ByVal sender As Object, ByVal e As System.EventArgs) Handles Scan1.NewDocumentDetected
        ' Routes the scanner's event to the same method registered as its new-document delegate.
        CreateCaseDocketRecord()
    End Sub

    Private Sub Scan_PageScanned(ByVal sender As System.Drawing.Image, ByVal e As System.EventArgs) Handles Scan1.PageScanned
        ' The scanned image arrives as the sender and is passed on as the page.
        Me.PageScanned(sender)
    End Sub

End Class
