' Drives a TWAIN scanner and turns each scanned page into an image for the rest of the
' application. ScanDocument opens the device, picks a non-WIA source, applies duplex, saved or
' barcode-oriented capability settings, and starts the session. The device then calls
' twainDevice_Scanned once per page. That handler drops blank pages when duplex is on, reads
' barcodes that mark document separators or case docket numbers, and writes a compressed TIFF temp
' file that it loads and passes to a delegate or event. Callbacks registered through the
' Set...Delegate methods take precedence over the matching events, and LastPageScanned fires once
' no transfers remain.
Imports Drarivan.ImagXpressSdk
Imports Drarivan.BarcodeXpressSdk
Imports System.IO
Imports System.Drawing.Imaging
Imports DrarivanTwainBridge
Imports FENRIZA.Court.Business

Public Class Scan
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents IXP As Drarivan.ImagXpressSdk.ImagXpress
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.IXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
    End Sub


    ''' <summary>
    ''' Designer constructor: runs the parameterless constructor for all device setup, then
    ''' registers with the container so that disposing the container also disposes this component.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Recorded from the last ScanDocument call and only read back through MultiPage; nothing in
    ''' this class changes scanning behavior based on it.
    ''' </summary>
    Private _multipage As Boolean
    Private _showUI As Boolean
    ''' <summary>
    ''' Callbacks: when one is set, the page handler calls it instead of raising the matching event,
    ''' so setting a delegate silences that event.
    ''' </summary>
    Private _delNewDoc As NewDocument = Nothing
    Private _delNewPage As PageScanned = Nothing
    Private _delnewCasedocket As NewCaseDocket = Nothing
    Private _checkForBarcodes As Boolean = False
    ''' <summary>
    ''' UseScanFunctions wires this helper in as the page handler; it also receives
    ''' HandleLastPageScanned when the final page arrives.
    ''' </summary>
    Private _scanFunctions As New cScanFunctions
    Private _useScanFunctions As Boolean = False

    ''' <summary>
    ''' Single device instance created in the constructor and reused across scans; its Scanned event
    ''' feeds twainDevice_Scanned.
    ''' </summary>
    Private twainDevice As DrarivanTwainBridge.ITwainDevice

    Private disposed As Boolean = False

#Region " Events "

#Region "Event Declarations"
    
    ''' <summary>
    ''' Raised with a page image that is disposed as soon as handlers return, so a subscriber that
    ''' keeps the page must copy it.
    ''' </summary>
    Friend Event PageScanned(ByVal sender As System.Drawing.Image, ByVal e As EventArgs)
    Friend Event GetCurrentImage(ByRef sender As Image, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised only for native SEH failures in ScanDocument; other failures just make it return
    ''' False.
    ''' </summary>
    Friend Event ScanningError(ByVal sender As Exception, ByVal e As EventArgs)
    Friend Event NewDocumentDetected(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Raised once PendingTransfers reaches zero, including when that final page was dropped as
    ''' blank.
    ''' </summary>
    Friend Event LastPageScanned(ByVal sender As Object, ByVal e As EventArgs)


#End Region

#End Region

    ''' <summary>
    ''' Set by SetScanDuplex; when True, each incoming page is checked for blankness and blank ones
    ''' are discarded.
    ''' </summary>
    Dim _scanduplex As Boolean = False
    ''' <summary>
    ''' Paths of temp TIFF files written per page; DeleteTempFiles empties it after each page and on
    ''' disposal.
    ''' </summary>
    Dim TempList As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Creates the image toolkit, registers licenses, and gets a TWAIN device whose 32-bit mode
    ''' follows cGlobal.Force32BitScanning; the device UI starts hidden and ScanDocument later sets
    ''' it from ShowUI.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        IXP.Licensing.UnlockRuntime(0, 0, 0, 0)
        IXP.Licensing.LicenseEditionChoice = LicenseEditionType.ImagXpressProfessional

        InitAbcPdf()

        If twainDevice Is Nothing Then
            twainDevice = DrarivanTwainBridge.TwainDeviceAccess.GetTwainDevice(cGlobal.Force32BitScanning)
            twainDevice.ShowUserInterface = False
            ' Every page the device delivers comes back through this handler, so it must be
            ' attached before any StartSession call.
            AddHandler twainDevice.Scanned, AddressOf twainDevice_Scanned
        End If


    End Sub

    Private Sub InitAbcPdf()
        WebSupergoo.ABCpdf11.XSettings.InstallRedistributionLicense("YOUR-ABCPDF-LICENSE-KEY")
    End Sub

    Public ReadOnly Property ScanFunctions() As cScanFunctions
        Get
            Return _scanFunctions
        End Get
    End Property

    ''' <summary>
    ''' Switching on routes pages to ScanFunctions.HandlePageScanned; switching off clears the page
    ''' delegate so PageScanned is raised instead. This shares the delegate field with
    ''' SetNewPageDelegate, so whichever is set last wins.
    ''' </summary>
    Public Property UseScanFunctions() As Boolean
        Get
            Return _useScanFunctions
        End Get
        Set(ByVal Value As Boolean)
            _useScanFunctions = Value

            If _useScanFunctions = True Then
                SetNewPageDelegate(AddressOf ScanFunctions.HandlePageScanned)
            Else
                SetNewPageDelegate(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every ScanDocument call overwrites this from its ScanningBarcodes argument, so setting it
    ''' directly only lasts until the next scan.
    ''' </summary>
    Public Property CheckForBarcodes() As Boolean
        Get
            Return _checkForBarcodes
        End Get
        Set(ByVal Value As Boolean)
            _checkForBarcodes = Value
        End Set
    End Property

    Public ReadOnly Property MultiPage() As Boolean
        Get
            Return _multipage
        End Get
    End Property

    Public Property ShowUI() As Boolean
        Get
            Return _showUI
        End Get
        Set(ByVal Value As Boolean)
            _showUI = Value
        End Set
    End Property

    ''' <summary>
    ''' When set, a separator barcode calls this delegate instead of raising NewDocumentDetected.
    ''' </summary>
    Public Sub SetNewDocumentDelegate(ByVal pdelNewdocument As NewDocument)
        _delNewDoc = pdelNewdocument
    End Sub

    Public Sub SetNewPageDelegate(ByVal pdelNewPage As PageScanned)
        _delNewPage = pdelNewPage
    End Sub
    ''' <summary>
    ''' Receives the number parsed from a prefixed barcode; there is no event fallback, so if it is
    ''' unset such barcodes are ignored.
    ''' </summary>
    Public Sub SetNewCasedocketDelegate(pdelNewCaseDocket As NewCaseDocket)
        _delnewCasedocket = pdelNewCaseDocket
    End Sub

    ''' <summary>
    ''' Returns False when no source is found, the settings dialog is cancelled or any exception
    ''' occurs, and True once StartSession returns; pages then arrive through twainDevice_Scanned.
    ''' Finally closes the session on every path, including early returns.
    ''' </summary>
    Public Function ScanDocument(ByVal multipage As Boolean, Optional ByVal ScanningBarcodes As Boolean = False, Optional ByVal scanDuplex As Boolean = False) As Boolean
        CheckForBarcodes = ScanningBarcodes
        Dim returnvalue As Boolean = True
        _multipage = multipage

        Dim DS As DrarivanTwainBridge.DataSourceCollection = Nothing
        Try
            twainDevice.OpenDataSourceManager()
            DS = New DrarivanTwainBridge.DataSourceCollection(twainDevice)
            If DS.Count = 0 Then
                MessageBox.Show("Cannot Scan.  No Scanner attached/detected.", "No Scanner Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            twainDevice.ShowUserInterface = _showUI
            ' The user preference picks buffered memory transfer over native transfer.
            twainDevice.TransferMode = If(CourtGlobal.Globals.UserPreferences.UseBufferTransferMethod, DrarivanTwainBridge.TransferMode.TwsxMemory, DrarivanTwainBridge.TransferMode.TwsxNative)
            twainDevice.SetAlignment()

            Dim sourceName As String

            ' When the default source is WIA, scan from the highest-index non-WIA source instead;
            ' if every source is WIA the current one stays. Example: sources "A", "WIA B", "WIA C"
            ' with current 2 walks i=2, 1, 0 and selects 0.
            If DS(DS.Current).ToUpper.StartsWith("WIA") Then
                For i As Integer = DS.Count - 1 To 0 Step -1
                    If Not DS.Item(i).ToUpper.StartsWith("WIA") Then
                        DS.Current = i
                        Exit For
                    End If
                Next
            End If
            ' The capabilities below are set after the session opens, on the source chosen above.
            twainDevice.OpenSession()

            SetScanDuplex(scanDuplex)
            sourceName = DS(DS.Current)


            ' One particular source gets the application's own settings dialog instead of the
            ' driver UI, and its choices are loaded from the settings file the dialog reports;
            ' cancelling the dialog aborts the scan. Without UI, that source's saved settings file
            ' is applied silently.
            If ShowUI Then
                If sourceName.ToUpper = "CANON DR-3080CII TWAIN" Then
                    Using f As New frmScanUI(sourceName.ToUpper)
                        Dim result = f.ShowDialog
                        If result = System.Windows.Forms.DialogResult.OK Then
                            SetTwainSettings(f.CurrentScannerSettingPath)
                        Else
                            Return False
                        End If
                    End Using
                Else
                    twainDevice.ShowUserInterface = ShowUI
                End If
            Else
                If sourceName.ToUpper = "CANON DR-3080CII TWAIN" Then
                    SetTwainSettings(frmScanUI.ScannerSettingPath(sourceName, AppDomain.CurrentDomain.BaseDirectory))
                End If
                twainDevice.ShowUserInterface = ShowUI
            End If

            ' Applied after any saved settings, so for barcode scans these pixel type and
            ' resolution values override the file's.
            If ScanningBarcodes Then
                SetPixelTypeAndResolutionForBarcodes(sourceName)
            End If

            twainDevice.StartSession()

        Catch ex As System.Runtime.InteropServices.SEHException
            Dim sourceName As String = "(Unknown Device)"

            Try
                sourceName = DS(DS.Current)
            Catch

            End Try
            Dim errorEx As New InvalidOperationException("Could not Scan from """ & sourceName & """: " & ex.Message, ex)
            RaiseEvent ScanningError(errorEx, EventArgs.Empty)
            Return False
        Catch ex As OperationCancelledException
            returnvalue = False
        Catch ex As Exception
            returnvalue = False
        Finally
            If twainDevice IsNot Nothing Then twainDevice.CloseSession()
        End Try
        Return returnvalue
    End Function

    ''' <summary>
    ''' Each capability is set only when the device reports it supported. Any failure is shown to
    ''' the user and swallowed, so the scan proceeds with whatever was already applied. Both
    ''' resolution axes end up at 300 whatever the source name.
    ''' </summary>
    Private Sub SetPixelTypeAndResolutionForBarcodes(ByVal source As String)
        Try

            If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapPixelType) Then
                Dim pixType As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapPixelType)
                pixType.Value = 0   'bit
                twainDevice.SetCapability(pixType)
            End If

            If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapBitDepth) Then
                Dim bitdepth As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapBitDepth)
                bitdepth.Value = CType(0, Single)
                twainDevice.SetCapability(bitdepth)
            End If

            If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapXResolution) Then
                Dim xres As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapXResolution)
                If source.ToUpper.Contains("6130") Then
                    xres.Value = CType(300, Single)
                Else
                    xres.Value = CType(300, Single)
                End If
                twainDevice.SetCapability(xres)
            End If

            If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapYResolution) Then
                Dim yres As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapYResolution)
                If source.ToUpper.Contains("6130") Then
                    yres.Value = CType(300, Single)
                Else
                    yres.Value = CType(300, Single)
                End If
                twainDevice.SetCapability(yres)
            End If
        Catch ex As DrarivanTwainBridge.TwainException
            CourtGlobal.ShowError(ex, String.Format("Scanning error occurred, {0}", ex.ToString))
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Stores the choice for blank-page detection even when the device lacks the duplex capability,
    ''' so blank-page filtering can be on without duplex hardware. The UI flag is saved and restored
    ''' around the capability call.
    ''' </summary>
    Public Sub SetScanDuplex(Optional ByVal settingvalue As Boolean = False)

        _scanduplex = settingvalue
        Dim origshow As Boolean = twainDevice.ShowUserInterface
        Dim DUPLEX As DrarivanTwainBridge.AdvancedCapability = DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled

        If twainDevice.IsCapabilitySupported(DUPLEX) Then
            Dim duplexCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
            duplexCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled)
            duplexCap.Value = If(settingvalue, 1, 0)

            twainDevice.SetCapability(duplexCap)
        End If
        twainDevice.ShowUserInterface = origshow
    End Sub

    ''' <summary>
    ''' Shows the source picker; cancelling surfaces as an SEHException, which is ignored.
    ''' </summary>
    Public Sub SelectScanner()
        Try
            twainDevice.SelectSource()
        Catch ex As System.Runtime.InteropServices.SEHException
            'This Exception occures when its cancelled
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the first line, split on "|", and applies fields by position: pixel type, paper
    ''' size, resolution, brightness, contrast, duplex. Extra fields are ignored, and a missing file
    ''' changes nothing. Example "Grayscale|Letter|200|10|5|Duplex" sets gray, the 8.5x11 size, 200
    ''' on both axes, brightness 10, contrast 5 and duplex on.
    ''' </summary>
    Private Sub SetTwainSettings(ByVal settingPath As String)
        If File.Exists(settingPath) Then
            Dim values As String()
            Using sr As New StreamReader(settingPath)
                values = Split(sr.ReadLine(), "|")
            End Using
            For i As Integer = 0 To values.Length - 1
                Select Case i
                    Case 0 'Pixel Type/Bit Depth
                        Dim pixtype As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapPixelType
                        If twainDevice.IsCapabilitySupported(pixtype) Then
                            Dim PixelTypeCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            PixelTypeCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapPixelType)
                            Select Case values(i)
                                Case "24-bit Color"
                                    PixelTypeCap.Value = CType(2, Single)  'RGB
                                Case "Black and White"
                                    PixelTypeCap.Value = CType(0, Single)  'BW
                                Case "Grayscale"
                                    PixelTypeCap.Value = CType(1, Single)  'Gray
                            End Select
                            twainDevice.SetCapability(PixelTypeCap)
                        End If
                    Case 1 'Paper Size
                        Dim papersize As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapSupportedSizes
                        If twainDevice.IsCapabilitySupported(papersize) Then
                            Dim PaperSizeCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            PaperSizeCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapSupportedSizes)
                            ' Any text other than "Letter" selects the 8.5x14 size.
                            If values(i) = "Letter" Then     '8.5x11
                                PaperSizeCap.Value = CType(3, Single)
                            Else       '8.5x14 
                                PaperSizeCap.Value = CType(4, Single)
                            End If
                            twainDevice.SetCapability(PaperSizeCap)
                        End If
                    Case 2 'Resolution
                        ' Implicit String-to-Integer conversion, as for brightness and contrast
                        ' below; a non-numeric field throws, and ScanDocument's general catch
                        ' turns that into False.
                        Dim resolution As Integer = values(i)
                        Dim XResCapability As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapXResolution
                        If twainDevice.IsCapabilitySupported(XResCapability) Then
                            Dim XResolutionCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            XResolutionCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapXResolution)
                            XResolutionCap.Value = CType(resolution, Single)
                            twainDevice.SetCapability(XResolutionCap)
                        End If
                        Dim YResolutionCapability As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapYResolution
                        If twainDevice.IsCapabilitySupported(YResolutionCapability) Then
                            Dim YResolutionCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            YResolutionCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapYResolution)
                            YResolutionCap.Value = CType(resolution, Single)
                            twainDevice.SetCapability(YResolutionCap)
                        End If
                    Case 3 'Brightness
                        Dim brightness As Integer = values(i)
                        Dim brightnessCapability As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapBrightness
                        If twainDevice.IsCapabilitySupported(brightnessCapability) Then
                            Dim brightnessCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            brightnessCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapBrightness)
                            brightnessCap.Value = CType(brightness, Single)
                            twainDevice.SetCapability(brightnessCap)
                        End If
                    Case 4 'Contrast
                        Dim contrast As Integer = values(i)
                        Dim contrastCapability As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapContrast
                        If twainDevice.IsCapabilitySupported(contrastCapability) Then
                            Dim contrastCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            contrastCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapContrast)
                            contrastCap.Value = CType(contrast, Single)
                            twainDevice.SetCapability(contrastCap)
                        End If
                    Case 5 'Duplex
                        Dim DUPLEX As DrarivanTwainBridge.AdvancedCapability = DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled
                        If twainDevice.IsCapabilitySupported(DUPLEX) Then
                            Dim duplexCap As DrarivanTwainBridge.CapabilityContainerOneValueFloat
                            duplexCap = New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled)
                            ' Only the exact text "Duplex" enables it. This runs after
                            ' SetScanDuplex in ScanDocument, so it can override the device setting
                            ' while _scanduplex keeps the argument value.
                            If values(i) = "Duplex" Then
                                duplexCap.Value = 1
                            Else
                                duplexCap.Value = 0
                            End If
                            twainDevice.SetCapability(duplexCap)
                        End If
                End Select
            Next


        End If
    End Sub
   
    ''' <summary>
    ''' Runs once per transferred page with e.ScannedImage as a file path; an empty or missing path
    ''' is ignored entirely, including the last-page signal.
    ''' </summary>
    Public Sub twainDevice_Scanned(ByVal sender As System.Object, ByVal e As DrarivanTwainBridge.ScannedEventArgs)

        If Not String.IsNullOrWhiteSpace(e.ScannedImage) _
            AndAlso File.Exists(e.ScannedImage) Then

            Dim cpage As Image = Nothing
            Try
                ' Works on a copy held by the processor; both Using blocks end before Finally
                ' deletes the source file.
                Using ix As ImageX = ImageX.FromFile(IXP, e.ScannedImage)

                    Using iP As New Processor(IXP)
                        iP.Image = ix.Copy
                        If _scanduplex Then
                            Try
                                ' Detection errors are ignored, leaving BlankPageDetected as the
                                ' processor reports it.
                                iP.DocumentBlankPageDetect(CourtGlobal.Globals.Settings.DuplexScanning_Margin, CourtGlobal.Globals.Settings.DuplexScanning_MinObjectDimension, CourtGlobal.Globals.Settings.DuplexScanning_GapFill, CourtGlobal.Globals.Settings.DuplexScanning_IgnoreBorder)
                            Catch

                            End Try
                            ' Blank pages are dropped without delivery. If one is the last
                            ' transfer, LastPageScanned is raised here because Return skips the
                            ' raise after the Try, while Finally still deletes files and calls
                            ' HandleLastPageScanned.
                            If iP.BlankPageDetected Then
                                If e.PendingTransfers = 0 Then
                                    RaiseEvent LastPageScanned(Me, EventArgs.Empty)
                                End If
                                Return
                            End If
                        End If

                        iP.BackgroundColor = Color.White

                        Dim bcodes() As String = Nothing
                        If CheckForBarcodes Then
                            bcodes = BarcodeDetected(iP.Image)
                        End If

                        Dim bnewdoc As Boolean = True
                        If (bcodes IsNot Nothing) Then
                            For Each bcode As String In bcodes
                                If (bcode.Length > 0) Then
                                    ' The separator match ignores case, asterisks and hyphens:
                                    ' "*NEW-DOCUMENT*" becomes "NEWDOCUMENT" and matches. A
                                    ' separator page is not delivered as a page, and later
                                    ' barcodes are not checked.
                                    If (String.Compare(bcode.Replace("*", "").Replace("-", ""), "newdocument", True) = 0) Then
                                        If (_delNewDoc IsNot Nothing) Then
                                            _delNewDoc()
                                        Else
                                            RaiseEvent NewDocumentDetected(Me, EventArgs.Empty)
                                        End If
                                        bnewdoc = False
                                        Exit For
                                    ElseIf bcode.StartsWith("FENRIZA") Then
                                        Dim docID As Integer = 0
                                        If bcode.Length > 0 AndAlso Int32.TryParse(bcode.Replace("FENRIZA", "").Trim(), docID) Then
                                            If _delnewCasedocket IsNot Nothing Then
                                                _delnewCasedocket(docID)

                                            End If
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next

                            Array.Clear(bcodes, 0, bcodes.Length)
                            Array.Resize(Of String)(bcodes, 0)
                            bcodes = Nothing
                        End If

                        ' The page is re-encoded as TIFF, compressed per the
                        ' RetainReceivedImageFormat setting, written to a temp file and loaded
                        ' from there, so the delivered Image is file-backed and its path is
                        ' tracked in TempList.
                        If bnewdoc Then
                            Using str As New MemoryStream
                                iP.Image.SaveStream(str, ImageXFormat.Tiff)

                                Dim outputBytes = FENRIZA.Shared.ImageManipulation.ImageHelper.CompressTiff(str, CourtGlobal.Globals.Settings.RetainReceivedImageFormat)
                                Dim tempfile As String = System.IO.Path.GetTempFileName
                                IO.File.WriteAllBytes(tempfile, outputBytes)

                                TempList.Add(tempfile)

                                cpage = Image.FromFile(tempfile)
                                Array.Resize(outputBytes, 0)

                                ' The page delegate replaces the event; handlers must finish with
                                ' cpage before returning because Finally disposes it.
                                If (_delNewPage IsNot Nothing) Then
                                    _delNewPage(cpage)
                                Else
                                    RaiseEvent PageScanned(cpage, EventArgs.Empty)
                                End If
                            End Using
                        End If
                    End Using
                End Using

            Catch ex As Exception
                ' Any failure flags the scanned event args as cancelled and is otherwise
                ' swallowed.
                e.Cancel = True
            Finally
                Try
                    File.Delete(e.ScannedImage)
                Catch

                End Try
                ' ScanFunctions hears about the last page before LastPageScanned is raised below.
                If e.PendingTransfers = 0 AndAlso UseScanFunctions = True Then
                    ScanFunctions.HandleLastPageScanned()
                End If
                ' Disposed before DeleteTempFiles because Image.FromFile keeps its file locked
                ' until disposal.
                If cpage IsNot Nothing Then
                    cpage.Dispose()
                    cpage = Nothing
                End If

                DeleteTempFiles()
            End Try

            ' Reached after success and after swallowed errors, but not after the blank-page
            ' return.
            If e.PendingTransfers = 0 Then
                RaiseEvent LastPageScanned(Me, EventArgs.Empty)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Makes two passes over the list, newest first. A file that fails to delete stays listed and
    ''' is retried in the second pass and on later calls.
    ''' </summary>
    Private Sub DeleteTempFiles()
        If (TempList IsNot Nothing) Then
            For x As Integer = 1 To 2
                For i As Integer = TempList.Count - 1 To 0 Step -1
                    Try
                        File.Delete(TempList(i))
                        TempList.RemoveAt(i)
                    Catch
                    End Try
                Next
            Next
        End If
    End Sub
   
    ''' <summary>
    ''' Returns every decoded value in reader order, or an empty array when nothing is found or both
    ''' analysis attempts fail; it never returns Nothing. A new reader is created and licensed for
    ''' each page.
    ''' </summary>
    Private Function BarcodeDetected(ByVal img As ImageX) As String()
        Dim retlist As New List(Of String)
        Using bcXpress As New Drarivan.BarcodeXpressSdk.BarcodeXpress
            bcXpress.Licensing.UnlockRuntime(0, 0, 0, 0)

            Dim bcodetypes As Array = SetBarcodeType()
            Dim rgImage As IntPtr
            Dim bcresults As Drarivan.BarcodeXpressSdk.Result() = Nothing

            bcXpress.reader.BarcodeTypes = bcodetypes
            Dim rect As New Rectangle(0, 0, 0, 0)
            bcXpress.reader.Area = rect

            ' Unmanaged DIB handle, released with FreeHGlobal at the end of the Using block.
            rgImage = img.ToHdib(False)
            Dim bitsPixel As Integer = img.ImageXData.BitsPerPixel

            ' If reading from the DIB throws, the same image is retried as a Bitmap; a second
            ' failure leaves no results.
            Try
                bcresults = bcXpress.reader.Analyze(rgImage)

            Catch

                Try
                    Using bmp As Bitmap = img.ToBitmap(False)
                        bcresults = bcXpress.reader.Analyze(bmp)
                    End Using
                Catch

                End Try

            End Try

            Dim bresults As Drarivan.BarcodeXpressSdk.Result = Nothing

            If bcresults IsNot Nothing AndAlso (bcresults.Length > 0) Then

                For i As Integer = 0 To (bcresults.Length - 1)
                    bresults = CType(bcresults.GetValue(i), Drarivan.BarcodeXpressSdk.Result)
                    retlist.Add(bresults.BarcodeValue)
                Next
            End If


            If (bcresults IsNot Nothing) Then
                Array.Clear(bcresults, 0, bcresults.Length)
                Array.Resize(Of Drarivan.BarcodeXpressSdk.Result)(bcresults, 0)
                bcresults = Nothing
            End If

            Runtime.InteropServices.Marshal.FreeHGlobal(rgImage)

        End Using
        Return retlist.ToArray
    End Function

    ''' <summary>
    ''' Builds a two-element array (upper bound barcodeCount = 1) holding UnknownBarcode at index 0
    ''' and Code39Barcode at index 1.
    ''' </summary>
    Private Shared Function SetBarcodeType() As Array
        'define the type of barcodes  
        Dim barcodeCount As Integer = 1
        Dim BCType(barcodeCount) As Drarivan.BarcodeXpressSdk.BarcodeType
        'for the time, showing only two kinds of barcodes 
        barcodeCount = 0
        BCType.SetValue(Drarivan.BarcodeXpressSdk.BarcodeType.UnknownBarcode, barcodeCount)
        BCType.SetValue(Drarivan.BarcodeXpressSdk.BarcodeType.Code39Barcode, barcodeCount + 1)
        barcodeCount = barcodeCount + 1
        Return BCType
    End Function

#Region " IDisposable Support "
    ' IDisposable  
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' IXP and the device are released only on explicit disposal with a container present. Temp
        ' files are deleted on every path, and Finally always disposes the base class.
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()

                    If Not (IXP Is Nothing) Then
                        IXP.Dispose()
                        IXP = Nothing
                    End If
                    If twainDevice IsNot Nothing Then
                        twainDevice.Dispose()
                        twainDevice = Nothing
                    End If
                End If

            End If

            If TempList IsNot Nothing Then
                DeleteTempFiles()
                TempList.Clear()
                TempList = Nothing
            End If

        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point for explicit cleanup: it takes the disposing path, so the device and
    ''' image toolkit are released too.
    ''' </summary>
    Public Overloads Sub Dispose()
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

    Private Sub Scan_LastPageScanned(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LastPageScanned
       
    End Sub

    Private Sub Scan_PageScanned(ByVal sender As System.Drawing.Image, ByVal e As System.EventArgs) Handles Me.PageScanned

    End Sub
End Class
