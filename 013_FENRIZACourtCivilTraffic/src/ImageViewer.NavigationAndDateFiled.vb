' Provides page navigation, zoom, stamp-button visibility, a yellow selection highlight and "date
' filed" imprinting for a viewer control that shows one page image per document entry (or PDF
' pages). Every navigation path changes PageNumber and then calls Nav_SetPageCount, which updates
' the position text and buttons on the UI thread. Date-filed imprinting starts at
' ApplyDateFiledDate. It picks a target document and then takes one of three routes: async
' stamping, endorsement stamping or the classic bitmap stamp. The endorsement and classic routes
' both finish by forcing RubberBandEnabled on and calling SaveRedaction. Temporary image files are
' tracked in _currentTempPaths and removed by DeleteTempPaths on the next SetThisImage or on
' Dispose.
Imports System.IO
Imports System.Linq
Imports Drarivan.ImagXpressSdk
Imports Drarivan.NotateXpressSdk
Imports ImageStamp = FENRIZA.Shared.Images.ImageStamp
Imports Path = System.IO.Path
Imports File = System.IO.File
Imports System.Text
Imports FENRIZA.Shared.ImageConversion
Imports FENRIZA.Court.Business.ADO.BusinessTypes
Imports FENRIZALib.TiffUtilities
Imports FENRIZA.Shared
Imports DradaNo
Imports FENRIZA.Shared.Images.ImageStamp.ScreenImageMode
Imports CourtControls.Commands
Imports System.ComponentModel
Imports FENRIZA.Shared.Extensions
Imports System.Globalization
Imports System.Runtime.InteropServices

Partial Public Class ImageViewer
    Inherits System.Windows.Forms.UserControl

#Region " Component Designer generated code "

    'Required by the Windows Form Designer

#End Region

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposed flag makes repeat calls do nothing beyond the base call. Managed imaging
        ' objects are released only when disposing is True, while temp files are deleted on either
        ' path.
        If Not disposed Then
            If disposing Then
                ' Release all other 'XpressSdk' objects.

                If Not (IXView Is Nothing) Then
                    ' The viewer's current image is disposed and detached before the viewer itself
                    ' is disposed.
                    If Not (IXView.Image Is Nothing) Then
                        IXView.Image.Dispose()
                        IXView.Image = Nothing
                    End If
                    IXView.Dispose()
                    IXView = Nothing
                End If

                If Not (IXXP Is Nothing) Then
                    IXXP.Dispose()
                    IXXP = Nothing
                End If
                If Not (IXNotate Is Nothing) Then
                    IXNotate.Dispose()
                    IXNotate = Nothing
                    components.Dispose()
                End If

                ' Any error while disposing the redaction stream is swallowed, so the rest of the
                ' teardown still runs; Finally always clears the field.
                If _redactionStream IsNot Nothing Then
                    Try
                        _redactionStream.Dispose()
                    Catch
                    Finally
                        _redactionStream = Nothing
                    End Try
                End If

                _documents = Nothing

            End If

            ' Temp file cleanup only touches the file system, so it runs whether or not managed
            ' objects are being released.
            DeleteTempPaths()
            disposed = True         'Object disposed.
        End If

        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Public entry that releases managed resources and stops the finalizer from running a second
    ''' cleanup.
    ''' </summary>
    Public Overloads Sub Dispose()
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#End Region

#Region "Stamp Buttons"

#End Region
#Region "Template Highlight"
    ''' <summary>
    ''' Draws an opaque yellow rectangle over the current rubberband selection on a layer named
    ''' "Redaction". The un-inflated bounds are kept in the _Highlight fields, and the drawn shape
    ''' is grown by one pixel on each side. Every exception is swallowed, so a failed highlight
    ''' leaves the view unchanged and raises nothing to the caller.
    ''' </summary>
    Public Sub ShowTemplateHighlight()
        Try
            Dim bound As Rectangle = IXView.Rubberband.Dimensions

            'A 0 0 rectangle could cause error, so don't continue.

            If bound.Height < 20 AndAlso bound.Width < 20 Then Exit Sub

            Dim lay As Layer = Nothing
            ' Reuses an existing layer named "Redaction" (the last match wins). A layer that
            ' throws InvalidLayerException on Name is skipped.
            For Each l As Layer In IXNotate.Layers
                Try
                    If l.Name = "Redaction" Then lay = l
                Catch ex As InvalidLayerException
                End Try
            Next

            If lay Is Nothing Then
                lay = New Layer()
                lay.Active = True
                lay.Name = "Redaction"
                Try
                    IXNotate.Layers.Add(lay)
                Catch
                    ' If adding the layer fails, all layers are cleared and the annotation client
                    ' is detached and reattached to the viewer's handle before the add is retried.
                    IXNotate.Layers.Clear()
                    IXNotate.ClientWindow = IntPtr.Zero
                    IXNotate.ClientWindow = Me.IXView.Handle
                    IXNotate.Layers.Add(lay)
                End Try
            End If

            Dim rect2 As New RectangleTool
            rect2.PenColor = Color.Yellow
            rect2.PenWidth = 0
            rect2.FillColor = Color.Yellow
            rect2.BackStyle = BackStyle.Opaque

            rect2.BoundingRectangle = bound

            lay.Elements.Add(rect2)

            Dim redactionrect As New Rectangle(rect2.BoundingRectangle.X, rect2.BoundingRectangle.Y, rect2.BoundingRectangle.Width, rect2.BoundingRectangle.Height)
            ' The stored X, Y, W and H are the bounds before inflation, so they match the
            ' rubberband selection exactly.
            _HighlightX = rect2.BoundingRectangle.X
            _HighlightY = rect2.BoundingRectangle.Y
            _HighlightW = rect2.BoundingRectangle.Width
            _HighlightH = rect2.BoundingRectangle.Height
            ' Inflate(1, 1) widens each side by one pixel: a rectangle at 10,10 sized 100x50
            ' becomes 9,9 sized 102x52.
            redactionrect.Inflate(1, 1)

            rect2.BoundingRectangle = redactionrect

        Catch ex As Exception

        End Try
    End Sub

    '************************************************************************************************
    'Image Navigation
    '************************************************************************************************

#End Region
#Region "Image Navigation"
    ''' <summary>
    ''' Only refreshes the position display and buttons; it does not change PageNumber.
    ''' </summary>
    Public Sub UpdateImageCount()
        Nav_Initalize()
    End Sub
    ''' <summary>
    ''' Range checks happen in Nav_MoveTo, so an out-of-range page is ignored.
    ''' </summary>
    Public Sub SetPageNumber(ByVal i As Integer)
        Nav_MoveTo(i)
    End Sub

    Private Sub Nav_Initalize()
        Nav_SetPageCount()
    End Sub

    ''' <summary>
    ''' Does nothing once the position box is disposed. A call from a worker thread is marshalled
    ''' with a blocking Invoke.
    ''' </summary>
    Private Sub Nav_SetPageCount()
        If Me.txtPosition.IsDisposed = False Then
            If Me.InvokeRequired Then
                Dim dSetPageCount As New MethodInvoker(AddressOf Me.SetPageCount)
                Me.Invoke(dSetPageCount)
            Else
                SetPageCount()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty or missing collection resets PageNumber to 0 and shows "0 of 0". Otherwise, page 3
    ''' of 5 shows "3 of 5" with both buttons enabled, and page 5 of 5 disables Next. Previous is
    ''' enabled only above page 1.
    ''' </summary>
    Private Sub SetPageCount()
        ''If page 0 then write 0 of 0 else write page of page count
        If (Documents Is Nothing) OrElse Documents.Count = 0 Then
            txtPosition.Text = "0 of 0"
            PageNumber = 0
        Else
            Try
                txtPosition.Text = String.Format(CultureInfo.CurrentCulture, "{0} of {1}", PageNumber, GetPageCount())
            Catch
            End Try
        End If

        btnMovePrevious.Enabled = False
        If PageNumber = GetPageCount() Then
            btnMoveNext.Enabled = False
        Else
            btnMoveNext.Enabled = True
        End If

        If PageNumber <= 1 Then
            btnMovePrevious.Enabled = False
        Else
            btnMovePrevious.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Steps back only from page 2 or higher, so page 1 stays put.
    ''' </summary>
    Private Sub Nav_Prev(ByVal sender As Object, ByVal e As EventArgs) Handles btnMovePrevious.Click
        If PageNumber > 1 Then
            If Not Documents Is Nothing AndAlso GetPageCount() >= PageNumber - 1 Then
                PageNumber -= 1
                Nav_SetPageCount()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 without a collection. In PDF mode the count comes from _pdfDocumentCount instead
    ''' of the collection size.
    ''' </summary>
    Private Function GetPageCount() As Integer
        If Documents Is Nothing Then Return 0
        If Not IsPDF Then
            Return Documents.Count
        Else
            Return _pdfDocumentCount
        End If
    End Function


    ''' <summary>
    ''' Stops at the last page; PageNumber never passes GetPageCount.
    ''' </summary>
    Private Sub Nav_Next(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoveNext.Click
        If Not Documents Is Nothing Then
            If PageNumber < GetPageCount() Then
                PageNumber = PageNumber + 1
                Nav_SetPageCount()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves to page 1 only when there is at least one page.
    ''' </summary>
    Private Sub Nav_First(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoveFirst.Click
        If Not Documents Is Nothing Then
            If GetPageCount() >= 1 Then
                PageNumber = 1
                Nav_SetPageCount()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the page count, which in PDF mode is _pdfDocumentCount.
    ''' </summary>
    Private Sub Nav_Last(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoveLast.Click
        If Not Documents Is Nothing Then
            If GetPageCount() > 0 Then
                PageNumber = GetPageCount()
                Nav_SetPageCount()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts only 1 &lt;= page &lt;= count. When the requested page is already current, the
    ''' backing field is set to -1 first, so the PageNumber assignment is made from a different
    ''' value instead of the same one.
    ''' </summary>
    Private Sub Nav_MoveTo(ByVal page As Integer)
        If Not Documents Is Nothing Then
            If GetPageCount() >= page AndAlso GetPageCount() >= 1 AndAlso page >= 1 Then
                If PageNumber = page Then
                    _pageNumber = -1
                End If
                PageNumber = page
                Nav_SetPageCount()
            End If
        End If
    End Sub


#End Region

#Region "Navigation Calls"
    '************************************************************************************************
    'Navigation
    '************************************************************************************************
    Public Sub LastPage()
        ' The public navigation calls pass Me and EventArgs.Empty into the same handlers the
        ' toolbar buttons use.
        Nav_Last(Me, EventArgs.Empty)
    End Sub

    Public Sub FirstPage()
        Nav_First(Me, EventArgs.Empty)
    End Sub

    Public Sub NextPage()
        Nav_Next(Me, EventArgs.Empty)
    End Sub

    Public Sub PreviousPage()
        Nav_Prev(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Zoom"
    ''' <summary>
    ''' Switches the auto-resize mode, then adds 0.25 to the zoom, for example from 1.0 to 1.25.
    ''' </summary>
    Public Sub ZoomIn()
        IXView.AutoResize = AutoResizeType.BestFit
        IXView.ZoomFactor += 0.25
    End Sub

    ''' <summary>
    ''' Subtracts 0.25 from the zoom, for example from 1.0 to 0.75.
    ''' </summary>
    Public Sub ZoomOut()
        IXView.AutoResize = AutoResizeType.BestFit
        IXView.ZoomFactor -= 0.25
    End Sub

    ''' <summary>
    ''' The redact tool is hidden when the parent's name matches "frmModalImageViewer", ignoring
    ''' case, and shown under any other named parent. With no parent, it keeps its designer setting.
    ''' </summary>
    Private Sub ImageViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Parent Is Nothing Then
            If String.Compare(Me.Parent.Name, "frmModalImageViewer", True) = 0 Then
                Me.utmMain.Tools("btnRedact").SharedProps.Visible = False
            Else
                Me.utmMain.Tools("btnRedact").SharedProps.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refits the image on every resize unless NoResize is set or the viewer is already disposed or
    ''' disposing.
    ''' </summary>
    Private Sub ImageViewer_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not NoResize Then
            If Not (IXView.IsDisposed OrElse IXView.Disposing) Then
                IXView.ZoomToFit(ZoomToFitType.FitBest)
                IXView.Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting this re-evaluates the stamp tools against the current document straight away.
    ''' </summary>
    Public Property AllowRemoveStamp As Boolean
        Set(value As Boolean)
            _allowrestamp = value
            SetStampButtonVisibility(CurrentDocument)
        End Set
        Get
            Return _allowrestamp
        End Get
    End Property

    ''' <summary>
    ''' Setting this re-evaluates the stamp tools against the current document straight away.
    ''' </summary>
    Public Property AllowStampImage As Boolean
        Set(value As Boolean)
            _allowStamp = value
            SetStampButtonVisibility(CurrentDocument)
        End Set
        Get
            Return _allowStamp
        End Get
    End Property

    ''' <summary>
    ''' StampImage shows only when stamping is allowed and the document exists and is unstamped.
    ''' RemoveStamp shows only when removal is allowed and the document is stamped. A Nothing
    ''' document hides both tools.
    ''' </summary>
    Private Sub SetStampButtonVisibility(doc As Business.cDocument)
        If AllowStampImage Then
            If doc IsNot Nothing AndAlso Not doc.ImageStamped Then
                utmMain.Tools.Item("StampImage").SharedProps.Visible = True
            Else
                utmMain.Tools.Item("StampImage").SharedProps.Visible = False
            End If
        Else
            utmMain.Tools.Item("StampImage").SharedProps.Visible = False
        End If

        If AllowRemoveStamp Then
            If doc IsNot Nothing AndAlso doc.ImageStamped Then
                utmMain.Tools.Item("RemoveStamp").SharedProps.Visible = True
            Else
                utmMain.Tools.Item("RemoveStamp").SharedProps.Visible = False
            End If
        Else
            utmMain.Tools.Item("RemoveStamp").SharedProps.Visible = False
        End If

    End Sub

#End Region

#Region "Apply Date Filed Date"
    ''' <summary>
    ''' Returns False whenever the central scan imprint setting is off. Otherwise a scan batch uses
    ''' its own time-stamp flag, and anything else uses the user's preference.
    ''' </summary>
    Public Function ShouldApplyDateFiledDate() As Boolean
        If CourtGlobals.Globals.Settings.CentralScanImprint Then
            If FromScanBatch Then
                Return ScanBatchEnableTimeStamp
            Else
                Return CourtGlobals.Globals.UserPreferences.TimeStampEnabled
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Stores the date, goes to page 1 and stamps it, then repeats "next, stamp" until
    ''' Documents.Count pages are done, and finally returns to page 1. With 3 documents it stamps
    ''' pages 1, 2 and 3. Each stamp call passes no target, so it works on whatever CurrentDocument
    ''' is after each move and saves it.
    ''' </summary>
    Public Sub ApplyDateFiledDateToEachPage(ByVal fileDate As Date)
        _fileDate = fileDate
        If Me._documents Is Nothing OrElse _documents.Count = 0 Then Exit Sub
        Dim idx As Integer = 1
        Nav_First(Me, Nothing)
        ApplyDateFiledDate(False, Nothing, "")
        idx += 1
        While idx <= Me.Documents.Count
            Nav_Next(Me, Nothing)
            ApplyDateFiledDate(False, Nothing, "")
            idx += 1
        End While
        Nav_First(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Stores the date in _fileDate for the classic stamp to read, then delegates as a non-UI call.
    ''' </summary>
    Public Sub ApplyDateFiledDate(ByVal fileDate As Date, ByRef targetDocument As Business.cDocument, Optional expectedTotalPages As String = "")
        _fileDate = fileDate
        ApplyDateFiledDate(False, targetDocument, expectedTotalPages)
    End Sub

    ''' <summary>
    ''' UI calls skip the settings check; other callers stop when ShouldApplyDateFiledDate is False.
    ''' With no target, CurrentDocument is stamped and saved here. A caller-supplied target is
    ''' stamped but not saved here (the ByRef target is reassigned only when it was Nothing).
    ''' Documents with endorsements, stamps or e-file status are skipped. Any exception is
    ''' swallowed, and FlushMemory always runs.
    ''' </summary>
    Public Sub ApplyDateFiledDate(Optional ByVal comingFromUI As Boolean = False, Optional ByRef targetDocument As Business.cDocument = Nothing, Optional expectedTotalPages As String = "")
        If Not comingFromUI And Not ShouldApplyDateFiledDate() Then Exit Sub

        Dim saveDocument As Boolean = False

        Try
            saveDocument = targetDocument Is Nothing

            If Not targetDocument Is Nothing Then
                If targetDocument.HasNormalDocumentEndorsements Then Exit Sub
                'we will not apply date filed date on a stamped image, the left side stamps would be replaced by the date filed date stamp
                If targetDocument.ImageStamped OrElse targetDocument.IsEfileDocument Then Exit Sub

                If Not ImprintAsync Then
                    ' In the synchronous route the target's bytes are first loaded into the viewer
                    ' through SetImage.
                    SetImage(targetDocument.DocumentBytes, saveDocument)
                End If

            Else
                ' The current document is left alone when it has endorsements, is already stamped,
                ' has no image stream or is an e-file document.
                If CurrentDocument.HasNormalDocumentEndorsements OrElse (CurrentDocument.ImageStamped AndAlso Not CurrentDocument.HasNormalDocumentEndorsements) OrElse CurrentDocument.ImageStream Is Nothing OrElse CurrentDocument.IsEfileDocument Then Exit Sub
            End If


            If targetDocument Is Nothing Then targetDocument = CurrentDocument

            ' The synchronous route needs ImageStream, while the async route needs ImageToImprint;
            ' without the one it uses, nothing happens.
            If Not ImprintAsync AndAlso (targetDocument.ImageStream Is Nothing) Then Exit Sub
            If ImprintAsync AndAlso (targetDocument.ImageToImprint Is Nothing) Then Exit Sub

            ' A current document whose FileDate is still Date.MinValue gets its CreateDate and is
            ' saved before stamping.
            If CurrentDocument IsNot Nothing AndAlso CurrentDocument.FileDate = Date.MinValue Then
                CurrentDocument.FileDate = CurrentDocument.CreateDate
                CurrentDocument.Save()
            End If


            ' The async route hands the work to the document with the expected page total; the
            ' viewer image is not changed and nothing is saved here.
            If ImprintAsync Then
                targetDocument.StampImageAsync(expectedTotalPages, False, "")
            Else
                ' Global normal endorsements, when present, take priority over the classic
                ' format-string stamp.
                Dim normalEndorsements As List(Of Business.cEndorsement) = CourtGlobals.Globals.NormalEndorsements
                If normalEndorsements IsNot Nothing AndAlso normalEndorsements.Count > 0 Then
                    ApplyDateFiledDateEndorsements(saveDocument, normalEndorsements, comingFromUI, targetDocument, expectedTotalPages)
                Else
                    ApplyDateFiledDateClassic(saveDocument, comingFromUI, targetDocument, expectedTotalPages)
                End If
            End If

            ' After stamping, each annotation layer and its elements are disposed and the layer
            ' list is cleared. InvalidLayerException is ignored so cleanup continues.
            Try
                For Each l As Layer In IXNotate.Layers
                    l.Elements.Dispose()
                    l.Dispose()
                Next
                IXNotate.Layers.Clear()
            Catch ex As InvalidLayerException
                Dim msg As String = ex.Message
            End Try
            IXNotate.ImagXpressSave = False
            Redacting = False
            ' Saving here applies only when CurrentDocument was used and the route was
            ' synchronous.
            If saveDocument AndAlso Not ImprintAsync Then targetDocument.Save()
            IXNotate.ClientDisconnect()


        Catch ex As Exception
            Dim msg As String = ex.Message
        Finally
            CourtGlobals.FlushMemory()
        End Try


    End Sub

    ''' <summary>
    ''' Applies the normal endorsements to the document and reloads the viewer from the document's
    ''' ImageStream. A failure shows a "Could not stamp image" message and disposes the partial
    ''' image. Either way, the rubberband state is recorded, forced on and handed to SaveRedaction.
    ''' </summary>
    Private Sub ApplyDateFiledDateEndorsements(enableSave As Boolean, endorsements As List(Of Business.cEndorsement), Optional ByVal comingFromUI As Boolean = False, Optional ByRef targetDocument As Business.cDocument = Nothing, Optional expectedTotalPages As String = "")
        Dim ximg As ImageX = Nothing

        Try
            Redacting = True
            RubberBandEnabled = True

            targetDocument.ApplyNormalEndorsements(Nothing, False)

            ximg = ImageX.FromStream(IXXP, targetDocument.ImageStream)
            IXView.Image = ximg
        Catch ex As Exception
            If ximg IsNot Nothing Then
                ximg.Dispose()
            End If
            Dim stampError As New Business.CourtException("Could not stamp image", Business.CourtException.ExceptionType.General, Business.CourtException.ResponseType.None)
            CourtGlobals.Globals.ShowCourtException("Could not stamp image", Business.CourtException.MessageType.ProgramException, stampError)
        End Try
        ' _holdRubberbandEnabled keeps the value from before the forced True.
        _holdRubberbandEnabled = RubberBandEnabled
        RubberBandEnabled = True   'need this later for saving the redacted image 
        SaveRedaction(targetDocument, enableSave)
    End Sub

    ''' <summary>
    ''' Builds a time-stamp setting at the CustomTopStampLocation and a top-right pagination setting
    ''' from global settings, then fills the tokens in the format text. It burns both stamps into a
    ''' bitmap through temp files, puts the result in the viewer and marks the document stamped.
    ''' Finally it records and forces the rubberband state and calls SaveRedaction, even after a
    ''' failure.
    ''' </summary>
    Private Sub ApplyDateFiledDateClassic(enableSave As Boolean, Optional ByVal comingFromUI As Boolean = False, Optional ByRef targetDocument As Business.cDocument = Nothing, Optional expectedTotalPages As String = "")
        Dim stampLocText As String = CourtGlobals.Globals.Settings.CustomTopStampLocation
        Dim stampLoc As StampLocation = 0
        If Not String.IsNullOrEmpty(stampLocText) Then
            ' The location is parsed by enum name (case-sensitive). An unknown name throws here,
            ' outside the Try, so ApplyDateFiledDate's handler catches it. A blank setting leaves
            ' the value at 0.
            stampLoc = CType([Enum].Parse(GetType(StampLocation), stampLocText), StampLocation)
        End If

        Dim settingTimeStamp = New StampSettings(stampLoc)
        settingTimeStamp.Data = CourtGlobals.Globals.Settings.ImprintFormat
        settingTimeStamp.FontSize = CourtGlobals.Globals.Settings.ImprintFontSize
        settingTimeStamp.xLoc = CourtGlobals.Globals.Settings.ImprintXLoc
        settingTimeStamp.yLoc = CourtGlobals.Globals.Settings.ImprintYLoc
        Dim settingPagination As New StampSettings(StampLocation.TopRight)
        If CourtGlobals.Globals.Settings.ImprintPageNumber Then
            settingPagination.FontSize = CourtGlobals.Globals.Settings.ImprintFontSize
            settingPagination.xLoc = CourtGlobals.Globals.Settings.ImprintPageNumXLoc
            settingPagination.yLoc = CourtGlobals.Globals.Settings.ImprintPageNumYLoc
            settingPagination.Data = CourtGlobals.Globals.Settings.ImprintPageNumFormat
        Else
            ' With page numbering turned off, the pagination setting is disabled, so the second
            ' ApplyStamp pass is skipped later.
            settingPagination.Enabled = False
        End If
        ' An empty imprint format falls back to "Filed Date: {filedatetime}".
        If settingTimeStamp.Data = String.Empty Then
            settingTimeStamp.Data = "Filed Date: {filedatetime}"
        End If
        ' {date}, {datetime} and {time} use the database server's clock. The {filedate} tokens use
        ' _fileDate. Times use a 12-hour clock, for example "02:05 PM".
        Dim serverDate As Date = CourtGlobals.Globals.Database.GetCurrentDateTime

        settingTimeStamp.Data = settingTimeStamp.Data.Replace("{date}", serverDate.ToString("MM/dd/yyyy"))
        settingTimeStamp.Data = settingTimeStamp.Data.Replace("{datetime}", serverDate.ToString("MM/dd/yyyy hh:mm tt"))
        settingTimeStamp.Data = settingTimeStamp.Data.Replace("{time}", serverDate.ToString("hh:mm tt"))
        ' None of these tokens contains another, so the replacement order does not matter. "{x}"
        ' never matches inside "{xx}", and "{date}" never matches inside "{filedate}" or
        ' "{datetime}".
        settingTimeStamp.Data = settingTimeStamp.Data.Replace("{x}", System.Convert.ToString(targetDocument.PageSequence))  'page sequence of the target document

        ' With no expected total, {xx} becomes the collection count, or empty without one. "Page
        ' {x} of {xx}" on page sequence 2 of 5 documents gives "Page 2 of 5".
        If CourtGlobals.IsNullEmptyOrWhiteSpace(expectedTotalPages) Then
            settingTimeStamp.Data = settingTimeStamp.Data.Replace("{xx}", If(_documents IsNot Nothing AndAlso _documents.Count > 0, System.Convert.ToString(_documents.Count), String.Empty))
        Else
            settingTimeStamp.Data = settingTimeStamp.Data.Replace("{xx}", expectedTotalPages)
        End If

        ' FileDate is set on the target here but saved only by the caller's later Save.
        targetDocument.FileDate = _fileDate
        settingTimeStamp.Data = settingTimeStamp.Data.Replace("{filedate}", _fileDate.ToString("MM/dd/yyyy"))
        settingTimeStamp.Data = settingTimeStamp.Data.Replace("{filedatetime}", _fileDate.ToString("MM/dd/yyyy hh:mm tt"))

        ' Only when the collection belongs to a case docket do {din} and {ccissequencenumber} get
        ' filled, both with the same sequence number; otherwise they stay as literal text.
        If _documents IsNot Nothing AndAlso TypeOf _documents.ParentItem Is Business.cCaseDocket Then
            settingTimeStamp.Data = settingTimeStamp.Data.Replace("{din}", TryCast(_documents.ParentItem, Business.cCaseDocket).CCISSequenceNumber.ToString)
            settingTimeStamp.Data = settingTimeStamp.Data.Replace("{ccissequencenumber}", TryCast(_documents.ParentItem, Business.cCaseDocket).CCISSequenceNumber.ToString)
        End If


        Dim ximg As ImageX = Nothing
        Try
            ' Output is TIFF, with compression chosen by whether the source stream is black and
            ' white and by the retain-received-format setting.
            Dim savetooptions As New Drarivan.ImagXpressSdk.SaveOptions
            savetooptions.Format = ImageXFormat.Tiff
            Dim isbw As Boolean = FENRIZA.Shared.ImageConversion.Tiff.IsTifStreamPixelFormatBlackAndWhite(targetDocument.ImageStream)
            savetooptions.Tiff.Compression = GetTifCompression(isbw, CourtGlobals.Globals.Settings.RetainReceivedImageFormat)
            Dim paginationApplied As Boolean = False

            ' Only a document never stamped before is reformatted from its original stream. The
            ' result goes through a temp file into the viewer image, and the temp file is then
            ' deleted, with delete errors ignored.
            If Not targetDocument.ImageStamped AndAlso Not targetDocument.PreviouslyStamped Then
                Using orginalimage As Drawing.Bitmap = FENRIZALib.TiffUtilities.FormatOriginalImage(settingTimeStamp, settingPagination, targetDocument.ImageStream, Nothing, True)
                    Dim tstimg As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)
                    orginalimage.Save(tstimg)
                    ximg = ImageX.FromFile(IXXP, tstimg)
                    Try
                        File.Delete(tstimg)
                    Catch
                    End Try
                End Using
            End If


            Redacting = True
            RubberBandEnabled = True
            paginationApplied = False
            ' The current image is written to a TIFF temp file and read back as a Bitmap. The time
            ' stamp is drawn on it, then the pagination stamp if enabled, and the final bitmap
            ' goes through another temp file into a fresh viewer image that replaces ximg.
            Using ms As New MemoryStream
                Dim savepath1 As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
                ximg.Save(savepath1, savetooptions)

                Using sourceimg As Drawing.Bitmap = CType(System.Drawing.Image.FromFile(savepath1), Drawing.Bitmap)
                    Using newimg As Drawing.Bitmap = FENRIZALib.TiffUtilities.ApplyStamp(sourceimg, settingTimeStamp, False, Nothing)
                        If settingPagination.Enabled Then
                            Using paginatedimg As Drawing.Bitmap = FENRIZALib.TiffUtilities.ApplyStamp(newimg, settingPagination, False, Nothing)
                                Dim savepath As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
                                paginatedimg.Save(savepath)
                                ximg.Dispose()
                                ximg = Nothing
                                ximg = ImageX.FromFile(IXXP, savepath)
                                Try
                                    File.Delete(savepath)
                                Catch
                                End Try
                                ' paginationApplied turns True only once the paginated image is
                                ' loaded; while it is False, the time-stamped image without
                                ' pagination is loaded instead.
                                paginationApplied = True
                            End Using
                        End If
                        If Not paginationApplied Then
                            Dim savepath As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
                            newimg.Save(savepath)
                            ximg.Dispose()
                            ximg = Nothing
                            ximg = ImageX.FromFile(IXXP, savepath)
                            Try
                                File.Delete(savepath)
                            Catch
                            End Try
                        End If
                    End Using
                End Using
                ' savepath1 is deleted only after the Bitmap read from it is disposed by its Using
                ' block, because Image.FromFile keeps the file locked while the image is alive.
                Try
                    File.Delete(savepath1)
                Catch
                End Try
            End Using
            ' The old viewer image is disposed before the stamped one replaces it. ImageStamped =
            ' True makes later date-filed calls skip this document.
            If Not IXView.Image Is Nothing Then
                IXView.Image.Dispose()
                IXView.Image = Nothing
            End If
            IXView.Image = ximg
            targetDocument.ImageStamped = True

        Catch ex As Exception
            If ximg IsNot Nothing Then
                ximg.Dispose()
            End If
            Dim stampError As New Business.CourtException("Could not stamp image", Business.CourtException.ExceptionType.General, Business.CourtException.ResponseType.None)
            CourtGlobals.Globals.ShowCourtException("Could not stamp image", Business.CourtException.MessageType.ProgramException, stampError)
        End Try
        ' As in the endorsement route, SaveRedaction runs with the rubberband forced on and the
        ' previous state held.
        _holdRubberbandEnabled = RubberBandEnabled
        RubberBandEnabled = True   'need this later for saving the redacted image 
        SaveRedaction(targetDocument, enableSave)
    End Sub

#End Region

    ''' <summary>
    ''' Walks the list backwards so RemoveAt does not shift entries not yet visited. A path whose
    ''' delete fails stays in the list for the next attempt.
    ''' </summary>
    Private Sub DeleteTempPaths()
        If _currentTempPaths IsNot Nothing Then
            For idx As Integer = _currentTempPaths.Count - 1 To 0 Step -1
                Try
                    File.Delete(_currentTempPaths(idx))
                    _currentTempPaths.RemoveAt(idx)
                Catch

                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the given image to a new TIFF temp file, records its path and loads it into the
    ''' viewer. Earlier temp files are deleted first, and this one stays on disk until the next call
    ''' or Dispose. The Finally block always resumes layout, refits and redraws, even when loading
    ''' fails.
    ''' </summary>
    Public Sub SetThisImage(img As Drawing.Image)
        Try
            IXView.SuspendLayout()
            If Not IXView.Image Is Nothing Then
                IXView.Image.Dispose()
                IXView.Image = Nothing
            End If

            DeleteTempPaths()
            Dim tempPath As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
            _currentTempPaths.Add(tempPath)
            img.Save(tempPath, System.Drawing.Imaging.ImageFormat.Tiff)
            Dim ximg As ImageX = ImageX.FromFile(Me.IXXP, tempPath)

            If Not Me.IXView.Image Is Nothing Then
                Me.IXView.Image.Dispose()
                Me.IXView.Image = Nothing
            End If
            Me.IXView.Image = ximg

        Finally
            IXView.ResumeLayout()    'Need to ResumeLayout before BringToFront, ZoomToFit and Refresh or CurrentImageNumber_Changed won't fire during PerformStartAction when succeeding.
            IXView.BringToFront()

            IXView.ZoomToFit(ZoomToFitType.FitBest)
            IXView.Update()
            IXView.Refresh()

        End Try

    End Sub


#Region "DeletePage"
    ''' <summary>
    ''' In PDF mode it confirms by PageNumber, deletes through PerformAction and reloads with
    ''' SetPDF. Otherwise it confirms by PageSequence and deletes through the collection by document
    ''' and page sequence, or deletes the document directly when there is no collection. Then it
    ''' steps PageNumber back one, so deleting page 1 leaves it at 0.
    ''' </summary>
    Private Sub DeletePage()
        If CurrentDocument Is Nothing Then Exit Sub

        If IsPDF Then
            If MessageBox.Show($"Do you want to delete page {PageNumber}?", "Delete current page?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Documents.PerformAction(Nothing, Business.eDocActionMode.Delete, PageNumber, "", 0, True, Nothing)
                SetPDF()
            End If
        Else
            If MessageBox.Show("Are you sure you wish to delete page " & CurrentDocument.PageSequence.ToString & " ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If Documents IsNot Nothing Then
                    Documents.DeletePage(CurrentDocument.DocumentSequence, CurrentDocument.PageSequence)
                Else
                    CurrentDocument.Delete(True)
                End If
                PageNumber -= 1

            End If
        End If

    End Sub

#End Region

End Class
