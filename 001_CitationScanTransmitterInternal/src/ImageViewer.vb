' Shows a list of page images in a viewer, with a paging bar and toolbar tools for zoom, fit and
' rotation. Assigning Images runs SetImage, which loads the first page, applies the user's
' preferred fit and then re-applies any zoom and scroll kept from mouse zooming. The paging
' buttons move the 1-based _pageNumber and display that page through CurrentPage, then refresh the
' position text and buttons. Add, delete and scan tools only raise events to the owner. A rotation
' saves the displayed page as Group 4 TIFF bytes and raises SaveImage with the page's 0-based
' index.
Imports System.Globalization
Imports System.IO
Imports Drarivan.ImagXpressSdk
Imports CSTGlobal

Public Class ImageViewer
    Private _image As Image
    Private _images As List(Of Image)
    ''' <summary>
    ''' Zero means no manual zoom is kept. Mouse zooming sets it, and the fit tools reset it to
    ''' zero.
    ''' </summary>
    Private zoomFactor As Double = 0
    ''' <summary>
    ''' Kept together with zoomFactor and re-applied by SetImage only when zoomFactor is above zero.
    ''' </summary>
    Private scrollPosition As Point = New Point(0, 0)

#Region " Web Form Designer Generated Code "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'unlock imagxpress .net runtime and set defaults
        IXXP.Licensing.UnlockRuntime(1908224971, 373671632, 1341321345, 16819)
        IXXP.Licensing.LicenseEditionChoice = LicenseEditionType.Professional
        ' Points the annotation component at the viewer's window so that it draws over the
        ' displayed page.
        IXNotate.ClientWindow = IXView.Handle
    End Sub

    Public Property CurrentPage() As Image
        Get
            Return _image
        End Get
        Set(ByVal Value As Image)
            ' The field is stored even when Nothing, but the display is replaced only for a
            ' non-null image. It always fits best here, whatever the user's fit preference or kept
            ' zoom.
            _image = Value
            If _image IsNot Nothing Then
                If IXView.Image IsNot Nothing Then
                    ' The viewer holds the object made by FromBitmap rather than the caller's
                    ' Image, so only the old display object is disposed.
                    IXView.Image.Dispose()
                End If
                IXView.Image = ImageX.FromBitmap(IXXP, _image)
                IXView.ZoomToFit(ZoomToFitType.BestFit)
            End If
        End Set
    End Property

    Public Property Images() As List(Of Image)
        Get
            Return _images
        End Get
        Set(ByVal Value As List(Of Image))
            ' The check is by reference, so assigning the same list again keeps the current page
            ' and view. Adding to or removing from the list in place does not refresh the viewer.
            If _images IsNot Value Then
                _images = Value
                SetImage()
            End If
        End Set
    End Property

    Private Sub SetImage()
        ' There are three cases: a null list clears the display, an empty list shows the
        ' not-available tool at page 0 and raises CitationImageNotFound, and otherwise page 1 is
        ' shown.
        If Me.Images Is Nothing = False Then
            If Me.Images.Count > 0 Then
                utmMain.Tools("imagenotavailable").SharedProps.Visible = False
                _pageNumber = 1
                If IXView.Image Is Nothing = False Then
                    IXView.Image.Dispose()

                End If
                ' A first image that cannot be converted is handled like a missing one.
                ' Nav_Initalize is called here because Exit Sub skips the call at the end.
                Try
                    IXView.Image = ImageX.FromBitmap(IXXP, Me.Images.Item(0))
                Catch ex As Exception
                    utmMain.Tools("imagenotavailable").SharedProps.Visible = True
                    IXView.Image = Nothing
                    RaiseEvent CitationImageNotFound(Me, EventArgs.Empty)
                    Nav_Initalize()
                    Exit Sub
                End Try

                If Globals.UserPreferences.ImageFitHeight Then
                    IXView.ZoomToFit(ZoomToFitType.Height)
                Else
                    IXView.ZoomToFit(ZoomToFitType.Width)
                End If

                ' The kept scroll and zoom are applied after the preference fit, so a manual zoom
                ' carries over when a new list is assigned.
                If zoomFactor > 0 Then
                    IXView.ScrollPosition = scrollPosition
                    IXView.ZoomFactor = zoomFactor
                End If
            Else
                _pageNumber = 0
                utmMain.Tools("imagenotavailable").SharedProps.Visible = True
                IXView.Image = Nothing
                RaiseEvent CitationImageNotFound(Me, EventArgs.Empty)
            End If
        Else
            IXView.Image = Nothing
        End If
        Nav_Initalize()
    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Keys are lower-cased before matching, and any key not listed is ignored.
        Select Case e.Tool.Key.ToLower(CultureInfo.CurrentCulture)
            Case "add"
                RaiseEvent AddCitation(Me, System.EventArgs.Empty)
            Case "delete"
                RaiseEvent DeleteCitation(Me, EventArgs.Empty)
            Case "scan"
                RaiseEvent Scan(Me, EventArgs.Empty)
            Case "duplex"
                RaiseEvent ScanDuplex(Me, EventArgs.Empty)
            Case "rotate+90", "rotate-90", "fitheight", "fitbest", "fitwidth"
                PerformView(e.Tool.Key.ToLower(CultureInfo.CurrentCulture))
        End Select
    End Sub

    Private Sub PerformView(ByVal action As String)
        If IXView.Image Is Nothing = False Then
            ' These save options are used only by the two rotate actions.
            Dim soTempFile As SaveOptions = New SaveOptions()
            soTempFile.Format = ImageXFormat.Tiff
            soTempFile.Tiff.Compression = Compression.Group4
            Using ipTemp As Processor = New Processor(IXXP, IXView.Image)
                Select Case action
                    Case "rotate+90"
                        ipTemp.Rotate(-90)
                        ' The rotated display is written to a temp file and its bytes are raised
                        ' with index _pageNumber - 1, so page 3 is reported as index 2.
                        Dim strTemp As String = Path.GetTempFileName()
                        IXView.Image.Save(strTemp, soTempFile)
                        RaiseEvent SaveImage(File.ReadAllBytes(strTemp), _pageNumber - 1, EventArgs.Empty)
                        ' A failed delete is ignored so that cleanup cannot undo a save that was
                        ' already raised.
                        Try
                            File.Delete(strTemp)
                        Catch
                        End Try
                    Case "rotate-90"
                        ipTemp.Rotate(90)
                        Dim strTemp As String = Path.GetTempFileName()
                        IXView.Image.Save(strTemp, soTempFile)
                        RaiseEvent SaveImage(File.ReadAllBytes(strTemp), _pageNumber - 1, EventArgs.Empty)
                        Try
                            File.Delete(strTemp)
                        Catch
                        End Try
                    Case "fitheight"
                        IXView.ZoomToFit(ZoomToFitType.Height)
                        ' Clearing the kept zoom means the next SetImage uses only the preference
                        ' fit.
                        zoomFactor = 0
                        scrollPosition = New Point(0, 0)
                    Case "fitwidth"
                        IXView.ZoomToFit(ZoomToFitType.Width)
                        zoomFactor = 0
                        scrollPosition = New Point(0, 0)
                    Case "fitbest"
                        IXView.ZoomToFit(ZoomToFitType.BestFit)
                        zoomFactor = 0
                        scrollPosition = New Point(0, 0)
                End Select
            End Using
            soTempFile = Nothing
        End If
    End Sub

    Private Sub IXView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IXView.MouseClick
        ' A mouse click carries no wheel delta, so this handler always takes the 1.2 factor.
        Dim zoomDelta As Double = 1
        If e.Delta < 0 Then
            zoomDelta = 0.8
        Else
            zoomDelta = 1.2
        End If

        'do zoom
        IXView.AutoResize = AutoResizeType.None
        ' The offset is the pointer's distance from the control's centre, scaled by 1/zoomDelta
        ' and halved. For example, with a width of 800 and X=600, (600-400)/1.2/2 = 83.3, which is
        ' stored as 83, so the view scrolls 83 right.
        Dim xOffset As Integer = CType((((e.X - (Me.Width \ 2)) * (1 / zoomDelta)) / 2), Integer)
        Dim yOffset As Integer = CType((((e.Y - (Me.Height \ 2)) * (1 / zoomDelta)) / 2), Integer)
        Try
            scrollPosition = New Point(IXView.ScrollPosition.X + xOffset, IXView.ScrollPosition.Y + yOffset)
            IXView.ScrollPosition = scrollPosition

        Catch

        End Try
        ' Any button scrolls toward the pointer, but only the left button changes the zoom.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IXView.ZoomFactor *= zoomDelta
            zoomFactor = IXView.ZoomFactor
        End If
    End Sub

    Private Sub IXView_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IXView.MouseWheel
        Dim zoomDelta As Double = 1
        ' Scrolling down shrinks the zoom by 0.8 and scrolling up grows it by 1.2. Two downward
        ' events from a zoom of 1.0 give 0.64.
        If e.Delta < 0 Then
            zoomDelta = 0.8
        Else
            zoomDelta = 1.2
        End If

        'do zoom
        IXView.AutoResize = AutoResizeType.None
        Dim xOffset As Integer = CType((((e.X - (Me.Width \ 2)) * (1 / zoomDelta)) / 2), Integer)
        Dim yOffset As Integer = CType((((e.Y - (Me.Height \ 2)) * (1 / zoomDelta)) / 2), Integer)
        ' Errors are swallowed. If the zoom step throws, the new scroll has already been kept but
        ' the old zoomFactor stays.
        Try
            IXView.ScrollPosition = New Point(IXView.ScrollPosition.X + xOffset, IXView.ScrollPosition.Y + yOffset)
            scrollPosition = IXView.ScrollPosition
            IXView.ZoomFactor *= zoomDelta
            zoomFactor = IXView.ZoomFactor
        Catch

        End Try
    End Sub

    Friend Event AddCitation(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend Event DeleteCitation(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend Event Scan(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend Event ScanDuplex(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised nowhere in this class.
    ''' </summary>
    Friend Event FoundBarcode(ByVal code As String, ByVal e As EventArgs)
    Friend Event CitationImageNotFound(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend Event SaveImage(ByVal byt As Byte(), ByVal index As Integer, ByVal e As System.EventArgs)

#End Region

#Region " Navigator Class Code "

    ''' <summary>
    ''' The current page, counted from 1. It is 0 when there are no pages.
    ''' </summary>
    Private _pageNumber As Integer

    Private Sub Nav_Initalize()
        Nav_SetPageCount()
    End Sub

    ''' <summary>
    ''' Shows "n of m" and enables Next only when n differs from m and Previous only when n is above
    ''' 1. For example, "3 of 3" disables Next and enables Previous.
    ''' </summary>
    Private Sub Nav_SetPageCount()
        If Images Is Nothing Then
            txtPosition.Text = "0 of 0"
            _pageNumber = 0
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
        Else
            txtPosition.Text = String.Format(CultureInfo.CurrentCulture(), "{0} of {1}", _pageNumber.ToString(CultureInfo.CurrentCulture()), Me.Images.Count.ToString(CultureInfo.CurrentCulture()))
            btnMovePrevious.Enabled = False
            btnMoveFirst.Enabled = Me.Images.Count > 0
            btnMoveLast.Enabled = Me.Images.Count > 0
            If _pageNumber = Me.Images.Count Then
                btnMoveNext.Enabled = False
            Else
                btnMoveNext.Enabled = True
            End If
            If _pageNumber <= 1 Then
                btnMovePrevious.Enabled = False
            Else
                btnMovePrevious.Enabled = True
            End If
        End If

    End Sub

    Private Sub Nav_Prev(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' Previous is enabled only when _pageNumber is above 1, so the decremented index
        ' _pageNumber - 1 is never below 0.
        _pageNumber -= 1
        Me.CurrentPage = Me.Images(_pageNumber - 1)
        Nav_SetPageCount()
    End Sub

    Private Sub Nav_Next(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        ' Next is disabled when _pageNumber equals Count, so the incremented page stays within the
        ' list.
        _pageNumber += 1
        Me.CurrentPage = Me.Images(_pageNumber - 1)
        Nav_SetPageCount()
    End Sub

    Private Sub Nav_First(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        ' Loads index 0 and refreshes the bar both before and after the page is shown.
        _pageNumber = 1
        Nav_SetPageCount()
        Me.CurrentPage = Images(0)
        Nav_SetPageCount()
    End Sub

    Private Sub Nav_Last(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' The page number equals Count, so index Count - 1 is shown and Next becomes disabled.
        _pageNumber = Me.Images.Count
        Me.CurrentPage = Me.Images(Me.Images.Count - 1)
        Nav_SetPageCount()
    End Sub

#End Region

End Class
