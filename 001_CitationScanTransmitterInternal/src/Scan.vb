' Drives a TWAIN scanner and turns each scanned page into a bilevel TIFF image that is handed to
' listeners through events. The constructor creates the imaging object and the TWAIN device once
' and hooks the device's Scanned event. ScanDocument opens the data source manager, picks a
' source, sets duplex and other capabilities, and starts the session. Each page then arrives in
' twainDevice_Scanned, is cropped and converted, and is raised through PageScanned. Failures are
' reported as a False return or through the ScanningError event.
Imports Drarivan.ImagXpressSdk
Imports CourtBusiness = FENRIZA.Court.Business

Public Class Scan
    Inherits System.ComponentModel.Component

#Region "Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor so licensing and TWAIN setup run before the
        ' component joins the designer container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base dispose run even if disposing the designer container throws.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.IXP = New Drarivan.ImagXpressSdk.ImagXpress(components)
    End Sub

#End Region

    ''' <summary>
    ''' Imaging context that every ImageX and Processor created in twainDevice_Scanned is bound to;
    ''' it is created by InitializeComponent, so it is Nothing before that call.
    ''' </summary>
    Friend WithEvents IXP As Drarivan.ImagXpressSdk.ImagXpress
    Private _ScanDuplex As Boolean
    Public Property ScanDuplex() As Boolean
        Get
            Return _ScanDuplex
        End Get

        Set(ByVal Value As Boolean)
            _ScanDuplex = Value
        End Set
    End Property

    ''' <summary>
    ''' Setup order matters: InitializeComponent must create IXP before the licensing calls use it,
    ''' and the TWAIN device is created only once for each instance.
    ''' </summary>
    Public Sub New()
        'THIS IS NOW A RUNTIME CREATABLE OBJECT
        Me.ScanDuplex = False

        'Required for Windows.Forms Class Composition Designer support
        InitializeComponent()

        'Note any unlock code for your application will go immediately after the InitializeComponent statement.
        'This includes all runtime developers
        IXP.Licensing.UnlockRuntime(0, 0, 0, 0) 'replace with unlock codes for only a scanning DLL

        'set the licensing level to professional so that DLL's can load.
        'may eventually change to only load the viewing DLL and other pieces
        IXP.Licensing.LicenseEditionChoice = LicenseEditionType.Professional  'do not alter for a runtime twain app

        If twainDevice Is Nothing Then
            ' The factory chooses the device implementation from the global 32-bit scanning flag;
            ' the vendor dialog is hidden here, and ScanDocument decides later whether to show it.
            twainDevice = DrarivanTwainBridge.TwainDeviceAccess.GetTwainDevice(CourtBusiness.cGlobal.Force32BitScanning)

            twainDevice.ShowUserInterface = False
            AddHandler twainDevice.Scanned, AddressOf twainDevice_Scanned
        End If
    End Sub

    ''' <summary>
    ''' Single TWAIN device shared by every method below; ScanDocument opens and closes a session on
    ''' it on each call.
    ''' </summary>
    Private twainDevice As DrarivanTwainBridge.ITwainDevice

    ''' <summary>
    ''' Raised once for each scanned page; the image is disposed as soon as the handlers return, so
    ''' a handler that keeps the page must copy it.
    ''' </summary>
    Friend Event PageScanned(ByVal sender As System.Drawing.Image, ByVal e As System.EventArgs)
    Friend Event GetCurrentImage(ByRef sender As System.Drawing.Image, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Carries the exception in the sender slot; it is raised only for native SEH failures during
    ''' ScanDocument.
    ''' </summary>
    Friend Event ScanningError(ByVal sender As Exception, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Reports the duplex state that SetScanDuplex actually applied, which is False when the device
    ''' lacks the duplex capability.
    ''' </summary>
    Friend Event ScanDuplexSet(ByVal sender As Boolean, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Set from the multipage argument of ScanDocument.
    ''' </summary>
    Private _multipage As Boolean
    Public ReadOnly Property MultiPage() As Boolean
        Get
            Return _multipage
        End Get
    End Property

    ''' <summary>
    ''' Runs for each page the device delivers as a file path. It loads the file, copies it into a
    ''' Processor with a white background, and optionally auto-crops it. It then saves the result as
    ''' a single-page black-and-white CCITT Group 4 TIFF in a temp file, reloads that file as a
    ''' System.Drawing.Image and raises PageScanned. Any failure while processing cancels the rest
    ''' of the scan through e.Cancel.
    ''' </summary>
    Public Sub twainDevice_Scanned(ByVal sender As Object, ByVal e As DrarivanTwainBridge.ScannedEventArgs)
        Try
            ' Empty paths and missing files are skipped silently, with no event and no cancel.
            If String.IsNullOrWhiteSpace(e.ScannedImage) = False Then
                If (System.IO.File.Exists(e.ScannedImage) = True) Then
                    Try
                        Using i As ImageX = ImageX.FromFile(IXP, e.ScannedImage)
                            Using pp As New Processor(IXP)
                                pp.Image = i.Copy()
                                pp.BackgroundColor = Color.White
                                Try
                                    ' A crop failure is ignored so the uncropped page is still
                                    ' saved and raised.
                                    Try
                                        'make cropping optional
                                        If CSTGlobal.Globals.Settings.CSTCropScan Then
                                            pp.AutoCrop(0, New Point(0, 0))
                                        End If
                                    Catch ex As Exception

                                    End Try
                                Catch ex As Exception

                                End Try
                                ' Single-page TIFF, bilevel colour space and Group 4 compression
                                ' give each page its own small black-and-white image, whatever the
                                ' scanner's pixel type.
                                Dim so As SaveOptions = New SaveOptions
                                so.Tiff.MultiPage = False
                                so.Tiff.ColorSpace = ColorSpace.BlackWhite
                                so.Format = Drarivan.ImagXpressSdk.ImageXFormat.Tiff
                                so.Tiff.Compression = Drarivan.ImagXpressSdk.Compression.CcittGroup4
                                Dim file As String = System.IO.Path.GetTempFileName
                                Try
                                    pp.Image.Save(file, so)
                                    ' Image.FromFile holds the file open until the image is
                                    ' disposed, which is why the delete in Finally comes after
                                    ' this Using block ends.
                                    Using newImage As System.Drawing.Image = System.Drawing.Image.FromFile(file)
                                        RaiseEvent PageScanned(newImage, EventArgs.Empty)
                                    End Using
                                Finally
                                    Try
                                        System.IO.File.Delete(file)
                                    Catch
                                    End Try
                                End Try
                            End Using
                        End Using
                    Catch ex As Exception
                        ' Tells the device to stop delivering further pages after a processing
                        ' error on this page.
                        e.Cancel = True
                    End Try
                End If
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when StartSession returns without an exception. It returns False when
    ''' there is no source, when the user cancels the settings dialog, or on any exception.
    ''' CloseSession runs in Finally on every path, including the early returns.
    ''' </summary>
    Public Function ScanDocument(ByVal multipage As Boolean, ByVal bShowUI As Boolean, Optional ByVal pscanDuplex As Boolean = False) As Boolean
        Dim ret As Boolean = True
        _multipage = multipage

        Dim sources As DrarivanTwainBridge.DataSourceCollection = Nothing

        Try
            twainDevice.OpenDataSourceManager()

            sources = New DrarivanTwainBridge.DataSourceCollection(twainDevice)

            ' With no sources the user gets a message box and no ScanningError event.
            If sources.Count = 0 Then
                MessageBox.Show("Cannot Scan.  No Scanner attached/detected.", "No Scanner Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            twainDevice.ShowUserInterface = False
            ' Native transfer mode is used so pages arrive through the Scanned event as image file
            ' paths.
            twainDevice.TransferMode = DrarivanTwainBridge.TransferMode.TwsxNative
            twainDevice.SetAlignment()

            Dim FeederName As String = String.Empty
            Dim prospectiveScannerName As String
            ' Takes the last source whose name does not begin with "WIA". For example, with
            ' sources A, B and "WIA-x", index 1 (B) becomes current. If every name begins with
            ' WIA, Current is left unchanged and FeederName stays empty, so the named-scanner
            ' branches below are skipped.
            For i As Integer = sources.Count - 1 To 0 Step -1 'the idea is the Feeder should come near the bottom of the list so we search from the bottom up
                prospectiveScannerName = sources(i)
                If prospectiveScannerName.ToUpper.StartsWith("WIA") = False Then   'assuming wia is always group 2
                    sources.Current = i
                    FeederName = prospectiveScannerName
                    Exit For
                End If
            Next

            twainDevice.OpenSession()

            ' Duplex can only be set once a session is open; the result also becomes the
            ' ScanDuplex property that SetDefaultTwainSettings reads.
            ScanDuplex = SetScanDuplex(pscanDuplex)

            'now we know the postion of the feeder. We could resetup the spot here like is done in the EOCScan class

            ScanDuplex = SetScanDuplex(pscanDuplex)

            Dim CurrentScannerName As String = sources(sources.Current)
            If bShowUI Then
                ' One specific scanner model gets the application's own settings dialog; the
                ' comparison is on the upper-cased name, so case differences in the driver name do
                ' not matter.
                If FeederName.ToUpper = "CANON DR-3080CII TWAIN" Then
                    Using ScanUI As New frmScanUI(CurrentScannerName.ToUpper)
                        If ScanUI.ShowDialog = Windows.Forms.DialogResult.OK Then
                            SetTwainSettings(ScanUI.CurrentScannerSettingPath)
                        Else
                            Return False 'since the scan was cancelled.
                        End If
                    End Using
                Else 'if not canon 3080
                    'no options
                    twainDevice.ShowUserInterface = bShowUI
                End If
            Else 'not showing UI.. setup settings based on scanner
                If FeederName.ToUpper = "CANON DR-3080CII TWAIN" Then
                    ' Without UI the same model reads its saved settings file, whose path
                    ' frmScanUI builds from the scanner name and the application base directory.
                    Dim ScannerSettingPath = frmScanUI.ScannerSettingPath(CurrentScannerName, AppDomain.CurrentDomain.BaseDirectory)
                    SetTwainSettings(ScannerSettingPath)
                Else 'assign default settings because it is just a default, not seen through the UI usually
                    SetDefaultTwainSettings()
                End If
                ' This stays False here, because bShowUI is False in this branch.
                twainDevice.ShowUserInterface = bShowUI
            End If

            twainDevice.StartSession()

        Catch ex As System.Runtime.InteropServices.SEHException
            ' The device name is looked up again inside its own Try because the failure may have
            ' happened before sources was built, and the fallback name is used then.
            Dim CurrentScannerName As String = "(Unknown Device)"
            Try
                CurrentScannerName = sources(sources.Current)
            Catch
            End Try
            Dim argEx As InvalidOperationException = New InvalidOperationException("Could not Scan from """ & CurrentScannerName & """: " & ex.Message, ex)
            RaiseEvent ScanningError(argEx, EventArgs.Empty)
            Return False
        Catch oex As DrarivanTwainBridge.OperationCancelledException
            ' A cancel from the device and any other exception both give False without raising
            ' ScanningError.
            ret = False
        Catch ex As Exception
            ret = False
        Finally
            If twainDevice IsNot Nothing Then
                twainDevice.CloseSession()
            End If
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Shows the TWAIN source selection dialog; all exceptions are swallowed, so the caller cannot
    ''' tell whether a source was chosen.
    ''' </summary>
    Public Sub SelectScanner()
        Try
            twainDevice.SelectSource()

        Catch ex As System.Runtime.InteropServices.SEHException
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Applies one line of pipe-separated values read from the file, by position: 0 is pixel type,
    ''' 1 is paper size, 2 is resolution for both axes, 3 is brightness, 4 is contrast and 5 is
    ''' duplex. A missing file changes nothing, and a shorter line applies only the fields it has.
    ''' For example, "Grayscale|Letter|200|10|0|Simplex" gives grayscale, letter size, 200 dpi on
    ''' both axes, brightness 10, contrast 0 and duplex off.
    ''' </summary>
    Private Sub SetTwainSettings(ByVal settingPath As String, Optional ByVal ShowUserInterface As Boolean = False)

        ' Only the first line of the file is read.
        If System.IO.File.Exists(settingPath) = True Then
            Dim TwainSetting As String() = Nothing
            'Read the Twain Setting
            Using tr As New System.IO.StreamReader(settingPath)
                TwainSetting = Split(tr.ReadLine, "|")
            End Using
            'Set Twain setting Capabilities
            For i As Integer = 0 To TwainSetting.Length - 1
                Select Case i
                    Case 0
                        Dim PixelType As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapPixelType
                        If twainDevice.IsCapabilitySupported(PixelType) Then
                            Dim ScanColor As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapPixelType)
                            ' An unrecognised label leaves ScanColor.Value at its initial value,
                            ' and that value is still sent to the device.
                            Select Case TwainSetting(i)
                                Case "24-bit Color"
                                    ScanColor.Value = DrarivanTwainBridge.CapabilityConstants.TwptRgb
                                Case "Black and White"
                                    ScanColor.Value = DrarivanTwainBridge.CapabilityConstants.TwptBw
                                Case "Grayscale"
                                    ScanColor.Value = DrarivanTwainBridge.CapabilityConstants.TwptGray
                            End Select

                            twainDevice.SetCapability(ScanColor)
                        End If
                    Case 1
                        Dim SupportedSizes As DrarivanTwainBridge.Capability = DrarivanTwainBridge.Capability.IcapSupportedSizes
                        If twainDevice.IsCapabilitySupported(SupportedSizes) Then
                            Dim PaperSize As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapSupportedSizes)
                            ' Any value other than "Letter", including an empty one, selects legal
                            ' size.
                            If TwainSetting(i) = "Letter" Then
                                PaperSize.Value = DrarivanTwainBridge.SupportedSizes.TwssUSLetter
                            Else
                                PaperSize.Value = DrarivanTwainBridge.SupportedSizes.TwssUSLegal
                            End If
                            twainDevice.SetCapability(PaperSize)
                        End If
                    Case 2
                        ' CInt throws on a non-numeric field; that exception reaches
                        ' ScanDocument's handler and the scan returns False.
                        Dim Resolution As Integer = CInt(TwainSetting(i))
                        If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapXResolution) Then

                            Dim ScanResolution As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapXResolution)
                            ' The same value goes to X and Y so the horizontal and vertical dpi
                            ' match.
                            ScanResolution.Value = Resolution
                            twainDevice.SetCapability(ScanResolution)
                        End If
                        If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapYResolution) Then

                            Dim ScanResolution As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapYResolution)
                            ScanResolution.Value = Resolution
                            twainDevice.SetCapability(ScanResolution)
                        End If
                    Case 3
                        Dim BrightNess As Integer = CInt(TwainSetting(i))
                        If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapBrightness) Then

                            Dim ScanBrightness As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapBrightness)
                            ScanBrightness.Value = BrightNess
                            twainDevice.SetCapability(ScanBrightness)
                        End If
                    Case 4
                        Dim Contrast As Integer = CInt(TwainSetting(i))
                        If twainDevice.IsCapabilitySupported(DrarivanTwainBridge.Capability.IcapContrast) Then

                            Dim ScanContrast As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapContrast)
                            ScanContrast.Value = Contrast
                            twainDevice.SetCapability(ScanContrast)
                        End If
                    Case 5
                        Dim ScanSide As DrarivanTwainBridge.AdvancedCapability = DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled
                        If twainDevice.IsCapabilitySupported(ScanSide) Then
                            Dim ScanDuplex As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled)
                            ' Only the exact text "Duplex" turns duplex on; anything else turns it
                            ' off.
                            If TwainSetting(i) = "Duplex" Then
                                ScanDuplex.Value = 1
                            Else
                                ScanDuplex.Value = 0
                            End If

                            twainDevice.SetCapability(ScanDuplex)
                        End If
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Defaults used when no settings file applies: black and white at 300 dpi on both axes, with
    ''' duplex taken from the ScanDuplex property. Each capability is set only if the device reports
    ''' support for it.
    ''' </summary>
    Private Sub SetDefaultTwainSettings()

        Dim capability As DrarivanTwainBridge.Capability

        capability = DrarivanTwainBridge.Capability.IcapPixelType
        If twainDevice.IsCapabilitySupported(capability) Then
            Dim ScanColor As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapPixelType)
            ScanColor.Value = DrarivanTwainBridge.CapabilityConstants.TwptBw
            twainDevice.SetCapability(ScanColor)
        End If

        capability = DrarivanTwainBridge.Capability.IcapXResolution
        If twainDevice.IsCapabilitySupported(capability) Then
            Dim ScanDPI As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapXResolution)
            ScanDPI.Value = 300
            twainDevice.SetCapability(ScanDPI)

        End If

        capability = DrarivanTwainBridge.Capability.IcapYResolution
        If twainDevice.IsCapabilitySupported(capability) Then
            Dim ScanDPI As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.Capability.IcapYResolution)
            ScanDPI.Value = 300
            twainDevice.SetCapability(ScanDPI)
        End If

        Dim advancedCapability As DrarivanTwainBridge.AdvancedCapability = DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled
        If twainDevice.IsCapabilitySupported(advancedCapability) Then
            Dim ScanSide As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled)
            ' ScanDuplex was already set by SetScanDuplex, so it is True only if duplex was both
            ' requested and supported.
            If ScanDuplex = True Then
                ScanSide.Value = 1
            Else
                ScanSide.Value = 0
            End If
            twainDevice.SetCapability(ScanSide)
        End If
    End Sub
    ''' <summary>
    ''' Returns the requested duplex state when the device supports CapDuplexEnabled, and False
    ''' otherwise. In both cases it raises ScanDuplexSet with the result and restores the
    ''' ShowUserInterface value it found on entry.
    ''' </summary>
    Private Function SetScanDuplex(ByVal pscanDuplex As Boolean) As Boolean
        Dim bRet As Boolean = True
        'sets the scanning to duplex, if the scanner supports it
        Dim oldUI As Boolean = twainDevice.ShowUserInterface
        Dim advancedCapability As DrarivanTwainBridge.AdvancedCapability = DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled
        If twainDevice.IsCapabilitySupported(advancedCapability) Then
            Dim ScanSide As New DrarivanTwainBridge.CapabilityContainerOneValueFloat(DrarivanTwainBridge.AdvancedCapability.CapDuplexEnabled)
            ' Through CIntFromObj a True request becomes 1 and a False request becomes 0.
            ScanSide.Value = CIntFromObj(pscanDuplex)
            twainDevice.SetCapability(ScanSide)
            bRet = pscanDuplex 'no error occured
        Else
            bRet = False 'the function wasn't able to set the required feature
        End If
        twainDevice.ShowUserInterface = oldUI
        RaiseEvent ScanDuplexSet(bRet, EventArgs.Empty)
        Return bRet
    End Function
    ''' <summary>
    ''' Converts a value to Integer using the current thread culture. Nothing, DBNull, non-numeric
    ''' input or a failed conversion give 0; a Boolean passes IsNumeric and converts to 1 or 0.
    ''' </summary>
    Private Function CIntFromObj(Obj As Object) As Integer
        'defaults to 0 for error
        CIntFromObj = 0
        If Obj Is Nothing Then Exit Function
        If IsDBNull(Obj) Then Exit Function
        If Not IsNumeric(Obj) Then Exit Function
        Try
            CIntFromObj = Convert.ToInt32(Obj, System.Threading.Thread.CurrentThread.CurrentCulture)
        Catch
            CIntFromObj = 0
        End Try
    End Function
End Class
