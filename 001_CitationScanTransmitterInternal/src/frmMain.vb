' Main scanning form: it collects scanned citation images into a batch, lets the operator number,
' verify, exclude and delete citations, uploads the batch and prints its summary. Each page from
' the scanner control goes to the PageScanned handler. That handler creates a batch when needed,
' decides whether the page starts a citation or joins the current one, and may start a background
' barcode read whose result comes back by batch index. The handlers share the fields _batch,
' _citation, ScanningPageNumber and the target-count pair. The nested Toolbars class only works
' after Initialize has assigned Toolbars.Main, so that must happen before Load calls
' SetupToolbars.
Imports System.Threading
Imports System.Globalization
Imports CitationScanTransmitterInternal.Business
Imports CitationScanTransmitter.Core
Public Class frmMain

    ''' <summary>
    ''' Position within a duplex front/back pair. It is incremented per scanned page, reset to 0
    ''' after the second page and whenever the scanner reports a duplex change.
    ''' </summary>
    Private ScanningPageNumber As Integer = 0

    ' Delegate to Print Report
    Public Event PrintReport(ByVal pQueryKey As String, ByVal Items() As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByVal pCaseId As Integer?, _
                             ByVal pEventId As Integer?, ByVal pDestinationObject As FENRIZA.SharedRemoting.FENRIZABaseClassItem, _
                             ByVal tPrinterName As String, ByVal tNumberCopies As Short?)

    ''' <summary>
    ''' Forwarded from both CitationGrid1 and ECitationGrid1, because Initialize wires the eCitation
    ''' grid's ShowCase to the same handler.
    ''' </summary>
    Public Event ShowCaseInformation(ByVal sender As Object, ByVal caseNumber As String)

    Private _scanDuplex As Boolean = False
    ''' <summary>
    ''' The setter also checks or unchecks the toolbar state button, so values set in code (from
    ''' Load or the create-batch dialog) show in the UI. A toolbar click reads the button back into
    ''' this property.
    ''' </summary>
    Public Property ScanDuplex() As Boolean
        Get
            Return _scanDuplex
        End Get
        Set(ByVal value As Boolean)
            _scanDuplex = value
            CType(Toolbars.ScanDuplex, Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = _scanDuplex
        End Set
    End Property

    Private _validateCitationNumber As Boolean = True

    ''' <summary>
    ''' Pushed down to CitationGrid1 on every set, and also read by the viewer's FoundBarcode
    ''' handler to decide whether a read code must pass bCitation validation.
    ''' </summary>
    Public Property ValidateCitationNumber() As Boolean
        Get
            Return _validateCitationNumber
        End Get
        Set(ByVal value As Boolean)
            _validateCitationNumber = value
            CitationGrid1.ValidateCitationNumber = _validateCitationNumber
        End Set
    End Property

    ''' <summary>
    ''' Kept in status-bar panel 0 instead of a field. CreateBatch passes it to the batch factory as
    ''' the creating user.
    ''' </summary>
    Public Property LoggedInUser() As String
        Get
            Return utStatus.Panels(0).Text
        End Get
        Set(ByVal value As String)
            utStatus.Panels(0).Text = value
        End Set
    End Property

    ''' <summary>
    ''' Kept in status-bar panel 1. It is set while selection dialogs load and cleared once they are
    ''' constructed.
    ''' </summary>
    Public Property StatusMessage() As String
        Get
            Return utStatus.Panels(1).Text
        End Get
        Set(ByVal value As String)
            utStatus.Panels(1).Text = value
        End Set
    End Property
    ''' <summary>
    ''' Current batch, Nothing before the first batch and after ClearBatch. A ScanCompleteDate later
    ''' than Date.MinValue marks it as uploaded.
    ''' </summary>
    Private _batch As cBatch
    ''' <summary>
    ''' Citation that receives further pages in multi-page or duplex scanning. Scanning sets it, and
    ''' so does selecting a row in the grid.
    ''' </summary>
    Private _citation As cCitation
    ''' <summary>
    ''' Summary used for printing. It is filled by Upload_Complete, by opening a batch, or by
    ''' creating an eCitation batch.
    ''' </summary>
    Private _batchSummary As cBatchSummary
    ''' <summary>
    ''' Branch shown in BatchInfo1 by SetupDisplay. CreateBatch sets it from settings or from the
    ''' create-batch dialog.
    ''' </summary>
    Private SelectedBranch As cCountyBranch = Nothing

#Region "Scan 1"

    ''' <summary>
    ''' A duplex setting change restarts the pair count, so the next page is treated as a front
    ''' side.
    ''' </summary>
    Private Sub Scan1_ScanDuplexSet(ByVal sender As Boolean, ByVal e As System.EventArgs) Handles Scan1.ScanDuplexSet
        ScanningPageNumber = 0
    End Sub

    ''' <summary>
    ''' Each page decides its own fate from MultiPage, ScanDuplex, ScanningPageNumber and _citation.
    ''' Example with duplex on and single-page mode, 4 sides: the counter runs 1,2,1,2, so sides 1
    ''' and 3 each create a citation and sides 2 and 4 become their back images. With duplex off
    ''' every page is a new citation.
    ''' </summary>
    Private Sub Scan1_PageScanned(ByVal sender As Image, ByVal e As System.EventArgs) Handles Scan1.PageScanned
        ScanningPageNumber += 1
        If _batch Is Nothing Then
            CreateBatch()
        ElseIf _batch.ScanCompleteDate > Date.MinValue Then
            If MessageBox.Show("Do you want to create a new batch?", "Create new batch?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                CreateBatch()
            Else 'user does not want to create new batch do nothing
                ' Declining clears the current citation and the viewer, and this page is not
                ' stored anywhere.
                _citation = Nothing
                ImageViewer1.Images = Nothing
                Return
            End If
        End If
        ' CreateBatch returns without a batch when its dialog is cancelled or no eCitations exist,
        ' so the page is dropped here too.
        If _batch Is Nothing Then
            Return
        End If
        Dim addNewCitation As Boolean = False
        Dim addCitationImage As Boolean = False
        Dim readBarCode As Boolean = False

        ' New citation: in multi-page mode only when none is current. In single-page mode, either
        ' every page when duplex is off, or only the front side (counter 1) when duplex is on.
        addNewCitation = (Scan1.MultiPage AndAlso _citation Is Nothing) OrElse _
        ((Not Scan1.MultiPage) AndAlso ((ScanDuplex AndAlso ScanningPageNumber = 1) OrElse Not ScanDuplex))

        ' Extra image: in multi-page mode whenever a citation is current, or in single-page duplex
        ' mode for the back side. If neither flag is true the page is only displayed.
        addCitationImage = (Scan1.MultiPage AndAlso Not _citation Is Nothing) OrElse _
        ((Not Scan1.MultiPage) AndAlso (ScanDuplex AndAlso Not ScanningPageNumber = 1))

        ' In single-page mode every page is read. In multi-page mode only when the counter is 1;
        ' because the counter resets after 2, that is pages 1, 3, 5 and so on.
        readBarCode = (Not Scan1.MultiPage OrElse (Scan1.MultiPage AndAlso ScanningPageNumber = 1))

        If addNewCitation Then 'make a new citation
            _citation = bCitation.CreateCitation(sender)
            _batch.Citations.Add(_citation)
            CitationGrid1.AddCitation(_citation)
        ElseIf addCitationImage Then
            bCitation.AddCitationImage(_citation, sender)
        End If

        ' A local barcode read runs only when the setting allows it. Otherwise numbers come from
        ' the image viewer's FoundBarcode event.
        If CSTGlobal.Globals.Settings.CSTBarCodeUseLocal Then
            If readBarCode Then
                GetBarCode(_citation)
            End If
        End If
        ' The viewer always shows every image of the citation that received or owns the page.
        ImageViewer1.Images = bCitation.ByteArrayToImage(_citation.Citation)

        ' The counter wraps after the second page in every mode, keeping it within 0..2.
        If ScanningPageNumber = 2 Then
            ScanningPageNumber = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs bCitation.ReadBarCodeLocal on a new thread so scanning is not blocked. The citation's
    ''' position in the batch, not the citation itself, is sent along. The reader reports back
    ''' through bCitation.FoundBarcode to BarCodeFound_Raised(number, index).
    ''' </summary>
    Private Sub GetBarCode(ByVal c As cCitation)
        Dim t As Thread
        Try
            t = New Thread(New ParameterizedThreadStart(AddressOf bCitation.ReadBarCodeLocal))
        Catch ex As Exception
            t = New Thread(New ParameterizedThreadStart(AddressOf bCitation.ReadBarCodeLocal))
        End Try
        ' params(3) allocates four slots. Only slot 0 (first image bytes) and slot 1 (batch index)
        ' are filled.
        Dim params(3) As Object
        params.SetValue(c.Citation(0), 0)
        params.SetValue(_batch.Citations.IndexOf(c), 1)
        t.Start(params)
    End Sub

    ''' <summary>
    ''' Receives local barcode results by batch index. The bounds check drops results whose index no
    ''' longer fits, for example after the batch was cleared or citations were removed while the
    ''' reader ran.
    ''' </summary>
    Private Sub BarCodeFound_Raised(ByVal number As String, ByVal index As Integer, ByVal e As System.EventArgs)
        If Not _batch Is Nothing AndAlso Not _batch.Citations Is Nothing AndAlso index >= 0 AndAlso index < _batch.Citations.Count Then
            Dim citation As cCitation = _batch.Citations(index)
            If Not citation Is Nothing Then
                citation.CitationNumber = number
                If Not CitationGrid1 Is Nothing Then
                    ' The grid row index is assumed to match the batch list index, which holds
                    ' because AddCitation and the batch list are appended together in PageScanned.
                    CitationGrid1.SetCitationNumber(number, index)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' DefaultDesktopOnly shows the box on the active desktop even when this form is not focused.
    ''' </summary>
    Private Sub ScanningError_Raised(ByVal sender As Exception, ByVal e As EventArgs) Handles Scan1.ScanningError
        MessageBox.Show(sender.Message, "Scanning Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, _
                        MessageBoxOptions.DefaultDesktopOnly, False)
    End Sub

    ''' <summary>
    ''' Replaces the image at index in the grid's current citation with the edited bytes. Indexes at
    ''' or beyond the image count are ignored, so an edit never adds a new page.
    ''' </summary>
    Private Sub ImageViewer1_SaveImage(ByVal byt() As Byte, ByVal index As Integer, ByVal e As System.EventArgs) Handles ImageViewer1.SaveImage
        If (Not CitationGrid1.CurrentCitation Is Nothing AndAlso CitationGrid1.CurrentCitation.Citation.Count > index) Then
            If Not CitationGrid1.CurrentCitation.Citation(index) Is Nothing Then
                ' The old array is resized to zero length and released before the new bytes take
                ' its slot.
                ReDim Preserve CitationGrid1.CurrentCitation.Citation(index)(-1)
                CitationGrid1.CurrentCitation.Citation(index) = Nothing
            End If
            CitationGrid1.CurrentCitation.Citation(index) = byt
        End If
    End Sub


#End Region



    ''' <summary>
    ''' Barcodes found by the viewer only fill a number while the batch is not uploaded and the
    ''' current citation is not yet valid, so a valid number is never overwritten. With validation
    ''' off, any code is accepted as valid.
    ''' </summary>
    Private Sub BarCodeFound_Raised(ByVal code As String, ByVal e As System.EventArgs) Handles ImageViewer1.FoundBarcode
        If Not _batch Is Nothing AndAlso Not _citation Is Nothing Then
            If _batch.ScanCompleteDate <= Date.MinValue Then
                If Not _citation.Valid Then
                    _citation.CitationNumber = code
                    If ValidateCitationNumber Then
                        _citation.Valid = bCitation.ValidateCitationNumber(code)
                    Else
                        _citation.Valid = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub CitationImageNotFound_Raised(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageViewer1.CitationImageNotFound

    End Sub

#Region "CitationGrid"

    ''' <summary>
    ''' Forwarded only when a host has subscribed to ShowCaseInformation.
    ''' </summary>
    Private Sub CitationGrid1_ShowCase(ByVal caseNumber As String) Handles CitationGrid1.ShowCase
        If Not ShowCaseInformationEvent Is Nothing Then
            RaiseEvent ShowCaseInformation(Me, caseNumber)
        End If
    End Sub

    ''' <summary>
    ''' BatchInfo1 asks for the current citation's images. This reuses the grid handler, which
    ''' ignores Nothing.
    ''' </summary>
    Private Sub BatchInfo1_ShowCitationImage() Handles BatchInfo1.ShowCitationImage
        CitationGrid1_ShowCitationImage(_citation, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Besides showing the images, this makes the selected citation the target of later add-page
    ''' scans.
    ''' </summary>
    Private Sub CitationGrid1_ShowCitationImage(ByVal sender As cCitation, ByVal e As System.EventArgs) Handles CitationGrid1.ShowCitationImage
        If Not sender Is Nothing Then
            ImageViewer1.Images = bCitation.ByteArrayToImage(sender.Citation)
            _citation = sender
        End If
    End Sub

    ''' <summary>
    ''' Delete is enabled exactly while the batch holds at least one citation. _batch must exist
    ''' whenever the grid raises this.
    ''' </summary>
    Private Sub CitationCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CitationGrid1.CitationCountChanged
        If _batch.Citations.Count <= 0 Then
            Toolbars.DeleteCitation.SharedProps.Enabled = False
        Else
            Toolbars.DeleteCitation.SharedProps.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only saved batches (BatchID &gt; 0) are reloaded from the server. The list is cleared first,
    ''' and AdjustDisplayForBatch(False) then reloads the grid from the refreshed list.
    ''' </summary>
    Private Sub BatchInfo1_RefreshCitationGrid() Handles BatchInfo1.RefreshCitationGrid
        If _batch IsNot Nothing Then
            If _batch.BatchID > 0 Then
                _batch.Citations.Clear()
                _batch = bBatch.GetCitationsForBatch(_batch)
                AdjustDisplayForBatch(False)
            End If
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Dropping all subscribers means the host's print and show-case handlers are not reached from
    ''' this form after it starts closing.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        PrintReportEvent = Nothing
        ShowCaseInformationEvent = Nothing
    End Sub

    ''' <summary>
    ''' Runs after Initialize, so Toolbars.Main is already set when SetupToolbars reads it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoggedInUser = Environment.UserName

        StatusMessage = ""
        Toolbars.SetupToolbars(Toolbars.ToolbarOptions.Startup)
        SetScanUI()

        ' Duplex starts off on every load, and the setter also unchecks the toolbar button.
        ScanDuplex = False

        ' BatchInfo1 calls these back to decide delete availability and whether officer or
        ' magistrate may sign.
        BatchInfo1.SetDelegate(AddressOf CheckToEnableDelete)
        BatchInfo1.SetCheckToAllowMagistrateToSign(AddressOf CanMagistrateSign)
        BatchInfo1.SetCheckToAllowOfficerToSign(AddressOf CanOfficerSign)
    End Sub

    ''' <summary>
    ''' Called by frmUploadBatch while its dialog is open. It records the summary both in the shared
    ''' list and in _batchSummary so printing works, and switches the menu tools to print-only.
    ''' DoEvents lets the form repaint during the upload.
    ''' </summary>
    Private Sub Upload_Complete(ByVal summary As cBatchSummary, ByVal errors As String)
        BatchInfo1.Batch = _batch
        Singleton.Instance.Summarys.Add(summary)
        _batchSummary = summary
        utmMain.Tools("upload").SharedProps.Enabled = False
        utmMain.Tools("startbatchscan").SharedProps.Enabled = False
        utmMain.Tools("print").SharedProps.Enabled = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Called by the upload dialog per citation, so the grid can mark rows the server already
    ''' knows.
    ''' </summary>
    Private Sub CitationExists(ByVal c As cCitation, ByVal exists As Boolean)
        CitationGrid1.CitationExists(c, exists)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The server report is used only for a batch with an ID when exactly one query keyed "citationbatchsummary" exists
    ''' (trimmed, case-insensitive) and it is a Report. Otherwise, or when no one handles
    ''' PrintReport, the local summary is printed.
    ''' </summary>
    Private Sub PrintBatchSummary()
        If Not _batch Is Nothing AndAlso Not _batchSummary Is Nothing Then
            If Not PrintReportEvent Is Nothing Then
                ' batchId comes from the batch first, then from the summary. Example: a temp batch
                ' with ID 0 whose upload summary carries ID 57 prints report 57.
                Dim reallyPrint As Boolean = False
                Dim batchId As Integer = 0
                Using cb As New FENRIZA.Court.Business.cBatch(CSTGlobal.DataLayer.DataBase, CSTGlobal.DataLayer.Globals)
                    If _batch.BatchID > 0 Then
                        batchId = _batch.BatchID
                    ElseIf _batchSummary.BatchID > 0 Then
                        batchId = _batchSummary.BatchID
                    Else
                        ' Without any ID the user may still confirm. reallyPrint then becomes
                        ' true, but batchId stays 0, so the local summary is printed.
                        If MessageBox.Show("Citation Scan Transmitter does not know if the Batch is complete. Are you sure?", "Print Batch Summary", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            reallyPrint = True
                        End If
                    End If

                    If batchId > 0 Then
                        reallyPrint = True
                    End If

                    If reallyPrint Then
                        If (From t In CSTGlobal.Globals.Queries Where t.QueryKey.Trim.ToLower = "citationbatchsummary").Count = 1 AndAlso batchId > 0 Then
                            ' A key match alone is not enough. Without a query of type Report the
                            ' method stops with a message and prints nothing at all.
                            If CSTGlobal.Globals.Queries.GetByQueryKeyQueryType("citationbatchsummary", "Report") Is Nothing Then
                                MessageBox.Show("Citation Batch Summary Report is not setup.", "Missing Query", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If
                            ' The batch is reloaded by ID into the disposable object. Only a load
                            ' that yields an ID raises PrintReport; otherwise nothing is printed.
                            cb.Load(batchId)
                            If cb.BatchID > 0 Then
                                Dim c As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                                c.Add(cb.ToBaseItem)
                                RaiseEvent PrintReport("citationbatchsummary", c.ToArray, Nothing, Nothing, Nothing, Nothing, Nothing)
                            End If
                        Else
                            Print.PrintSummary(_batchSummary)
                        End If
                    End If
                End Using
            Else
                Print.PrintSummary(_batchSummary)
            End If
        Else
            MessageBox.Show("No valid Batch!", "Print Batch Summary", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#Region "toolbar"

    ''' <summary>
    ''' Before the Batch menu opens, Upload is enabled only for an existing, valid batch that has
    ''' not been uploaded (ScanCompleteDate still Date.MinValue). The tool key is compared
    ''' lower-cased.
    ''' </summary>
    Private Sub utmMain_BeforeToolDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventArgs) Handles utmMain.BeforeToolDropdown
        Select Case e.Tool.Key.ToLower(CultureInfo.CurrentCulture)
            Case "batch"
                If Not _batch Is Nothing AndAlso Business.bBatch.Valid(_batch) AndAlso _batch.ScanCompleteDate = Date.MinValue Then
                    utmMain.Tools("upload").SharedProps.Enabled = True
                Else
                    utmMain.Tools("upload").SharedProps.Enabled = False
                End If
            Case "scan"
            Case "print"
        End Select
    End Sub


    ''' <summary>
    ''' Dispatch compares keys case-sensitively, both against the literals "changeofficer" and
    ''' "Select Scanner" and against the keys the Toolbars properties return.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "changeofficer"
                ChangeAgency(True)
            Case "Select Scanner"
                Scan1.SelectScanner()
            Case Toolbars.AddCitation.Key
                ScanPage(False)
            Case Toolbars.DeleteCitation.Key
                DeleteCitation()
            Case Toolbars.ExitApplication.Key
                Application.Exit()
            Case Toolbars.Upload.Key
                ' Upload, New Batch and Open first check the web service, and do nothing when it
                ' is unreachable.
                If ServiceAvailable() Then UploadBatch()
            Case Toolbars.PrintSummary.Key, Toolbars.FilePrintSummary.Key
                PrintBatchSummary()
            Case Toolbars.Clear.Key
                ClearBatch()
                ' Clearing always returns the toolbars to the Startup state, leaving only New
                ' Batch enabled.
                Toolbars.SetupToolbars(Toolbars.ToolbarOptions.Startup)
            Case Toolbars.NewBatch.Key
                If ServiceAvailable() Then CreateNewBatch()
            Case Toolbars.ScanPage.Key
                ' Images in the viewer mean a citation is current. Yes scans in multi-page mode so
                ' the pages join it; No scans in single-page mode so every page becomes a new
                ' citation.
                If Not ImageViewer1.Images Is Nothing Then
                    Select Case MessageBox.Show("Choose 'Yes' to add remaning pages in the scanner to the current citation." & vbCrLf & vbCrLf & "Choose 'No'  to add each remaining page in the scanner as a new citation." & vbCrLf & vbCrLf & "Choose 'Cancel' to cancel this operation.", "Add to current citation?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            ScanPage(True)
                        Case Windows.Forms.DialogResult.No
                            ScanPage(False)
                        Case Windows.Forms.DialogResult.Cancel
                            Exit Select ' do nothing
                    End Select
                Else
                    ScanPage(False)
                End If

            Case Toolbars.AddPage.Key
                ' With nothing displayed, the current citation is dropped so that the first
                ' multi-page page starts a new citation instead of joining an old one.
                If ImageViewer1.Images Is Nothing Then
                    _citation = Nothing
                End If
                ScanPage(True)
            Case Toolbars.ScanDuplex.Key
                ' The state button has already toggled on click, so its Checked value is copied
                ' into the property.
                ScanDuplex = CType(Toolbars.ScanDuplex, Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
            Case Toolbars.Open.Key
                If ServiceAvailable() Then ShowBatchSearch()
            Case Toolbars.About.Key
                Using frmAbout As New frmAbout
                    frmAbout.ShowDialog()
                End Using
            Case Toolbars.Agency.Key
                ChangeAgency()
            Case Toolbars.CountyBranch.Key
                ChangeCountyBranch()
            Case Toolbars.ScanUI.Key
                SetScanUI(True)
            Case Toolbars.AutoCitationNumber.Key
                Me.AutoCitationNumber()
        End Select
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string on Cancel, so nothing changes then. The grid does the
    ''' numbering from the starting value given.
    ''' </summary>
    Private Sub AutoCitationNumber()
        Dim test As String = InputBox("Enter Starting Citation Number", "Auto Citation Number", "")
        If test.Trim <> String.Empty Then
            CitationGrid1.SetAutoCitationNumber(test)
        End If
    End Sub

    ''' <summary>
    ''' ScanUI is passed to the scanner on every scan. Load calls this without toggling only to sync
    ''' the caption; the toolbar button toggles it. BeginUpdate/EndUpdate hold repainting until the
    ''' caption is set.
    ''' </summary>
    Private Sub SetScanUI(Optional ByVal pToggle As Boolean = False)
        utmMain.BeginUpdate()

        If pToggle Then ScanUI = Not ScanUI
        If ScanUI Then
            Toolbars.ScanUI.SharedProps.Caption = "Show UI ON"
        Else
            Toolbars.ScanUI.SharedProps.Caption = "Show UI OFF"
        End If
        utmMain.EndUpdate()
    End Sub

    ''' <summary>
    ''' An exception from WebService.Available returns False without a message. Only an explicit
    ''' False shows the connection error. The wait cursor is restored in Finally in both cases.
    ''' </summary>
    Public Function ServiceAvailable() As Boolean
        Application.UseWaitCursor = True
        Dim x As Boolean = True
        Try
            x = WebService.Available()
            If Not x Then
                MessageBox.Show("No Internet Connection Available or County Web Service Unavailable", _
                                "Web Connection Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            x = False
        Finally
            Application.UseWaitCursor = False
        End Try
        Return x
    End Function



#End Region

    ''' <summary>
    ''' Static shortcuts to toolbar tools by key. Tools on the batch and scanning toolbars are
    ''' looked up on those toolbars, menu tools directly on the manager. Main must be assigned
    ''' before any property is read.
    ''' </summary>
    Friend NotInheritable Class Toolbars
        ''' <summary>
        ''' Set once in frmMain.Initialize. Every property dereferences it.
        ''' </summary>
        Protected Friend Shared Main As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager = Nothing

        ''' <summary>
        ''' The private constructor leaves only the shared members usable.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Batch() As Infragistics.Win.UltraWinToolbars.UltraToolbar
            Get
                Return Main.Toolbars("batchtoolbar")
            End Get
        End Property
        Public Shared ReadOnly Property Scanning() As Infragistics.Win.UltraWinToolbars.UltraToolbar
            Get
                Return Main.Toolbars("scanningtoolbar")
            End Get
        End Property

        Public Shared ReadOnly Property AddCitation() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("add")
            End Get
        End Property
        Public Shared ReadOnly Property DeleteCitation() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("delete")
            End Get
        End Property
        Public Shared ReadOnly Property PrintSummary() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("printsummary")
            End Get
        End Property
        Public Shared ReadOnly Property FilePrintSummary() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Main.Tools("print_summary")
            End Get
        End Property

        Public Shared ReadOnly Property AutoCitationNumber() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Main.Tools("Auto Number Citations")
            End Get
        End Property

        Public Shared ReadOnly Property Upload() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("uploadbatch")
            End Get
        End Property
        Public Shared ReadOnly Property NewBatch() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("newbatch")
            End Get
        End Property
        Public Shared ReadOnly Property Agency() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("changeagency")
            End Get
        End Property
        Public Shared ReadOnly Property Officer() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("changeofficer")
            End Get
        End Property
        Public Shared ReadOnly Property CountyBranch() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("ChangeBranch")
            End Get
        End Property
        Public Shared ReadOnly Property Open() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("openbatch")
            End Get
        End Property

        Public Shared ReadOnly Property Clear() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Batch.Tools("clear")
            End Get
        End Property

        Public Shared ReadOnly Property ScanPage() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Scanning.Tools("scanpage")
            End Get
        End Property
        Public Shared ReadOnly Property AddPage() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Scanning.Tools("addpage")
            End Get
        End Property

        Public Shared ReadOnly Property ScanDuplex() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Scanning.Tools("scanduplex")
            End Get
        End Property

        Public Shared ReadOnly Property ExitApplication() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Main.Tools("exit")
            End Get
        End Property
        Public Shared ReadOnly Property About() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Main.Tools("about")
            End Get
        End Property

        Public Shared ReadOnly Property ScanUI() As Infragistics.Win.UltraWinToolbars.ToolBase
            Get
                Return Main.Tools("scanui")
            End Get
        End Property


        ''' <summary>
        ''' Form states that decide which batch tools are enabled.
        ''' </summary>
        Public Enum ToolbarOptions
            Startup
            BatchUploaded
            BatchStarted
            BatchOpened
        End Enum

        ''' <summary>
        ''' Visibility comes only from settings and is recomputed on every call. Officer and Agency
        ''' are shown only when no agency name is configured. Enabled state follows the option:
        ''' Startup leaves only New Batch, BatchUploaded adds Print Summary and Clear, BatchOpened
        ''' leaves New Batch and Clear, BatchStarted enables everything.
        ''' </summary>
        Public Shared Sub SetupToolbars(ByVal options As ToolbarOptions)

            Officer.SharedProps.Visible = (CSTGlobal.Globals.Settings.CSTAgencyName.Trim = String.Empty) AndAlso CSTGlobal.Globals.Settings.CSTSelectOfficer
            Agency.SharedProps.Visible = (CSTGlobal.Globals.Settings.CSTAgencyName.Trim = String.Empty) AndAlso Not CSTGlobal.Globals.Settings.CSTHideAgency
            CountyBranch.SharedProps.Visible = Not CSTGlobal.Globals.Settings.CSTHideBranch
            AutoCitationNumber.SharedProps.Visible = CSTGlobal.Globals.Settings.CSTSelectOfficer

            Select Case options
                Case ToolbarOptions.Startup
                    DeleteCitation.SharedProps.Enabled = False
                    Upload.SharedProps.Enabled = False
                    PrintSummary.SharedProps.Enabled = False
                    NewBatch.SharedProps.Enabled = True
                    Clear.SharedProps.Enabled = False
                    Agency.SharedProps.Enabled = False
                    Officer.SharedProps.Enabled = False
                    CountyBranch.SharedProps.Enabled = False
                    AutoCitationNumber.SharedProps.Enabled = False
                Case ToolbarOptions.BatchUploaded
                    PrintSummary.SharedProps.Enabled = True
                    NewBatch.SharedProps.Enabled = True
                    DeleteCitation.SharedProps.Enabled = False
                    Upload.SharedProps.Enabled = False
                    Clear.SharedProps.Enabled = True
                    Agency.SharedProps.Enabled = False
                    Officer.SharedProps.Enabled = False
                    CountyBranch.SharedProps.Enabled = False
                    AutoCitationNumber.SharedProps.Enabled = False
                ' Print Summary is not touched here, so it keeps its previous state. CreateBatch
                ' and ShowBatchSearch enable it themselves for loaded batches.
                Case ToolbarOptions.BatchStarted
                    DeleteCitation.SharedProps.Enabled = True
                    Upload.SharedProps.Enabled = True
                    NewBatch.SharedProps.Enabled = True
                    Upload.SharedProps.Enabled = True
                    Clear.SharedProps.Enabled = True
                    Agency.SharedProps.Enabled = True
                    Officer.SharedProps.Enabled = True
                    CountyBranch.SharedProps.Enabled = True
                    AutoCitationNumber.SharedProps.Enabled = True
                Case ToolbarOptions.BatchOpened
                    DeleteCitation.SharedProps.Enabled = False
                    Upload.SharedProps.Enabled = False
                    NewBatch.SharedProps.Enabled = True
                    Upload.SharedProps.Enabled = False
                    Clear.SharedProps.Enabled = True
                    Agency.SharedProps.Enabled = False
                    Officer.SharedProps.Enabled = False
                    CountyBranch.SharedProps.Enabled = False
                    AutoCitationNumber.SharedProps.Enabled = False
            End Select
        End Sub

    End Class

#Region "New Batch"

    ''' <summary>
    ''' Resets the form to the no-batch state. The target count is turned off before
    ''' UpdateCitationCount, so the header returns to plain "Citations".
    ''' </summary>
    Private Sub ClearBatch()
        _batch = Nothing
        BatchInfo1.Batch = Nothing
        ImageViewer1.Images = Nothing
        CitationGrid1.StartNewBatch()
        scMain.Visible = False
        txtTargetCount.Text = String.Empty
        UseTargetCount = False
        UpdateCitationCount()
    End Sub

    ''' <summary>
    ''' Works in two ways. For eCitation batches the current row is toggled between excluded and
    ''' included on the server; excluding needs a reason, and an empty reason cancels. Other batches
    ''' remove the selected citation from the batch and the grid after confirmation.
    ''' </summary>
    Private Sub DeleteCitation()
        If Not _batch Is Nothing AndAlso _batch.ECitationBatch Then
            Dim c As cCitation = ECitationGrid1.CurrentCitation
            If Not c Is Nothing Then
                Dim sMessage As String = String.Empty
                If c.ECitationSkip Then
                    sMessage = "Are you sure you want to re-include this citation (" & c.CitationNumber & ") for this batch?"
                Else
                    sMessage = "Are you sure you want to exclude this citation (" & c.CitationNumber & ") for this batch?"
                End If
                If MessageBox.Show(sMessage, "Confirm Decision", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim skipreason As String = String.Empty
                    If Not c.ECitationSkip Then
                        skipreason = InputBox("Enter Skip Reason", "Enter Reason for Skipping this Citation", "")
                        If skipreason.Trim = String.Empty Then
                            Exit Sub
                        End If
                    End If
                    ' The server is updated first, and only then does the local citation take the
                    ' new flag and reason. Re-including sends an empty reason.
                    bBatch.UpdateECitationSkipState(c.CitationID, Not c.ECitationSkip, skipreason)
                    c.ECitationSkip = Not c.ECitationSkip
                    c.SkipReason = skipreason
                    ECitationGrid1.DeleteCitation()
                End If
            End If
            UpdateCitationCount()
            Return
        End If
        Dim cc As cCitation = CitationGrid1.CurrentCitation
        If Not cc Is Nothing AndAlso MessageBox.Show("Remove Citation? " & cc.CitationNumber, "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The citation leaves the batch list before the grid row is removed, keeping grid rows
            ' and list indexes aligned for barcode callbacks.
            _batch.Citations.Remove(cc)
            CitationGrid1.DeleteCitation()
            ' With no selection left, the viewer is emptied so it never shows a removed citation.
            If CitationGrid1.CurrentCitation Is Nothing Then
                ImageViewer1.Images = Nothing
            End If
        End If
        UpdateCitationCount()
    End Sub

    ''' <summary>
    ''' Guards run in order: already uploaded, then invalid citation numbers, then target count.
    ''' Data rows are all grid rows minus the fixed header rows. Example: target 25, 26 rows with 1
    ''' fixed gives 25, so the upload goes ahead.
    ''' </summary>
    Private Sub UploadBatch()
        If _batch.ScanCompleteDate > Date.MinValue Then
            MessageBox.Show("Batch has been uploaded as of " & _batch.ScanCompleteDate.ToString & vbNewLine & "Please create a new batch", "Batch Uploaded", _
                            MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        End If

        If Not bBatch.Valid(_batch) Then
            MessageBox.Show("There are invalid citation numbers in your batch, please correct.", "Invalid Citation Numbers", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        End If

        If UseTargetCount Then
            If (CitationGrid1.cg.Rows.Count - CitationGrid1.cg.Rows.Fixed) <> targetcount Then
                MessageBox.Show("The number of citations does not match your target count.", "Invalid Count", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
        End If

        ' The form stays disabled while the upload dialog runs, and Finally re-enables it even
        ' when an exception is shown.
        Me.Enabled = False
        Try
            ' Every citation is stamped with the template chosen in BatchInfo1 before the dialog
            ' gets the batch.
            Dim templateID As Integer = BatchInfo1.TemplateID
            Dim templateHighlightID As Integer = BatchInfo1.TemplateHighlightID
            For Each item As cCitation In _batch.Citations
                item.TemplateID = templateID
                item.TemplateHighlightID = templateHighlightID
            Next
            Using u As New frmUploadBatch(_batch)
                AddHandler u.Complete, AddressOf Upload_Complete
                AddHandler u.CitationExists, AddressOf CitationExists
                ' Only an OK result moves the form to the uploaded state. The handlers are
                ' attached just for the dialog's lifetime.
                If u.ShowDialog = Windows.Forms.DialogResult.OK Then
                    BatchUploadComplete()
                End If
                RemoveHandler u.Complete, AddressOf Upload_Complete
                RemoveHandler u.CitationExists, AddressOf CitationExists
            End Using
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The grid is told the batch was uploaded, and the toolbars switch to print/clear/new.
    ''' </summary>
    Private Sub BatchUploadComplete()
        Toolbars.SetupToolbars(Toolbars.ToolbarOptions.BatchUploaded)
        CitationGrid1.BatchUploaded(False)
    End Sub

    ''' <summary>
    ''' A new batch is created only when none exists or the current one is uploaded and the user
    ''' agrees. An in-progress batch is kept, and only the count is refreshed.
    ''' </summary>
    Private Sub CreateNewBatch()
        If _batch Is Nothing Then
            CreateBatch()
        ElseIf _batch.ScanCompleteDate > Date.MinValue Then
            If MessageBox.Show("Do you want to create a new batch?", "Create new batch?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                CreateBatch()
            Else 'user does not want to create new batch do nothing
                _citation = Nothing
                ImageViewer1.Images = Nothing
                Return
            End If
        End If
        UpdateCitationCount()
    End Sub

    ''' <summary>
    ''' Changing the officer is allowed even with a configured agency; changing the agency is not.
    ''' Both write to _batch, which exists whenever these tools are enabled, because SetupToolbars
    ''' enables them only in BatchStarted.
    ''' </summary>
    Private Sub ChangeAgency(Optional ByVal changeOfficer As Boolean = False)
        If Not changeOfficer AndAlso CSTGlobal.Globals.Settings.CSTAgencyName.Length > 0 Then
            MessageBox.Show("You cannot change your agency.", "Agency is set to " & CSTGlobal.Globals.Settings.CSTAgencyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If changeOfficer Then
            ' The message shows while the selection dialog is constructed and is cleared before it
            ' opens.
            StatusMessage = "Loading Officers"
        Else
            StatusMessage = "Loading Agencies"
        End If
        Using x As New frmSelectAgent(If(changeOfficer, frmSelectAgent.PickType.Officer, frmSelectAgent.PickType.Agency))
            StatusMessage = ""
            If x.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If changeOfficer Then
                    _batch.OfficerID = x.SelectedParty.PartyID
                    BatchInfo1.SetOfficer(_batch.OfficerID)
                Else
                    _batch.Agency = x.SelectedParty.PartyCode
                    BatchInfo1.lblAgency.Text = _batch.Agency
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Stores the chosen branch ID on the batch and shows its display text. Cancelling changes
    ''' nothing.
    ''' </summary>
    Private Sub ChangeCountyBranch()
        Using x As New frmSelectAgent(frmSelectAgent.PickType.Branch)
            StatusMessage = ""
            If x.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _batch.CountyBranchID = x.SelectedBranch.CountyBranchID
                BatchInfo1.lblBranch.Text = x.SelectedBranch.CountyBranchDisplay
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Builds a new batch. The branch defaults from settings, and lookup errors are ignored. When
    ''' no agency is configured or the agency is hidden, the dialog supplies agency, branch,
    ''' officer, eCitation, check-digit, validation and duplex choices; cancelling returns before
    ''' any batch is created. Ordinary batches start empty as temp batches. eCitation batches are
    ''' fetched from the server and displayed like opened batches.
    ''' </summary>
    Private Sub CreateBatch()
        txtTargetCount.Text = String.Empty
        UseTargetCount = False
        Dim agency As String = String.Empty
        Dim countybranchid As Integer = CSTGlobal.Globals.Settings.CSTBranchID
        Dim officer As Integer = 0
        Dim ecitation As Boolean = False
        Dim ignorecheckdigit As Boolean = False

        If countybranchid > 0 Then
            Try
                SelectedBranch = (From b In bCountyBranch.GetCountyBranches() Where b.CountyBranchID = countybranchid).FirstOrDefault
            Catch ex As Exception
            End Try
        End If

        If (CSTGlobal.Globals.Settings.CSTAgencyName.Length = 0 OrElse CSTGlobal.Globals.Settings.CSTHideAgency) Then
            StatusMessage = "Loading Agencies and Branches"
            Using frm As New frmCreateBatch
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    If Not frm.SelectedAgency Is Nothing Then
                        agency = frm.SelectedAgency.PartyCode
                    Else
                        ' No agency picked in the dialog falls back to the configured name.
                        agency = CSTGlobal.Globals.Settings.CSTAgencyName
                    End If
                    SelectedBranch = frm.SelectedBranch

                    If Not SelectedBranch Is Nothing Then
                        countybranchid = frm.SelectedBranch.CountyBranchID
                    End If
                    If Not frm.SelectedOfficer Is Nothing Then
                        officer = frm.SelectedOfficer.PartyID
                        ' The eCitation flag is taken only together with a chosen officer, so no
                        ' officer always means an ordinary batch.
                        ecitation = frm.ECitation
                    End If
                    ignorecheckdigit = frm.IgnoreCheckDigit
                    ValidateCitationNumber = frm.chkValidate.Checked
                    ScanDuplex = frm.chkDuplex.Checked
                Else
                    Return
                End If
            End Using
        Else
            agency = CSTGlobal.Globals.Settings.CSTAgencyName
        End If

        ' Toolbars enter BatchStarted before the batch exists. The eCitation path later overrides
        ' this with BatchOpened.
        Toolbars.SetupToolbars(Toolbars.ToolbarOptions.BatchStarted)
        If Not ecitation Then
            _batch = bBatch.CreateTempBatch(agency, LoggedInUser, countybranchid, officer, ecitation, ignorecheckdigit)
        Else
            Dim tmp As cBatch = bBatch.CreateBatch(agency, LoggedInUser, countybranchid, officer, ecitation, ignorecheckdigit)
            ' Nothing or ID 0 from the server means no eCitations exist for that officer, and the
            ' form is cleared.
            If tmp Is Nothing OrElse tmp.BatchID = 0 Then
                MessageBox.Show("There are no eCitations currently available for the selected officer", "No e-Citations Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ClearBatch()
                Return
            Else
                Application.UseWaitCursor = True
                _batch = tmp
                ' The eCitation batch is loaded with its citations and a summary so it can be
                ' printed at once.
                _batch = bBatch.GetCitationsForBatch(_batch)
                _batchSummary = bBatch.CreateBatchSummary(_batch)
                utmMain.Tools("print").SharedProps.Enabled = True
                Toolbars.PrintSummary.SharedProps.Enabled = True
                ShowUploadedBatch()
                Toolbars.SetupToolbars(Toolbars.ToolbarOptions.BatchOpened)
                Application.UseWaitCursor = False
                Return
            End If
        End If
        ' Only ordinary temp batches reach here. SetupDisplay shows an empty grid for them.
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Loads the chosen batch with its citations and builds a summary so printing is available at
    ''' once. CheckToEnableDelete runs after BatchOpened because that state disables Delete, while
    ''' unsigned eCitation batches still allow excluding.
    ''' </summary>
    Private Sub ShowBatchSearch()
        Using frmOpenBatch As New frmOpenBatch()
            If frmOpenBatch.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.UseWaitCursor = True
                _batch = frmOpenBatch.Batch
                _batch = bBatch.GetCitationsForBatch(_batch)
                _batchSummary = bBatch.CreateBatchSummary(_batch)
                utmMain.Tools("print").SharedProps.Enabled = True
                Toolbars.PrintSummary.SharedProps.Enabled = True
                ShowUploadedBatch()
                Toolbars.SetupToolbars(Toolbars.ToolbarOptions.BatchOpened)
                CheckToEnableDelete()
                Application.UseWaitCursor = False
            End If
        End Using
    End Sub

#End Region

#Region "Batch Signature"


    ''' <summary>
    ''' BatchInfo1 calls this when the officer wants to sign. It uses the grid matching the batch
    ''' type. If the officer signature is already visible, all officer checks are set; otherwise the
    ''' column becomes editable. The result is whether every row is officer-verified. _batch must
    ''' not be Nothing.
    ''' </summary>
    Public Function CanOfficerSign() As Boolean
        If _batch.ECitationBatch Then
            If BatchInfo1.IsOfficerSigVisible Then
                ECitationGrid1.SetOffAllRowsVerified()
            Else
                ECitationGrid1.SetOffVerifyEditablitity(True)
            End If
            Return ECitationGrid1.AllOffRowsVerified
        End If
        If BatchInfo1.IsOfficerSigVisible Then
            CitationGrid1.SetOffAllRowsVerified()
        Else
            CitationGrid1.SetOffVerifyEditablitity(True)
        End If
        Return CitationGrid1.AllOffRowsVerified
    End Function

    ''' <summary>
    ''' Three states: magistrate signature visible sets all magistrate checks; officer signature
    ''' only makes the magistrate column editable; neither locks it. The result is whether every row
    ''' is magistrate-verified.
    ''' </summary>
    Public Function CanMagistrateSign() As Boolean
        If _batch.ECitationBatch Then
            If BatchInfo1.IsMagistrateSigVisible Then
                ECitationGrid1.SetMagAllRowsVerified()
            ElseIf BatchInfo1.IsOfficerSigVisible Then
                ECitationGrid1.SetMagVerifyEditablitity(True)
            Else
                ECitationGrid1.SetMagVerifyEditablitity(False)
            End If
            Return ECitationGrid1.AllMagRowsVerified
        End If
        If BatchInfo1.IsMagistrateSigVisible Then
            CitationGrid1.SetMagAllRowsVerified()
        ElseIf BatchInfo1.IsOfficerSigVisible Then
            CitationGrid1.SetMagVerifyEditablitity(True)
        Else
            CitationGrid1.SetMagVerifyEditablitity(False)
        End If
        Return CitationGrid1.AllMagRowsVerified
    End Function

    ''' <summary>
    ''' Excluding and re-including is possible only in eCitation batches not yet signed by the
    ''' magistrate. Every other case disables Delete.
    ''' </summary>
    Public Sub CheckToEnableDelete()
        If Not _batch Is Nothing AndAlso _batch.ECitationBatch AndAlso Not BatchInfo1.IsMagistrateSigVisible Then
            Toolbars.DeleteCitation.SharedProps.Enabled = True
        Else
            Toolbars.DeleteCitation.SharedProps.Enabled = False
        End If
    End Sub

#End Region

#Region "Batch Display"

    ''' <summary>
    ''' Shows a loaded batch: info panel, branch, empty viewer, and the grid filled from the batch's
    ''' citations.
    ''' </summary>
    Private Sub ShowUploadedBatch()
        BatchInfo1.Batch = _batch
        BatchInfo1.SetBranch(_batch.CountyBranchID)
        ImageViewer1.Images = Nothing
        scMain.Visible = True
        AdjustDisplayForBatch(False)
    End Sub

    ''' <summary>
    ''' Puts the right grid into the left panel's second pane. eCitation batches hide the image pane
    ''' and get verification states from the sworn flags. Ordinary batches either start an empty
    ''' grid (createNew) or load the citations. Their edit rules apply only when officer selection
    ''' is on: sworn locks citations; unsworn with ID 0 allows editing citations with both verify
    ''' columns locked; unsworn saved batches lock citations and open officer verification.
    ''' </summary>
    Private Sub AdjustDisplayForBatch(ByVal createNew As Boolean)
        If _batch.ECitationBatch Then
            scMain.Panel2Collapsed = True
            ' The pane is cleared first so switching between batch types never leaves both grids
            ' hosted.
            scLeft.Panel2.Controls.Clear()
            scLeft.Panel2.Controls.Add(ECitationGrid1)
            ECitationGrid1.Dock = DockStyle.Fill
            ECitationGrid1.Visible = True
            CitationGrid1.Visible = False
            ECitationGrid1.LoadCitations(_batch.Citations)
            If _batch.OfficerSworn Then
                ECitationGrid1.SetOffAllRowsVerified()
                ECitationGrid1.SetMagVerifyEditablitity(True)
                If _batch.MagistrateSworn Then
                    ECitationGrid1.SetMagAllRowsVerified()
                End If
            Else
                ECitationGrid1.SetOffVerifyEditablitity(True)
                ECitationGrid1.SetMagVerifyEditablitity(False)
            End If
        Else
            scMain.Panel2Collapsed = False
            scLeft.Panel2.Controls.Clear()
            scLeft.Panel2.Controls.Add(ugbCitations)
            CitationGrid1.Dock = DockStyle.Fill
            CitationGrid1.Visible = True
            ECitationGrid1.Visible = False
            If createNew Then
                CitationGrid1.StartNewBatch()
            Else
                CitationGrid1.LoadCitations(_batch.Citations)
            End If
            If CSTGlobal.Globals.Settings.CSTSelectOfficer Then
                If _batch.OfficerSworn Then
                    CitationGrid1.SetOffAllRowsVerified()
                    CitationGrid1.SetCitationEditability(False)
                    CitationGrid1.SetMagVerifyEditablitity(True)
                    If _batch.MagistrateSworn Then
                        CitationGrid1.SetMagAllRowsVerified()
                    End If
                Else
                    If _batch.BatchID = 0 Then
                        CitationGrid1.SetCitationEditability(True)
                        CitationGrid1.SetOffVerifyEditablitity(False)
                        CitationGrid1.SetMagVerifyEditablitity(False)
                    Else
                        CitationGrid1.SetCitationEditability(False)
                        CitationGrid1.SetOffVerifyEditablitity(True)
                        CitationGrid1.SetMagVerifyEditablitity(False)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Loading is set only for the duration of the scan call. Afterwards the count is refreshed and
    ''' the grid starts editing the first data row whose column 2 is empty, so the operator can type
    ''' a missing number. Row -1 clears the selection first.
    ''' </summary>
    Private Sub ScanPage(ByVal multiPage As Boolean)
        CitationGrid1.Loading = True
        Scan1.ScanDocument(multiPage, ScanUI, ScanDuplex)

        CitationGrid1.Loading = False
        UpdateCitationCount()
        CitationGrid1.cg.Focus()
        CitationGrid1.cg.Row = -1
        For Each r As C1.Win.C1FlexGrid.Row In CitationGrid1.cg.Rows
            If r.Index >= CitationGrid1.cg.Rows.Fixed Then
                If (r(2) Is Nothing OrElse r(2).ToString.Trim.Length = 0) Then
                    CitationGrid1.cg.Row = r.Index
                    CitationGrid1.cg.StartEditing()
                    Exit For
                End If
            End If
        Next
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Both branches do the same for their grid. The header shows a count only when a target is set
    ''' and rows exist, and turns red when the count differs. Example: target 20 with 18 rows shows
    ''' "Citations (18)" in red; 20 rows shows it in the normal blue.
    ''' </summary>
    Private Sub UpdateCitationCount()
        If Not _batch Is Nothing AndAlso _batch.ECitationBatch Then

            ' The disposed checks stop the header update from touching a grid that is being torn
            ' down.
            If Not ECitationGrid1.cg.IsDisposed AndAlso Not ECitationGrid1.cg.Disposing Then
                Dim x As Integer = 0
                x = ECitationGrid1.cg.Rows.Count - ECitationGrid1.cg.Rows.Fixed
                If x = 0 OrElse Not UseTargetCount Then
                    ugbCitations.Text = "Citations"
                    ugbCitations.HeaderAppearance.ForeColor = Color.FromArgb(21, 66, 139)
                Else
                    ugbCitations.Text = String.Format("Citations ({0})", x)
                    If x <> targetcount Then
                        ugbCitations.HeaderAppearance.ForeColor = Color.Red
                    Else
                        ugbCitations.HeaderAppearance.ForeColor = Color.FromArgb(21, 66, 139)
                    End If
                End If
            End If
        Else
            If Not CitationGrid1.cg.IsDisposed AndAlso Not CitationGrid1.cg.Disposing Then
                Dim x As Integer = 0
                x = CitationGrid1.cg.Rows.Count - CitationGrid1.cg.Rows.Fixed
                If x = 0 OrElse Not UseTargetCount Then
                    ugbCitations.Text = "Citations"
                    ugbCitations.HeaderAppearance.ForeColor = Color.FromArgb(21, 66, 139)
                Else
                    ugbCitations.Text = String.Format("Citations ({0})", x)
                    If x <> targetcount Then
                        ugbCitations.HeaderAppearance.ForeColor = Color.Red
                    Else
                        ugbCitations.HeaderAppearance.ForeColor = Color.FromArgb(21, 66, 139)
                    End If
                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' Display for a newly created temp batch: the branch label comes from SelectedBranch (blank if
    ''' none), toolbars enter BatchStarted, and the grid starts empty.
    ''' </summary>
    Private Sub SetupDisplay()
        ImageViewer1.Images = Nothing
        scMain.Visible = True
        BatchInfo1.Batch = _batch
        If Not _batch Is Nothing Then
            If Not SelectedBranch Is Nothing Then
                BatchInfo1.lblBranch.Text = SelectedBranch.CountyBranchDisplay
            Else
                BatchInfo1.lblBranch.Text = String.Empty
            End If
        Else
            BatchInfo1.lblBranch.Text = String.Empty
        End If
        Toolbars.SetupToolbars(Toolbars.ToolbarOptions.BatchStarted)
        AdjustDisplayForBatch(True)
    End Sub

#Region " Target count for citations "

    ''' <summary>
    ''' Meaningful only while UseTargetCount is True. TryParse in the Validating handler overwrites
    ''' it.
    ''' </summary>
    Private targetcount As Integer = 0
    Private UseTargetCount As Boolean = False

    ''' <summary>
    ''' An empty box turns the target off. Text is trimmed, then must be digits only, then must fit
    ''' Int32. Example: "99999999999" passes the digit check but fails TryParse, so focus stays in
    ''' the box. A minus sign or inner space fails the digit check, so negative targets are never
    ''' accepted.
    ''' </summary>
    Private Sub txtTargetCount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTargetCount.Validating
        If txtTargetCount.Text.Length = 0 Then
            UseTargetCount = False
        Else
            If IsPlainNumeric(txtTargetCount.Text.Trim) Then
                If Not Int32.TryParse(txtTargetCount.Text.Trim, targetcount) Then
                    MessageBox.Show("Please enter an integer", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    txtTargetCount.Focus()
                    txtTargetCount.SelectAll()
                Else
                    UseTargetCount = True
                    UpdateCitationCount()
                End If
            Else
                MessageBox.Show("Please enter an integer", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                txtTargetCount.Focus()
                txtTargetCount.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each character is wrapped in spaces and looked up in the space-padded digit list, so only
    ''' ASCII 0-9 match. An early Exit For leaves intCount at the failing index. Example: "12a"
    ''' stops at 2, which is not greater than 2, so the result is False; "123" finishes with
    ''' intCount 3, so it is True. Empty input is False.
    ''' </summary>
    Private Function IsPlainNumeric(ByVal sText As String) As Boolean
        'Checks to see if a string contains a numeric value
        'Returns : Boolean

        Dim sNumeric As String
        Dim blnFlag As Boolean
        Dim intCount As Integer

        If sText.Length = 0 Then
            blnFlag = False
        Else

            sNumeric = " 0 1 2 3 4 5 6 7 8 9 "
            For intCount = 0 To sText.Length - 1
                If sNumeric.Contains(String.Format(" {0} ", sText.Substring(intCount, 1))) = False Then
                    blnFlag = False
                    Exit For
                End If
            Next intCount

            If intCount > sText.Length - 1 Then
                blnFlag = True
            End If
        End If

        Return blnFlag
    End Function

#End Region

    Public Sub New()
        MyBase.New()
        Me.Initialize()
    End Sub

    ''' <summary>
    ''' The global data layer is set before the components are built. PrintBatchSummary later reads
    ''' it from CSTGlobal.DataLayer.
    ''' </summary>
    Public Sub New(ByRef datalayer As FENRIZA.Court.Business.CourtDataLayer)
        MyBase.New()
        CSTGlobal.DataLayer = datalayer
        Me.Initialize()
    End Sub

    ''' <summary>
    ''' Both constructors end here. Toolbars.Main is assigned before Load runs SetupToolbars. The
    ''' bCitation.FoundBarcode event is shared, so its handler holds this form and is removed again
    ''' on Disposed.
    ''' </summary>
    Private Sub Initialize()
        InitializeComponent()
        CitationGrid1.Connectionstring = CSTGlobal.Database.GetConnectionStringFull
        ECitationGrid1.ConnectionString = CSTGlobal.Database.GetConnectionStringFull
        Toolbars.Main = utmMain
        AddHandler ECitationGrid1.ShowCase, AddressOf CitationGrid1_ShowCase
        AddHandler bCitation.FoundBarcode, AddressOf BarCodeFound_Raised
    End Sub

    ''' <summary>
    ''' Disposes the code-created eCitation grid and detaches the handlers added in Initialize,
    ''' including the shared bCitation event that would otherwise keep the form referenced.
    ''' </summary>
    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _citation = Nothing
        CitationGrid1 = Nothing

        If Not ECitationGrid1 Is Nothing Then
            ECitationGrid1.Dispose()
            RemoveHandler ECitationGrid1.ShowCase, AddressOf CitationGrid1_ShowCase
        End If
        ECitationGrid1 = Nothing
        RemoveHandler bCitation.FoundBarcode, AddressOf BarCodeFound_Raised
    End Sub

    ''' <summary>
    ''' Passed to Scan1.ScanDocument on each scan; the Scan UI tool toggles it through SetScanUI.
    ''' </summary>
    Dim ScanUI As Boolean = False
    ''' <summary>
    ''' Created here rather than by the designer. AdjustDisplayForBatch docks it into the left panel
    ''' only for eCitation batches.
    ''' </summary>
    Dim ECitationGrid1 As New ECitationGrid
End Class
