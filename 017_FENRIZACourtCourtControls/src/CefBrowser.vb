' Hosts a Chromium browser in a WinForms panel that shows PDFs through a local viewer page and
' drives it by running JavaScript strings. The constructor initializes Cef once per process,
' registering a "localfolder" scheme served from PDFViewer\web, then opens the viewer. Load writes
' the PDF into the temp folder and asks the page to open it by name, and the paging, zoom and
' print methods send script through DoAfterInitialized, which queues it until the page is ready.
' The page answers with console messages prefixed "cefSharp", which ConsoleMessage turns into
' delegate calls and the PageChanged event.
Imports System.IO
Imports CefSharp
Imports CefSharp.SchemeHandler
Imports CefSharp.WinForms
Imports FENRIZA.Shared.ImageManipulation
Imports FENRIZA.Court.Business

Public Class CefBrowser
	Inherits Panel
	Private Const PDF_LOAD_MEMORY As String = "loadMemoryPdf()"
	''' <summary>
	''' Left open on purpose: Load appends the file name, then the fit, page and toolbar arguments
	''' and the closing parenthesis. The temp/ path resolves to TempPath because the scheme serves
	''' PDFViewer\web under the same base directory.
	''' </summary>
	Private Const PDF_LOAD_PATH As String = "loadPdf('localfolder://cefsharp/temp/"
	Private Const PDF_PREV_PAGE As String = "PDFViewerApplication.page--"
	Private Const PDF_NEXT_PAGE As String = "PDFViewerApplication.page++"
	Private Const PDF_FIRST_PAGE As String = "PDFViewerApplication.page = 1"
	Private Const PDF_LAST_PAGE As String = "PDFViewerApplication.page = PDFViewerApplication.pagesCount"
	Private Const PDF_FIT_WIDTH As String = "PDFViewerApplication.pdfViewer._setScale('page-width')"
	Private Const PDF_FIT_HEIGHT As String = "PDFViewerApplication.pdfViewer._setScale('page-height')"
	Private Const PDF_FIT_BEST As String = "PDFViewerApplication.pdfViewer._setScale('page-fit')"
	Private Const PDF_ROTATE As String = "PDFViewerApplication.rotatePages("
	''' <summary>
	''' Shared across all instances: when True, every Load shows the toolbar whatever showToolbar
	''' says, and ShowToolbar sends nothing.
	''' </summary>
	Public Shared Property DisplayToolbar As Boolean
	Private WithEvents Browser As ChromiumWebBrowser

	Public Sub New()
		' ExePath is used only to turn the URL reported by a cefSharpLoad message back into a file
		' path.
		ExePath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' TempPath is wiped only while Cef is not yet initialized, which is the first instance in
        ' the process; later instances just make sure the folder exists and leave the files of
        ' other open viewers alone.
        TempPath = Path.Combine(System.AppContext.BaseDirectory, "PDFViewer", "web", "temp")
        ' Clean last time open temp files
        If Not Cef.IsInitialized Then CleanTemp() Else Directory.CreateDirectory(TempPath)

		' Cef.Initialize may run only once per process, so these settings apply to every browser
		' created afterwards.
		If (Not Cef.IsInitialized) Then
			Dim settings As New CefSettings With {
				.LogSeverity = LogSeverity.Disable
			}
            ' Looks for the subprocess in an x64 or x86 subfolder matching the process bitness,
            ' then falls back to the application root.
            settings.BrowserSubprocessPath = Path.Combine(AppDomain.CurrentDomain.SetupInformation.ApplicationBase, If(Environment.Is64BitProcess, "x64", "x86"), "CefSharp.BrowserSubprocess.exe")

            If Not File.Exists(settings.BrowserSubprocessPath) Then
                'Check also on the root path
                settings.BrowserSubprocessPath = Path.Combine(AppDomain.CurrentDomain.SetupInformation.ApplicationBase, "CefSharp.BrowserSubprocess.exe")
            End If

            ' Turns off Chromium's pinch-to-zoom gesture.
            settings.CefCommandLineArgs.Add("disable-pinch", "1")
            settings.RegisterScheme(New CefCustomScheme With {
				.SchemeName = "localfolder",
                .DomainName = "cefsharp",
                .SchemeHandlerFactory = New FolderSchemeHandlerFactory(Path.Combine(System.AppContext.BaseDirectory, "PDFViewer\web"), Nothing, "cefsharp", "viewer.html", FileShare.Read)})
			Cef.Initialize(settings)
		End If
		' The request handler keeps navigation on local pages, the keyboard handler opens
		' developer tools on F12, and the menu handler empties the context menu.
		Browser = New ChromiumWebBrowser("localfolder://cefsharp") With {
			.Dock = DockStyle.Fill,
			.RequestHandler = New CefBrowserRequestHandler(),
			.KeyboardHandler = New CefBrowserKeyboardHandler(),
			.MenuHandler = New CefBrowserMenuHandler()
		}
		AddHandler Browser.ConsoleMessage, AddressOf ConsoleMessage
		If Browser.JavascriptObjectRepository IsNot Nothing Then
			AddHandler Browser.JavascriptObjectRepository.ResolveObject, AddressOf GetPdf
		End If
		Controls.Add(Browser)
	End Sub

	''' <summary>
	''' Runs when page script asks to bind an object. For "cefAnnotation" or "All" it drops every
	''' binding and registers a fresh async CefImage holding the current LastAnnotation, so each
	''' bind hands the page the latest image bytes.
	''' </summary>
	Private Sub GetPdf(sender As Object, e As CefSharp.Event.JavascriptBindingEventArgs)
		If e.ObjectName = "cefAnnotation" OrElse e.ObjectName = "All" Then
			e.ObjectRepository.UnRegisterAll()
			e.ObjectRepository.Register("cefAnnotation", New CefImage With {
				.Image = LastAnnotation
			}, True, BindingOptions.DefaultBinder)
		End If
	End Sub

	Private Sub ConsoleMessage(sender As Object, e As ConsoleMessageEventArgs)
		' Page messages are a "cefSharp..." keyword followed directly by a payload; all other
		' console output is ignored.
		If e.Message.StartsWith("cefSharp") Then
			If e.Message.StartsWith("cefSharpPageChange") Then
				' For "cefSharpPageChange3|10", data is {"3", "10"}, so PageChange(3, 10) runs,
				' then PageChanged(3) is raised.
				Dim data = e.Message.Replace("cefSharpPageChange", String.Empty).Split("|"c)
				' Only InvalidOperationException is caught here.
				Try
					If PageChange IsNot Nothing Then
						PageChange(Convert.ToInt32(data(0)), Convert.ToInt32(data(1)))
					End If
					RaiseEvent PageChanged(Convert.ToInt32(data(0)))
				Catch ex As InvalidOperationException
				End Try
			ElseIf e.Message.StartsWith("cefSharpLoad") Then
				Dim data = e.Message.Replace("cefSharpLoad", String.Empty)
				' Files from earlier loads are deleted before the new one is listed, so normally
				' only the file now on screen stays on disk.
				CleanOldImages()
				LastImagePathsToDelete.Add(Path.Combine(ExePath, "PDFViewer\web", data.Replace("localfolder://cefsharp/", "").Replace("/", "\")))
			ElseIf e.Message.StartsWith("cefSharpCancelAnnotation") Then
				If CancelAnnotation IsNot Nothing Then
					CancelAnnotation()
				End If
			ElseIf e.Message.StartsWith("cefSharpPrint") Then
				If PrintComplete IsNot Nothing Then
					PrintComplete()
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Set by the host and called from ConsoleMessage; when left as Nothing the matching message is
	''' ignored.
	''' </summary>
	Public PageChange As Action(Of Integer, Integer)
	Public PrintComplete As Action
	Public CancelAnnotation As Action
	Private ReadOnly ExePath As String
	Private ReadOnly TempPath As String
	Private ReadOnly LastImagePathsToDelete As List(Of String) = New List(Of String)()
	Private LastAnnotation As Byte()
	''' <summary>
	''' Entry i holds the image for annotation id i + 1, because AddImageAnnotation passes the list
	''' count as the id.
	''' </summary>
	Private ReadOnly ImageAnnotations As List(Of Byte()) = New List(Of Byte())()
	Public Event PageChanged(index As Integer)
	Private Sub CleanOldImages()
		' Walks backwards so removing an entry does not shift the ones still to visit; a file
		' whose delete fails stays listed and is retried on the next load.
		For t As Integer = LastImagePathsToDelete.Count - 1 To 0 Step -1
			Dim path As String = LastImagePathsToDelete(t)
			Try
			    ' Delete image not required anymore
			    File.Delete(path)
                LastImagePathsToDelete.Remove(path)
			Catch ex As Exception
			End Try
		Next
	End Sub

    ''' <summary>
    ''' Errors deleting the folder, for example a locked file, are ignored, and the folder is
    ''' recreated either way.
    ''' </summary>
    Private Sub CleanTemp()
        'Always clear this folder when it starts.
        Try
            Directory.Delete(TempPath, True)
        Catch ex As Exception
            'Do nothing
        End Try
        'The folder should always exists.
        System.IO.Directory.CreateDirectory(TempPath)
    End Sub

    Public Property LastPath As String
	''' <summary>
	''' Load documentBytes in Pdf Viewer
	''' </summary>
	''' <param name="documentId">The Id of PDF, using for create the temporary pdf file name</param>
	''' <param name="documentBytes">The array of bytes of PDF</param>
	''' <param name="zoomFit">Initial fit of document</param>
	''' <param name="page">Page to open, default the first one</param>
	''' <param name="showToolbar">Show toolbar</param>
	Public Sub Load(documentId As Integer, documentBytes As Byte(), zoomFit As PDFZoomToFitType, Optional page As Integer = 1, Optional showToolbar As Boolean = False)
		' Document 42 gives "42_<guid>.pdf"; the GUID keeps repeated loads of the same document
		' apart.
		Dim name As String = documentId & "_" & Guid.NewGuid().ToString() + ".pdf"
		LastPath = Path.Combine(TempPath, name)
		File.WriteAllBytes(LastPath, documentBytes)
		' Only FitHeight sends "FitH"; FitWidth and FitBest both send "FitB".
		Dim fit = If(zoomFit = PDFZoomToFitType.FitHeight, "FitH", "FitB")

		DoAfterInitialized(PDF_LOAD_PATH & name & $"', '{fit}', {page}, {(If(DisplayToolbar, True, showToolbar)).ToString.ToLower})")
	End Sub

    Public Sub PreviousPage()
		DoAfterInitialized(PDF_PREV_PAGE)
	End Sub

	Public Sub NextPage()
		DoAfterInitialized(PDF_NEXT_PAGE)
	End Sub

	Public Sub FirstPage()
		DoAfterInitialized(PDF_FIRST_PAGE)
	End Sub

	Public Sub SetPage(page As Integer)
		' The page number is passed to the viewer unchecked.
		DoAfterInitialized($"PDFViewerApplication.page = {page}")
	End Sub

	Public Sub LastPage()
		DoAfterInitialized(PDF_LAST_PAGE)
	End Sub

    ''' <summary>
    ''' Show loading
    ''' </summary>
    ''' <remarks>Could lead to infinite loop, only if is used to recompile the PDF.js viewer.</remarks>
    Public Sub ShowLoading()
        DoAfterInitialized("showLoading();")
    End Sub

    ''' <summary>
    ''' Hide loading
    ''' </summary>
    Public Sub HideLoading()
        DoAfterInitialized("hideLoading();")
    End Sub

    ''' <summary>
    ''' Launch PDF.js Print Dialog
    ''' </summary>
    Public Sub Print()
		' When printing ends the page sends "cefSharpPrint", which calls PrintComplete.
		DoAfterInitialized("printpdf();")
	End Sub

	Public Sub ShowToolbar()
        If Not DisplayToolbar Then
            DoAfterInitialized("showToolbar();")
        End If
    End Sub
	 
	Public Sub SetFit(zoomFit As PDFZoomToFitType)
		' FitHeight is sent as 'page-fit', the same as FitBest; any other value sends nothing.
		If zoomFit = PDFZoomToFitType.FitBest OrElse zoomFit = PDFZoomToFitType.FitHeight Then DoAfterInitialized(PDF_FIT_BEST) Else If zoomFit = PDFZoomToFitType.FitWidth Then DoAfterInitialized(PDF_FIT_WIDTH)
	End Sub

	''' <summary>
	''' Zoom a percentage level
	''' </summary>
	''' <param name="percent">Percentage 100% = 1</param>
	Public Sub Zoom(percent As Decimal)
		' Invariant culture keeps "." as the decimal separator, so 1.5 becomes _setScale(1.5) even
		' where the user's culture writes 1,5.
		DoAfterInitialized($"PDFViewerApplication.pdfViewer._setScale({percent.ToString(System.Globalization.CultureInfo.InvariantCulture)})")
	End Sub

    ''' <summary>
    ''' Add a blank annotation open, user need draw
    ''' </summary>
    Public Function AddRedaction() As Boolean

        ' Clears stored images so ids start again at 1; the script runs directly, without the wait
        ' that DoAfterInitialized adds, and the result is always True.
        LastAnnotation = Nothing
        ImageAnnotations.Clear()
        Browser.ExecuteScriptAsync("redactionMode()")
        Return True

    End Function

        ''' <summary>
        ''' Add an image annotation to PDF Viewer
        ''' </summary>
        ''' <param name="annotation">Image annotation</param>
        ''' <returns>Boolean indicating if the user cancle stamp selection previous this code was executed</returns>
    Public Function AddImageAnnotation(annotation As Image, Optional stamp As cLookup = Nothing) As Boolean
		Dim page As Integer = 0
		' .Result blocks the calling thread until the script returns the page count.
		Dim pageCount As Integer = Convert.ToInt32(Browser.EvaluateScriptAsync("PDFViewerApplication.pagesCount").Result.Result)
        ' Only a one-page document skips the prompt.
        If pageCount = 1 Then page = 1 Else page = GetPageToProcess("Add annotation to page:", "Add Annotation")
		' GetPageToProcess returns -1 when the user leaves the box blank or cancels.
		If page < 0 Then Return False
        ' SRSCode is compared without case: every image except a "pdfwhiteout" stamp has its white
        ' made transparent, while whiteout keeps its white opaque.
        If stamp Is Nothing OrElse stamp.SRSCode.ToLower <> "pdfwhiteout" Then
			LastAnnotation = ImageHelper.ConvertImageWhiteToTransparent(annotation)
		Else
			LastAnnotation = ImageHelper.ConvertImageToByteArray(annotation)
		End If
		ImageAnnotations.Add(LastAnnotation)
		' Pixel size is converted to 96 DPI: a 300-pixel-wide image at 150 DPI is placed 192 wide,
		' at x 300, y 200.
		Browser.ExecuteScriptAsync($"addImageAnnotation({ImageAnnotations.Count},{{x: 300, y: 200, width: {(annotation.Width * 96.0 / annotation.HorizontalResolution).ToString(System.Globalization.CultureInfo.InvariantCulture)}, height: {(annotation.Height * 96.0 / annotation.VerticalResolution).ToString(System.Globalization.CultureInfo.InvariantCulture)}}}, {page})")

        Return True

    End Function

	''' <summary>
	''' Polls up to 10 times, 250 ms apart, until pagesCount is nonzero, then prompts with the
	''' current page as default. If the count stays 0, no number passes the range check and only a
	''' blank answer leaves the prompt.
	''' </summary>
	Public Function GetPageToProcess(question As String, title As String) As Integer
		Dim loop1 As Integer = 0
		Dim pageCount As Integer = 0
		Dim currentPage As Integer = 0
		While pageCount = 0 AndAlso loop1 < 10
			currentPage = Convert.ToInt32(Browser.EvaluateScriptAsync("PDFViewerApplication.page").Result.Result)
			pageCount = Convert.ToInt32(Browser.EvaluateScriptAsync("PDFViewerApplication.pagesCount").Result.Result)
			loop1 += 1
            Threading.Thread.Sleep(250)
        End While

        Dim choosePage As Integer
        Dim choosePageString As String = String.Empty
		 
        ' Repeats until the answer is an integer from 1 to pageCount; a blank answer returns -1.
        Do
            choosePageString = InputBox(question, title, currentPage.ToString(), -1, -1)
            If String.IsNullOrWhiteSpace(choosePageString) Then Return -1
            If Integer.TryParse(choosePageString, choosePage) AndAlso choosePage <= pageCount AndAlso choosePage > 0 Then Exit Do
            MessageBox.Show("Invalid page, please enter a valid page number.")
        Loop

		Return choosePage
	End Function

    ''' <summary>
    ''' Remove all opened annotations in current document
    ''' </summary>
    Public Sub RemoveAnnotation()
        LastAnnotation = Nothing
		ImageAnnotations.Clear()
		Browser.ExecuteScriptAsync("removeAnnotations()")
	End Sub

	Public Function GetAnnotations() As List(Of CefAnnotation)
		' Blocks until the script returns, then reads page, left, top, width, height and id from
		' each returned object through late binding.
		Dim result = Browser.EvaluateScriptAsync("getAnnotations()", Nothing).Result
		Dim annotations = DirectCast(result.Result, IEnumerable(Of Object))
		Return annotations.[Select](Function(annotation) New CefAnnotation With {
			.Page = annotation.page,
			.Rectangle = New Rectangle(annotation.left, annotation.top, annotation.width, annotation.height),
			.Image = If(ImageAnnotations.Count >= annotation.id, ImageAnnotations(annotation.id - 1), Nothing)
		}).ToList()
	End Function

	Private Sub DoAfterInitialized(action As String)
        ' Runs now when the page can take script; otherwise CefSharp queues the script until the
        ' page finishes loading.
        If Browser.IsBrowserInitialized AndAlso Browser.CanExecuteJavascriptInMainFrame Then
            Browser.ExecuteScriptAsync(action)
        Else
            Browser.ExecuteScriptAsyncWhenPageLoaded(action)
        End If
    End Sub

	Protected Overrides Sub Dispose(disposing As Boolean)
        If Browser IsNot Nothing Then
            ' Both handlers are detached before the browser is disposed.
            RemoveHandler Browser.ConsoleMessage, AddressOf ConsoleMessage
            If Browser.JavascriptObjectRepository IsNot Nothing Then RemoveHandler Browser.JavascriptObjectRepository.ResolveObject, AddressOf GetPdf
            Browser.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
