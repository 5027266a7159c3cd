' Loads a sorted document collection into the viewer and shows it either in the PDF browser or,
' page by page, in the IXView image control. It also saves redactions and annotations back to the
' document, cleans up temp files in the background, prints pages, and holds highlight and view
' state. Setting Documents picks the display path from the first item after sorting: PDFs go
' through SetPDF, and other types go through PageNumber and SetImage. Redaction runs in two clicks
' of the redact tool, with the caption recording which step comes next. Printing works through the
' shared _printDoc, whose PrintPage handler reads m_PrintDocument and m_PrintPageNumber, so
' callers set those before each Print call.
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports FENRIZA.Court.Business
Imports Drarivan.ImagXpressSdk
Imports Drarivan.NotateXpressSdk
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.CourtControls
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class ImageViewer
    Inherits UserControl


#Region "Properties"
    ''' <summary>
    ''' Assigning a collection clears the error label, leaves redact mode if it is active, and sorts
    ''' the items. Nothing or an empty collection then blanks the image view. A PDF first item opens
    ''' in the browser at page 1, and any other type is shown through PageNumber.
    ''' </summary>
    Public Property Documents() As cDocuments
        Get
            Return _documents
        End Get
        Set(value As cDocuments)
            lblError.Text = String.Empty
            lblError.Visible = False

            ' If already open and in redact mode, reset and exit so that we don't get the "unable to save" dialog
            If Not _documents Is Nothing AndAlso Redacting Then
                ' RedactMode runs before _documents is replaced, so it still acts on the
                ' collection that was loaded before.
                RedactMode(True)
            End If
            _documents = value
            ' IsPDF is cleared first so a Nothing or empty collection never keeps the flag from
            ' the previous documents; SetIsPDF sets it again only for a non-empty collection.
            IsPDF = False

            If Not _documents Is Nothing Then


                ' Case-note items are ordered by DocumentID first, so pages of different documents
                ' that share a DocumentSequence stay together; elsewhere only DocumentSequence and
                ' PageSequence decide the order.
                If Not _documents.ParentItem Is Nothing AndAlso TypeOf (_documents.ParentItem) Is cCaseNote Then
                    _documents.Sort("DocumentID ASC, DocumentSequence ASC, PageSequence ASC")
                Else
                    _documents.Sort("DocumentSequence ASC, PageSequence ASC")
                End If

                ' An empty collection exits here, before SetIsPDF reads the first item.
                If Documents.count = 0 Then
                    SetImage(Nothing, True)
                    Exit Property
                End If

                ' sets whether doc for first doc is PDF - do not look at sequence 1 because
                ' if this is a redaction of a nonPDF file, sequence 1 can be a PDF set of annotations
                SetIsPDF()

                If IsPDF Then
                    _pageNumber = 1
                    ' Only the first item is switched to stream access, because SetPDF loads only
                    ' Documents.FirstOrDefault.
                    _documents.Items(0).ImageAccessType = eImageAccessType.StreamGetImage
                    SetPDF()
                    Exit Property
                End If

                ' A page of 0 is treated as unset and goes through the PageNumber property rather
                ' than the _pageNumber field used on the PDF path; a non-zero page left from
                ' earlier is kept.
                If PageNumber = 0 Then
                    PageNumber = 1
                End If
            Else
                SetImage(Nothing, True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The result depends on the sort just applied, since the first item decides PDF mode; the
    ''' print-page tool is hidden for PDFs.
    ''' </summary>
    Private Sub SetIsPDF()
        Dim doc = Documents.FirstOrDefault
        IsPDF = doc.eDocumentExtension = eImageType.ImagePDF
        utmMain.Tools("printpage").SharedProps.Visible = (Not IsPDF)
    End Sub

    ''' <summary>
    ''' Visibility is kept only in the toolbar manager; there is no backing field.
    ''' </summary>
    Property NavigatorVisible As Boolean
        Get
            Return utmMain.Tools("navigator").SharedProps.Visible
        End Get
        Set(value As Boolean)
            utmMain.Tools("navigator").SharedProps.Visible = value
        End Set
    End Property

    Property RedactingVisible As Boolean
        Get
            Return utmMain.Tools("btnredact").SharedProps.Visible
        End Get
        Set(value As Boolean)
            utmMain.Tools("btnredact").SharedProps.Visible = value
        End Set
    End Property

    Property RubberBandEnabled() As Boolean
        Set(value As Boolean)
            _rubberbandEnabled = value
        End Set
        Get
            Return _rubberbandEnabled
        End Get
    End Property

    ''' <summary>
    ''' The Documents setter reads this flag to decide whether to leave redact mode, and each
    ''' successful save path clears it.
    ''' </summary>
    Private Property Redacting() As Boolean
        Get
            Return _redacting
        End Get
        Set(value As Boolean)
            _redacting = value
        End Set
    End Property

    Private Property Highlighting() As Boolean
        Get
            Return _highlighting
        End Get
        Set(value As Boolean)
            _highlighting = value
        End Set
    End Property

    ''' <summary>
    ''' Turning template editing on also hides the redact tool, but turning it off leaves that tool
    ''' hidden; the two highlight tools always follow the mode.
    ''' </summary>
    Property EditTemplateMode() As Boolean
        Set(ByVal value As Boolean)
            _editTemplateMode = value
            If _editTemplateMode Then
                RedactingVisible = False
            End If
            utmMain.Tools("Select Highlight").SharedProps.Visible = _editTemplateMode
            utmMain.Tools("Delete Highlight").SharedProps.Visible = _editTemplateMode
        End Set
        Get
            Return _editTemplateMode
        End Get
    End Property

    ReadOnly Property ZoomFactor() As Double
        Get
            Return IXView.ZoomFactor
        End Get
    End Property

    ''' <summary>
    ''' The value is kept in _scrollPosition as well as pushed to the view, and SetImage reads this
    ''' copy, not the view's live position, when it restores scrolling after a page change.
    ''' </summary>
    Property ScrollPosition() As Point
        Get
            Return _scrollPosition
        End Get
        Set(value As Point)
            _scrollPosition = value
            IXView.ScrollPosition = value
        End Set
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Replaces any delegate stored earlier in _delGetOverridePrompt.
    ''' </summary>
    Public Sub SetGetOverridePromptDelegate(pdelGetOverridePrompt As GetOverridePrompt)
        _delGetOverridePrompt = pdelGetOverridePrompt
    End Sub

    'Used for Citation Printing in Traffic.
    Public Sub SetDocumentsNoAction(ByVal documents As cDocuments)
        ' Unlike the Documents setter, this only stores the collection, sorts it and sets the PDF
        ' flag. Nothing is displayed, the redact state and error label are left alone, and the
        ' case-note DocumentID ordering is not applied.
        _documents = documents
        If Not _documents Is Nothing Then
            _documents.Sort("DocumentSequence ASC, PageSequence ASC")
            SetIsPDF()
        End If
    End Sub

    ''' <summary>
    ''' The fit is applied once; later page loads through SetImage pick their own fit only when no
    ''' image was shown before.
    ''' </summary>
    Public Sub SetFitStyle(ByVal FitStyle As ZoomToFitType)
        IXView.ZoomToFit(FitStyle)
    End Sub

    ''' <summary>
    ''' Stores the page, and only for a TIFF document whose page lies within 1..Count and already
    ''' has a stream does it redraw from that page's bytes. PageNumberChanged is raised every time,
    ''' for example with Count 3 and value 5, where nothing is redrawn.
    ''' </summary>
    Public Sub RefreshPageNumber(ByVal value As Integer)

        _pageNumber = value
        If Not Me.Documents Is Nothing Then
            ' The range check uses the count of the whole collection, not the count within the
            ' current DocumentSequence.
            If Me.Documents.Count >= _pageNumber AndAlso _pageNumber >= 1 Then
                If _documents.Count >= 1 AndAlso CurrentDocument.eDocumentExtension = eImageType.ImageTif Then
                    ' Pages whose stream is not loaded yet are not drawn, so the previous image
                    ' stays on screen.
                    If _documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber).ImageStream IsNot Nothing Then
                        SetImage(_documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber).DocumentBytes, True)
                    End If
                End If
            End If
        End If

        RaiseEvent PageNumberChanged(Me, EventArgs.Empty)
    End Sub

    Public Sub ClearViewer()
        ' Goes through the Documents setter, so Nothing also leaves redact mode and blanks the
        ' image view.
        Me.Documents = Nothing
    End Sub

#End Region

#Region "Stream Get Image"

    ''' <summary>
    ''' Until MediaImageReady reports the file, a click starts retrieval and shows the cancel
    ''' button. After that, a click hides the button and opens the file.
    ''' </summary>
    Private Sub picMedia_Click(sender As Object, e As EventArgs) Handles picMedia.Click
        If CurrentDocument Is Nothing Then Exit Sub
        If CurrentDocument.MediaImageReady() Then
            btnCancelStreamGetImage.Visible = False
            'Start Process for Media
            StartProcessForMedia()
        Else

            btnCancelStreamGetImage.Visible = True

            'Do Stream Get Image
            CurrentDocument.StreamGetImage()
        End If
    End Sub

    Private Sub btnCancelStreamGetImage_Click(sender As Object, e As EventArgs) Handles btnCancelStreamGetImage.Click
        If CurrentDocument Is Nothing Then Exit Sub
        ' Only sets the cancel flag on the current document; the cancel button stays visible here.
        CurrentDocument.CancelStreamGetFile = True
    End Sub

    Private Sub StartProcessForMedia()
        ' Process.Start on a file path opens it with the program registered for its extension; a
        ' missing file is silently skipped.
        If My.Computer.FileSystem.FileExists(CurrentDocument.MediaFileName) Then
            System.Diagnostics.Process.Start(CurrentDocument.MediaFileName)
        End If
    End Sub

    ''' <summary>
    ''' Media pages are shown in pnlMedia instead of the image view, with a type label and a
    ''' progress display reset to zero.
    ''' </summary>
    Private Sub SetImage(tempFileName As String) ' Just for media

        If (_documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber) IsNot Nothing) Then
            ' Removes the MEDIA. prefix and any asterisks for display, so MEDIA.MP4* is shown as
            ' MP4.
            lblFileType.Text = _documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber).DocumentExtension.Replace("MEDIA.", "").Replace("*", "")
        Else
            lblFileType.Text = String.Empty
        End If

        pnlMedia.BringToFront()
        Call Nav_Initalize()

        InitializeProgressLabels()

    End Sub

    Private Sub InitializeProgressLabels()
        ' Resets the progress display to zero out of the page's size in kilobytes.
        Dim dataLengthbytes As Long = _documents.GetByDocumentSequencePageSequence(DocumentSequence, _pageNumber).DataLength
        '"Round( then truncate" (rounding with a 0 decimal value truncates it) to get decimal places without trailing zeros
        Dim lengthInKB As Decimal = Math.Round(dataLengthbytes / 1024, 0)
        Dim amountretrieved As Decimal = 0

        lblAmountRetrieved.Text = amountretrieved.ToString()

        ' Example: a DataLength of 1,536,000 bytes is 1500 KB. Math.Round uses banker's rounding,
        ' so 2560 bytes (2.5 KB) shows as 2 KB.
        lblTotal.Text = lengthInKB.ToString() & "  KB"


        ' Refresh repaints the labels at once, so the reset values show before retrieval begins.
        lblAmountRetrieved.Refresh()
        lblTotal.Refresh()

        btnCancelStreamGetImage.Visible = False

        ' The bar counts kilobytes, the same unit lblTotal shows.
        pb.Maximum = Convert.ToInt32(lengthInKB)
        pb.Value = 0

        pb.Refresh()
    End Sub

#End Region

#Region "PDFBrowser"

    ''' <summary>
    ''' Loads only the first document's bytes at page 1 using the user's fit preference, then
    ''' updates navigation and the button state. HideLoading is in Finally, so the loading indicator
    ''' is removed even when Load throws.
    ''' </summary>
    Private Sub SetPDF()
        _pdfBrowser.Visible = True
        _pdfBrowser.BringToFront()
        _pdfBrowser.ShowLoading()
        Try

            ' The image view is hidden while the browser is shown, and SetImage reverses this by
            ' hiding the browser.
            IXView.Visible = False
            Dim doc = Me.Documents.FirstOrDefault
            _pdfBrowser.Load(doc.DocumentID, doc.DocumentBytes, If(CourtGlobals.Globals.UserPreferences.ImageFitHeight, PDFZoomToFitType.FitVisibleHeight, PDFZoomToFitType.FitVisibleWidth), 1, False)

            Nav_Initalize()
            SetButtonsVisiblitiy(doc)
            SetStampButtonVisibility(doc)
        Finally
            _pdfBrowser.HideLoading()
        End Try
    End Sub

#End Region

#Region "Image Methods"

    ''' <summary>
    ''' Replaces the image in IXView with new bytes, or clears it when pImg is Nothing, and keeps
    ''' the earlier zoom and scroll when an image was already shown. Layers are cleared and
    ''' navigation refreshed in both cases, and the view is shown again only when show is True.
    ''' </summary>
    Private Sub SetImage(Optional ByVal pImg() As Byte = Nothing, Optional ByVal show As Boolean = True)
        Try

            _pdfBrowser.Visible = False
            IXView.BringToFront()
            ' The view is hidden and its layout suspended while the image is swapped, and Finally
            ' resumes layout even if a step throws.
            IXView.Visible = False
            IXView.SuspendLayout()


            If Not pImg Is Nothing Then

                Dim points As New Point(0, 0)
                Dim ZoomFactor As Double = 0.0
                Dim ImX As ImageX = Nothing
                Dim hDib As IntPtr = Nothing
                Dim hDib_empty As IntPtr = Nothing


                ' Zoom and scroll come from the outgoing image; if reading them fails they stay 0,
                ' which the code below treats as having no previous image.
                If Not IXView.Image Is Nothing Then
                    Try
                        points = New Point(ScrollPosition.X, ScrollPosition.Y)
                        ZoomFactor = IXView.ZoomFactor
                    Catch
                    End Try

                    ImX = IXView.Image

                    If ImX.BitsPerPixel > 0 Then
                        ' ToHdib returns a handle to a device-independent bitmap, which is
                        ' released with GlobalFree below once the new image is in place.
                        hDib = ImX.ToHdib(True)
                    End If
                End If

                Dim newImgX As ImageX = Nothing
                If Not pImg Is Nothing Then
                    newImgX = ImageX.FromByteArray(IXXP, pImg)
                End If
                IXView.Image = newImgX

                'If the zoom factor was 0, then there is no image to view.  So, zoom to fit and if ZoomFactor was not 0 then keep the scroll position and the zoom factor the same.
                If ZoomFactor = 0 Then
                    ' The fit follows the ImageFitHeight preference, the same one SetPDF uses for
                    ' the browser.
                    If CourtGlobals.Globals.UserPreferences.ImageFitHeight Then
                        IXView.ZoomToFit(ZoomToFitType.FitVisibleHeight)
                    Else
                        IXView.ZoomToFit(ZoomToFitType.FitVisibleWidth)
                    End If
                End If


                ' A saved position of (0,0) is not reapplied, so the new image keeps whatever
                ' position the view gives it.
                If points.X <> 0 OrElse points.Y <> 0 Then
                    ScrollPosition = New Point(points.X, points.Y)
                End If

                ' hDib_empty holds IntPtr.Zero, so GlobalFree runs only when ToHdib actually
                ' returned a handle.
                If Not ImX Is Nothing AndAlso hDib <> hDib_empty Then
                    GlobalFree(hDib)
                End If
                If Not ImX Is Nothing Then
                    ' The old ImageX is disposed only after the new one is assigned, so the view
                    ' never holds a disposed image.
                    ImX.Dispose()
                End If

            Else

                ' With no new bytes, a loaded image's DIB handle is freed before the image is
                ' disposed and the view emptied; an image with zero bits per pixel skips the
                ' handle step.
                If Not IXView.Image Is Nothing AndAlso IXView.Image.BitsPerPixel > 0 Then
                    GlobalFree(IXView.Image.ToHdib(True))
                    IXView.Image.Dispose()
                    IXView.Image = Nothing
                Else
                    If Not IXView.Image Is Nothing Then
                        IXView.Image.Dispose()
                        IXView.Image = Nothing
                    End If
                End If

            End If


            Try
                ' The annotation layers belong to the previous page; an InvalidLayerException
                ' while clearing them is ignored.
                IXNotate.Layers.Clear()
            Catch ex As InvalidLayerException
            End Try

            Call Nav_Initalize()

        Finally
            IXView.ResumeLayout(True)
            If show Then
                IXView.Update()
                IXView.Visible = True
            End If

        End Try
    End Sub

    ''' <summary>
    ''' The redact tool's caption decides the action. From Redact or Redact Image it asks the
    ''' browser for a redaction and switches to a red Save Redaction caption; from any other caption
    ''' it restores a black Redact caption, saves, and raises FinishedRedaction. Errors are shown in
    ''' a message box rather than passed on.
    ''' </summary>
    Public Sub RedactModePDF()
        Try
            Dim redactBtn = DirectCast(utmMain.Tools("btnRedact"), Infragistics.Win.UltraWinToolbars.ButtonTool)
            ' The comparisons ignore case, so a caption of REDACT also counts as not yet
            ' redacting.
            If String.Compare(redactBtn.SharedProps.Caption, "Redact", True) = 0 OrElse String.Compare(redactBtn.SharedProps.Caption, "Redact Image", True) = 0 Then
                'We are about to enter into redact mode.  Start redacting.
                If Not _pdfBrowser.AddRedaction() Then Exit Sub  'If the user cancels adding a redaction, exit now back to non-redact mode. The save button is still displayed.
                'btnRedact is on the button bar and the Toolstrip
                Redacting = True
                Dim button = redactBtn
                ' After this caption change the next click no longer matches and takes the save
                ' branch.
                button.SharedProps.Caption = "Save Redaction"
                button.SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red

            Else
                'not redact mode.
                Dim button = redactBtn
                button.SharedProps.Caption = "Redact"
                button.SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Black

                ' The caption is reset before saving; Redacting and FinishedRedaction are reached
                ' only when saving returns without throwing.
                CreateOriginalAndSaveAnnotations()

                Redacting = False
                RaiseEvent FinishedRedaction()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error Setting Redact Mode", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only after CreateOriginal succeeds. The extension is matched by substring with
    ''' ToLower, so tif also matches TIFF; an extension containing neither tif nor pdf saves
    ''' nothing.
    ''' </summary>
    Private Sub CreateOriginalAndSaveAnnotations()
        If Not CurrentDocument Is Nothing Then
            If CreateOriginal() Then
                If CurrentDocument.DocumentExtension.ToLower.Contains("tif") Then
                    SaveAnnotationTif()
                ElseIf CurrentDocument.DocumentExtension.ToLower.Contains("pdf") Then
                    SaveAnnotationPDF()
                    ' The saved PDF is loaded again from stream access, and the page number is
                    ' kept and restored because SetPDF starts the browser at page 1.
                    CurrentDocument.ImageAccessType = eImageAccessType.StreamGetImage
                    Dim page = PageNumber
                    SetPDF()
                    PageNumber = page
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False only for a read-only document, after telling the user; a failure to create the
    ''' original is thrown, not returned. While SettingSignature is True, the original copy is
    ''' skipped.
    ''' </summary>
    Private Function CreateOriginal() As Boolean

        If CurrentDocument.OpenedReadOnly = True Then
            MessageBox.Show("This Image has been marked Read Only because it is a live image.  It Cannot be changed while this application is in test mode.", "Read Only Image - Changes will not be saved", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        'Before we re-write the file, save the redactions in the database if the current image doesn't have the original image.
        If SettingSignature = False Then
            ' A document that already has an original image does not call CreateOriginalImage
            ' again, so a second redaction leaves the first original in place.
            If CurrentDocument.HasOriginalImage = False Then
                If Not CurrentDocument.CreateOriginalImage Then
                    Throw New Exception("Could not create the original image for " & CurrentDocument.ToString & ": " & CurrentDocument.LastError.Message, CurrentDocument.LastError)
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves through SaveRedaction, then clears the layers, turns off ImagXpressSave, resets both
    ''' mode flags and disconnects the annotation client, in that order.
    ''' </summary>
    Private Sub SaveAnnotationTif()
        Call SaveRedaction(Nothing, True)
        Try
            IXNotate.Layers.Clear()
        Catch ex As InvalidLayerException
        End Try
        IXNotate.ImagXpressSave = False

        Redacting = False
        SettingSignature = False
        IXNotate.ClientDisconnect()
    End Sub

    ''' <summary>
    ''' While True, CreateOriginal skips the original copy; each successful save path sets it back
    ''' to False.
    ''' </summary>
    Public Property SettingSignature As Boolean
        Get
            Return _settingSignature
        End Get
        Set(value As Boolean)
            _settingSignature = value
        End Set
    End Property

    Private Sub SaveAnnotationPDF()

        Try
            ' Merges the browser's annotations into the stored PDF bytes and saves the result as
            ' the document's image, then marks the document as not OCRed before saving it.
            Using ms = PDFHelper.AddAnnotations(CurrentDocument.DocumentBytes, _pdfBrowser.GetAnnotations)
                If Not CurrentDocument.SaveImage(ms, True, 0, True, "", True, True) Then
                    Throw New Exception(CurrentDocument.LastError.Message, CurrentDocument.LastError)
                End If
                CurrentDocument.OCRed = False
                CurrentDocument.Save()
            End Using
        Catch ex As IOException
            MessageBox.Show(ex.Message, "File Access Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An IOException leaves Redacting and SettingSignature set. Other exceptions clear
            ' both flags and are passed on to the caller, which shows them.
            Exit Sub
        Catch ex As Exception
            Redacting = False
            SettingSignature = False
            Throw
        End Try
        Redacting = False
        SettingSignature = False
    End Sub

    ''' <summary>
    ''' Deletion runs on a BackgroundWorker so the UI thread is not blocked, and the completion
    ''' handler detaches the handlers and disposes the worker.
    ''' </summary>
    Private Sub DeleteTempFiles()
        Dim worker = New BackgroundWorker()
        AddHandler worker.DoWork, AddressOf DeleteTempFiles_Async
        AddHandler worker.RunWorkerCompleted, AddressOf FinishAsyncDeleteFiles
        worker.RunWorkerAsync()
    End Sub

    Private Sub DeleteTempFiles_Async(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Files that cannot be deleted stay in listTempFiles, so a later call tries them again.
        For i = listTempFiles.Count - 1 To 0 Step -1 'IMPORTANT! We MUST go backwards in the list since we are deleting from it!!!!
            Try
                File.Delete(listTempFiles(i))
                listTempFiles.RemoveAt(i)
            Catch
                'just continue
            End Try
        Next
    End Sub

    ''' <summary>
    ''' RemoveHandler undoes the AddHandler calls in DeleteTempFiles, so the worker no longer refers
    ''' to this control.
    ''' </summary>
    Private Sub FinishAsyncDeleteFiles(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        'get the worker and deallocate memory
        Dim worker = TryCast(sender, BackgroundWorker)

        If Not worker Is Nothing Then
            RemoveHandler worker.DoWork, AddressOf DeleteTempFiles_Async
            RemoveHandler worker.RunWorkerCompleted, AddressOf FinishAsyncDeleteFiles

            worker.Dispose()
        End If
    End Sub
#End Region

#Region "Imaging the Doc Code"

    ''' <summary>
    ''' Shared by all the print methods; it is created on demand and disposed, then set to Nothing,
    ''' after PrintImage or when a caller asks for disposal.
    ''' </summary>
    Private WithEvents _printDoc As System.Drawing.Printing.PrintDocument


    Public Sub PrintCurrentImage()
        PrintImage(Printing.PrintRange.CurrentPage)
    End Sub

    ''' <summary>
    ''' Prints the current document as a single page after the user confirms the dialog. The minimum
    ''' and maximum page are both 1, so any range the user picks prints the same page. Cancelling
    ''' exits before the document is disposed.
    ''' </summary>
    Public Sub PrintImage(ByVal pDefaultPrintRange As Printing.PrintRange)

        If CurrentDocument Is Nothing Then Exit Sub

        m_PrintDocumentTotalPagecount = 1
        m_PrintPageNumber = 1

        If _printDoc Is Nothing Then
            _printDoc = New System.Drawing.Printing.PrintDocument
        End If

        With _printDoc
            .PrinterSettings.Collate = True
            .DocumentName = "Image " & CurrentDocument.ToString
            .DefaultPageSettings.Margins.Left = 0
            .DefaultPageSettings.Margins.Right = 0
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Margins.Bottom = 0
            ' Uses the first resolution the printer lists.
            .DefaultPageSettings.PrinterResolution = .PrinterSettings.PrinterResolutions(0)

            .PrinterSettings.FromPage = 1
            .PrinterSettings.ToPage = 1
            .PrinterSettings.MinimumPage = 1
            .PrinterSettings.MaximumPage = 1

        End With

        Using printDialog As New PrintDialog
            With printDialog
                .Document = _printDoc
                .AllowCurrentPage = True
                .AllowSomePages = True
                .UseEXDialog = True
                .AllowSelection = False
                If .ShowDialog = DialogResult.OK Then
                    If _printDoc.PrinterSettings.PrintRange = Printing.PrintRange.CurrentPage Then
                        _printDoc.PrinterSettings.FromPage = 1
                        _printDoc.PrinterSettings.ToPage = 1
                    End If
                Else
                    Exit Sub
                End If
            End With
        End Using

        m_PrintDocument = CurrentDocument

        ' Print raises PrintPage only once, because the handler sets HasMorePages to False.
        _printDoc.Print()

        If _printDoc IsNot Nothing Then
            _printDoc.Dispose()
            _printDoc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Prints every item with the given DocumentSequence. A TIFF item prints as one page; for other
    ''' types it prints pages 1 through the PageSequence of the item stored at page 1. The dialog is
    ''' shown only when no printer name is set.
    ''' </summary>
    Private Sub PrintDocument(ByVal pDocuments As cDocuments, ByVal pDocSequence As Integer, ByVal DisposePrinter As Boolean)
        Try
            m_fileNames.Clear()

            If _printDoc Is Nothing Then
                _printDoc = New System.Drawing.Printing.PrintDocument
            End If

            If _printDoc.PrinterSettings.PrinterName.Length = 0 Then

                Using printDialog As New PrintDialog
                    With printDialog
                        .Document = _printDoc
                        .AllowCurrentPage = True
                        .AllowSomePages = True
                        .UseEXDialog = True
                        .AllowSelection = False
                        If .ShowDialog = DialogResult.OK Then

                        Else
                            Exit Sub
                        End If
                    End With
                End Using

            End If

            ' The total page count is stored for the job before any page is printed.
            m_PrintDocumentTotalPagecount = pDocuments.Count(pDocSequence)

            For Each doc In pDocuments
                If doc.DocumentSequence = pDocSequence Then
                    If doc.eDocumentExtension = eImageType.ImageTif Then
                        PrintPage(doc, doc.PageSequence, 1, False)
                    Else
                        Dim pageSequence1Doc = pDocuments.GetByDocumentSequencePageSequence(pDocSequence, 1)
                        For PageNumber As Integer = 1 To pageSequence1Doc.PageSequence
                            If PageNumber = 1 Then
                                PrintPage(pageSequence1Doc, PageNumber, pageSequence1Doc.PageSequence, False)
                            Else
                                PrintPage(pageSequence1Doc, PageNumber, 0, False)
                            End If
                        Next
                    End If
                End If
            Next

            If DisposePrinter AndAlso _printDoc IsNot Nothing Then
                _printDoc.Dispose()
                _printDoc = Nothing
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared print state and prints one page through _printDoc.
    ''' </summary>
    Private Sub PrintPage(ByVal pcDocument As cDocument, ByVal PageNumber As Integer, ByVal pTotalPages As Integer, ByVal DisposePrinter As Boolean)
        Try
            m_PrintDocument = pcDocument
            m_PrintPageNumber = PageNumber

            If _printDoc Is Nothing Then
                _printDoc = New System.Drawing.Printing.PrintDocument
            End If

            ' With no printer name, it returns without printing and without disposing.
            If _printDoc.PrinterSettings.PrinterName = "" Then Exit Sub

            With _printDoc
                .DefaultPageSettings.Margins.Left = 0
                .DefaultPageSettings.Margins.Right = 0
                .DefaultPageSettings.Margins.Top = 0
                .DefaultPageSettings.Margins.Bottom = 0
                .DefaultPageSettings.PrinterResolution = .PrinterSettings.PrinterResolutions(0)
                .DocumentName = "ImageDocument"


                .Print()
            End With

            If DisposePrinter AndAlso _printDoc IsNot Nothing Then
                _printDoc.Dispose()
                _printDoc = Nothing
            End If
        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Draws one page in an area equal to the page bounds minus twice the horizontal and three
    ''' times the vertical hard margin. Example: an 850 by 1100 page with hard margins 25 and 20
    ''' gives 800 by 1040.
    ''' </summary>
    Private Sub _printDoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles _printDoc.PrintPage

        If _printDoc Is Nothing Then
            _printDoc = New System.Drawing.Printing.PrintDocument
        End If

        Dim hardMarginX As Integer = _printDoc.DefaultPageSettings.HardMarginX
        Dim hardMarginY As Integer = _printDoc.DefaultPageSettings.HardMarginY

        Dim pictureW = e.PageBounds.Width - (hardMarginX * 2)
        Dim pictureH = e.PageBounds.Height - (hardMarginY * 3)

        If Not m_PrintDocument Is Nothing Then
            Dim pTempFileName As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)

            Dim bm As System.Drawing.Bitmap

            If m_PrintDocument.eDocumentExtension = eImageType.ImagePDF Then
                ' PDFs are drawn straight to a bitmap of the target size, so the temp path is
                ' never written on this branch.
                bm = m_PrintDocument.GetBitMap(m_PrintPageNumber, pictureW, pictureH, False)
            Else
                ' Other types go through a temp file. Bitmap.FromFile locks the file until the
                ' bitmap is disposed, which is why disposal comes before File.Delete.
                File.WriteAllBytes(pTempFileName, m_PrintDocument.DocumentBytes)
                bm = DirectCast(Bitmap.FromFile(pTempFileName), Bitmap)
            End If

            If Not bm Is Nothing Then
                e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                ' The image is stretched to the computed size from the page origin, whatever its
                ' aspect ratio.
                e.Graphics.DrawImage(bm, 0, 0, pictureW, pictureH)
                bm.Dispose()
                bm = Nothing
            End If

            Try
                File.Delete(pTempFileName)
            Catch
            End Try
        End If


        ' Each Print call gives exactly one page, and multi-page output comes from calling Print
        ' once per page.
        e.HasMorePages = False

    End Sub

#End Region

#Region "Highlight"

    ''' <summary>
    ''' Setting False also zeroes the stored highlight rectangle; setting True keeps the stored
    ''' coordinates.
    ''' </summary>
    Public Property HighlightChanged() As Boolean
        Get
            Return _HighlightChanged
        End Get
        Set(value As Boolean)
            _HighlightChanged = value
            If Not value Then
                _HighlightX = 0
                _HighlightY = 0
                _HighlightH = 0
                _HighlightW = 0
            End If
        End Set
    End Property

    ReadOnly Property HighlightX() As Integer
        Get
            Return _HighlightX
        End Get


    End Property

    ReadOnly Property HighlightY() As Integer
        Get
            Return _HighlightY
        End Get
    End Property

    ReadOnly Property HighlightW() As Integer
        Get
            Return _HighlightW
        End Get
    End Property

    ReadOnly Property HighlightH() As Integer
        Get
            Return _HighlightH
        End Get
    End Property

    ''' <summary>
    ''' Any pair whose sum is 0 is ignored, so (0,0) and also (5,-5) leave the scroll position
    ''' unchanged.
    ''' </summary>
    Public Sub SetScrollPosition(ByVal X As Integer, ByVal Y As Integer)
        If X + Y <> 0 Then
            ScrollPosition = New Point(X, Y)
        End If
    End Sub

    ''' <summary>
    ''' A zoom of 0 is ignored and the current zoom is kept; SetImage also treats 0 as having no
    ''' previous image.
    ''' </summary>
    Public Sub SetZoomFactor(ByVal ZoomFactor As Double)
        If ZoomFactor <> 0 Then
            IXView.ZoomFactor = ZoomFactor
        End If
    End Sub
#End Region

End Class
