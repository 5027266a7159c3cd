' The ImageViewer control's setup, display options and page switching for paged images and PDFs.
' Both constructors run Initialize, which prepares the imaging runtime, attaches the annotation
' layer to the view and docks an embedded browser for PDFs. Setting PageNumber goes to
' HandlePageChangePDF when IsPDF is set, otherwise to HandlePageChange. HandlePageChange releases
' the page being left, finds the cDocument for DocumentSequence and the new page, and shows either
' TIFF bytes or a PDF media file. CurrentDocument reads through the same page state, and setting
' it rebinds Documents and moves to that document's page.
Imports CourtControls
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports System.IO
Imports Drarivan.ImagXpressSdk
Imports FENRIZA.Court.Functions
Imports System.Drawing.Printing
Imports FENRIZA.Court.Constants

Partial Public Class ImageViewer
	Inherits System.Windows.Forms.UserControl

    Public WithEvents tsNavigator As System.Windows.Forms.ToolStrip

    Private disposed As Boolean = False

    ''' <summary>
    ''' Stores the override-prompt delegate first, then does the same setup as the parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New(ByRef pGetOverridePrompt As GetOverridePrompt)
        SetGetOverridePromptDelegate(pGetOverridePrompt)
        InitializeComponent()
        Initialize()
    End Sub
    Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
        Initialize()
    End Sub
    ''' <summary>
    ''' Must run after InitializeComponent, because it uses IXView, pnlMedia and
    ''' ImageViewer_Fill_Panel, which that call creates.
    ''' </summary>
    Private Sub Initialize()
        'Unlock the runtime for the option
        IXXP.Licensing.UnlockRuntime(1908224971, 373671632, 1341321345, 16819)
        IXXP.Licensing.LicenseEditionChoice = Drarivan.ImagXpressSdk.LicenseEditionType.ImagXpressProfessional
        'Set the handle of the notate xpress
        IXNotate.ClientWindow = IXView.Handle
        'Set the location of the media panel
        pnlMedia.SendToBack()
        ' One browser is created per control and fills the panel. When it reports a page change,
        ' it passes updatePage False, so the browser is not told to move to the page it just
        ' reported.
        _pdfBrowser = New FENRIZA.Court.CourtControls.CefBrowser()
        _pdfBrowser.PageChange = Sub(page As Integer, pageCount As Integer)
                                     _pdfDocumentCount = pageCount
                                     HandlePageChangePDF(page, False)
                                 End Sub
        _pdfBrowser.Dock = DockStyle.Fill
        Me.ImageViewer_Fill_Panel.Controls.Add(_pdfBrowser)
    End Sub

    ''' <summary>
    ''' Annotations are removed only through the PDF browser. Nothing happens if the browser has not
    ''' been created.
    ''' </summary>
    Private Sub RemoveAnnotations()
        If _pdfBrowser IsNot Nothing Then
            _pdfBrowser.RemoveAnnotation()
        End If
    End Sub
	Public Property ToolBarVisible() As Boolean
		Get
			Return Me.utmMain.Visible
		End Get
		Set(ByVal Value As Boolean)
			Me.utmMain.Visible = Value
        End Set
    End Property

    Public Property IsPDF As Boolean
    Private _inPopOutMode As Boolean = False
    ''' <summary>
    ''' Changing the mode rechecks the toolbar buttons at once. Reading CurrentDocument for this can
    ''' itself reset an out-of-range page.
    ''' </summary>
    Public Property InPopOutMode() As Boolean
        Get
            Return _inPopOutMode
        End Get
        Set(ByVal value As Boolean)
            _inPopOutMode = value
            SetButtonsVisiblitiy(CurrentDocument)
        End Set
    End Property
    Private _showDeleteButton As Boolean = False
    Public Property ShowDeleteButtons() As Boolean
        Get
            Return _showDeleteButton
        End Get
        Set(ByVal value As Boolean)
            _showDeleteButton = value
            ' Shows or hides the toolbar tool keyed "mnuDelete" so it matches the flag.
            Me.utmMain.Tools("mnuDelete").SharedProps.Visible = _showDeleteButton
        End Set
    End Property
    Private _showPrintButton As Boolean = False
    Public Property ShowPrintButton() As Boolean
        Get
            Return _showPrintButton
        End Get
        Set(ByVal value As Boolean)
            _showPrintButton = value
            Me.utmMain.Tools("print").SharedProps.Visible = _showPrintButton
        End Set
    End Property

    Private _allPagesDeleted As Boolean = False
    Public Property AllPagesDeleted() As Boolean
        Get
            Return _allPagesDeleted
        End Get
        Set(ByVal value As Boolean)
            _allPagesDeleted = value
        End Set
    End Property
    Private _readOnly As Boolean = False
    Public Property [ReadOnly]() As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            _readOnly = value
        End Set
    End Property
    Private _imprintAsync As Boolean = False
    Public Property ImprintAsync() As Boolean
        Get
            Return _imprintAsync
        End Get
        Set(value As Boolean)
            _imprintAsync = value
        End Set
    End Property
    Public Property FromScanBatch As Boolean = False
    Public Property ScanBatchEnableTimeStamp As Boolean = False
    Public Property DocumentSequence As Integer = 1
    Public Property PageNumber() As Integer
        Get
            Return _pageNumber
        End Get
        Set(ByVal value As Integer)
            ' Assigning the page already shown does nothing, so the image is not reloaded.
            If _pageNumber <> value Then
                If IsPDF Then
                    HandlePageChangePDF(value, True)
                Else
                    HandlePageChange(value)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' updatePage is True when the change starts in this control and False when the browser raised
    ''' it. Nav_SetPageCount then refreshes the navigator from the stored page and
    ''' _pdfDocumentCount.
    ''' </summary>
    Private Sub HandlePageChangePDF(value As Integer, updatePage As Boolean)
        If updatePage Then
            _pdfBrowser.SetPage(value)
        End If
        _pageNumber = value
        Nav_SetPageCount()
    End Sub
    Private Sub HandlePageChange(value As Integer)
        ' _pageNumber still holds the old page here, so the stream fetch being cancelled belongs
        ' to the page being left. This cleanup is skipped while _overPage is set, which happens
        ' when CurrentDocument resets an out-of-range page.
        If Not _overPage AndAlso Documents IsNot Nothing AndAlso Documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber) IsNot Nothing Then
            Documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber).CancelStreamGetFile = True

            If Not CurrentDocument Is Nothing Then
                RemoveHandler Me.CurrentDocument.ProgressUpdate, AddressOf Me.HandleProgress
                Me.CurrentDocument.DisposeOfImageStream()
                CurrentDocument.DisposeOfMediaFile()
            End If
        End If

        ' Cleared before loading, so a page that has no PDF does not keep the previous file name.
        _mediaFileName = String.Empty
        _pageNumber = value

        ' The upper bound uses the count of all documents, not of this DocumentSequence. For
        ' example, with 5 items, page 6 or page 0 fails here. A page that passes can still find no
        ' match below and fall into the Else branch.
        If Documents IsNot Nothing AndAlso Documents.Count() >= _pageNumber AndAlso _pageNumber >= 1 AndAlso _documents.Count() >= 1 Then
            If _documents.Where(Function(x) (x.DocumentSequence = DocumentSequence AndAlso x.PageSequence = _pageNumber)).FirstOrDefault IsNot Nothing Then
                Dim cDoc As Business.cDocument = _documents.Where(Function(x) (x.DocumentSequence = DocumentSequence AndAlso x.PageSequence = _pageNumber)).FirstOrDefault

                Dim originalExists As Boolean = cDoc.HasOriginalImage

                ' The view-original tool appears only when the page has an original and the user
                ' holds the ViewOriginalImages right.
                Me.utmMain.Tools("vieworiginal").SharedProps.Visible = originalExists AndAlso
                                                                       CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("ViewOriginalImages")

                ' The original is used only when all three conditions hold. For example, if
                ' viewOriginal is True but there is no original image, Post_Processing is used.
                cDoc.ImageAccessType = If(viewOriginal AndAlso originalExists AndAlso CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("ViewOriginalImages"),
                                            eImageAccessType.Original, eImageAccessType.Post_Processing)

                If cDoc.HasImage Then

                    'button visibility enable/disable
                    Me.SetButtonsVisiblitiy(cDoc)

                    'Set the visibility of the stamp buttons depending on Access Permission 
                    Me.SetStampButtonVisibility(cDoc)

                    ' TIFF pages are shown from bytes. For PDF pages, the progress handler is
                    ' attached before RequestMediaFileName, so the fetch can report progress. Any
                    ' other extension reaches no SetImage call.
                    If cDoc.eDocumentExtension = eImageType.Tiff Then
                        'Send the document image to the user control
                        SetImage(cDoc.DocumentBytes, True)
                    ElseIf cDoc.eDocumentExtension = eImageType.PDF Then
                        AddHandler cDoc.ProgressUpdate, AddressOf Me.HandleProgress

                        cDoc.RequestMediaFileName()
                        'If there is a media panel enable data then set the image this way.. by media file name

                        SetImage(cDoc.MediaFileName)
                    End If
                Else
                    'Set the image to the no image available bitmap
                    SetImage(Nothing, True)
                    'Disable buttons and navigators if no pageNumber
                    SetButtonsVisiblitiy(Nothing)
                End If
                cDoc = Nothing
                'when there is no image
            Else
                'Disable buttons and navigators if no pageNumber
                SetButtonsVisiblitiy(Nothing)
            End If
        Else
            'Disable buttons and navigators if no pageNumber
            SetButtonsVisiblitiy(Nothing)
        End If
        'Raise the page number changed event
        RaiseEvent PageNumberChanged(Me, EventArgs.Empty)
    End Sub

    Private _banding As Boolean = False
    Private _point1 As New Point()
    Private _point2 As New Point()
    Private _editTemplateMode As Boolean = False
    ''' <summary>
    ''' Reset on every non-PDF page change.
    ''' </summary>
    Private _mediaFileName As String = String.Empty

    Private _documentCollection As Business.cDocuments
    ''' <summary>
    ''' Counts progress events since the labels and bar were last redrawn.
    ''' </summary>
    Private _counter As Integer = 0
    ''' <summary>
    ''' True only while the CurrentDocument getter resets the page, so HandlePageChange skips
    ''' cancelling and disposing during that reset.
    ''' </summary>
    Private _overPage As Boolean = False
    Private _scrollPosition As New Point(0, 0)
    Private listTempFiles As New List(Of String)
    Private m_fileNames As New List(Of String)
    Private m_PrintDocumentTotalPagecount As Integer = 0
    Private m_PrintPageNumber As Integer = 0
    Public NoResize As Boolean = False
    Private _allowrestamp As Boolean = False
    Private _allowStamp As Boolean = False
    Private _fileDate As DateTime = DateTime.MinValue
    Private _currentTempPaths As New List(Of String)

    ''' <summary>
    ''' Redraws only on every tenth event or when retrieval is complete, then resets the counter.
    ''' For example, with TotalAmount 20480 and AmountRetrieved 10240, lblTotal shows "20  KB" and
    ''' the bar is set to 10.
    ''' </summary>
    Private Sub HandleProgress(sender As Object, e As ProgressUpdateEventArgs)

        _counter = _counter + 1
        If _counter = 10 OrElse e.AmountRetrieved >= e.TotalAmount Then

            'then set that to the risk progress bar
            Dim total As Decimal
            ' Math.Round with 0 digits rounds halves to the even number. 1536/1024 = 1.5 gives 2,
            ' and 2560/1024 = 2.5 also gives 2.
            total = Math.Round(e.TotalAmount / 1024, 0)
            Dim amt As Decimal
            amt = Math.Round(e.AmountRetrieved / 1024, 0)

            Me.lblAmountRetrieved.Text = amt.ToString()
            Me.lblTotal.Text = total.ToString() + "  KB"
            ' The bar value is in kilobytes. ProgressBar throws if this value is outside its
            ' Minimum..Maximum range.
            Me.pb.Value = amt

            Me.pb.Refresh()
            Me.lblAmountRetrieved.Refresh()
            Me.lblTotal.Refresh()
            _counter = 0

        End If
        'Once we retrieve the stream disable the progress bar and cancel buttons
        If e.AmountRetrieved >= e.TotalAmount Then
            ' The cancel button stays visible only while bytes are still outstanding. It is
            ' updated on every event, not only on redraw events.
            Me.btnCancelStreamGetImage.Visible = False
        Else
            Me.btnCancelStreamGetImage.Visible = True
        End If
    End Sub
    Private _rubberBandPoint1 As New Point
    Private _rubberBandPoint2 As New Point

    ''' <summary>
    ''' In PDF mode this returns the first document. Otherwise, a page beyond this sequence's count
    ''' is reset to 1, or to 0 when Documents is empty, through the PageNumber setter. That reset
    ''' loads the page. For example, with 3 pages in the sequence and PageNumber 4, the check 3
    ''' &gt;= 3 resets the page to 1.
    ''' </summary>
    Public Property CurrentDocument As Business.cDocument
        Get
            If Documents IsNot Nothing Then
                If IsPDF Then
                    Return Documents.FirstOrDefault
                Else
                    'while over page we will return the first page
                    If (PageNumber - 1) >= Documents.Count(DocumentSequence) Then
                        _overPage = True
                        If Documents.Count() > 0 Then
                            PageNumber = 1
                        Else
                            PageNumber = 0
                        End If
                        _overPage = False
                    End If
                    If PageNumber > 0 Then
                        Return Documents.GetByDocumentSequencePageSequence(DocumentSequence, PageNumber)
                    Else
                        Return Nothing
                    End If
                End If
            Else
                Return Nothing
            End If

        End Get
        Set(ByVal value As Business.cDocument)
            ' A Nothing value only shows the error label, and Documents stays as it was.
            If value Is Nothing Then
                lblError.Text = "Image not found or document is nothing."
                lblError.Visible = True
                Exit Property
            End If
            lblError.Text = String.Empty
            lblError.Visible = False
            ' A document with no parent collection is wrapped in a new single-item cDocuments, so
            ' that paging and the lookups above still work.
            If value.ParentDocuments Is Nothing Then
                Dim pNewDocuments As New cDocuments(Nothing, Nothing)
                pNewDocuments.Items.Add(value)
                Me.Documents = pNewDocuments
            Else
                Me.Documents = value.ParentDocuments
            End If
            If value IsNot Nothing Then
                ' Moves the navigator to the document's own page sequence. The button refreshes
                ' below then read CurrentDocument, which may reset an out-of-range page.
                Nav_MoveTo(value.PageSequence)
            End If
            Me.SetButtonsVisiblitiy(Me.CurrentDocument)
            'Set the visibility of the stamp buttons depending on Access Permission 
            Me.SetStampButtonVisibility(Me.CurrentDocument)
        End Set
    End Property
End Class
