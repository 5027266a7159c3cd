' Shows the pages of one image record chosen from a keyed collection and lets the user scan,
' import, delete, stamp, redact and print them. SelectImage builds _pages from the record's
' non-deleted documents, sorted by document and page sequence, and picks _pageIndex and _frame.
' ShowPage then draws that entry: TIF and image pages go to the IXView viewer, and PDF and Word
' files are written to a temp file and loaded into the word control. Every change first passes
' ValidateImageModification and writes through the document objects. It then calls SelectImage
' again, so the list and index match the stored pages, and raises events so the host can refresh.
' _pages, _pageIndex, _frame and _frameCount are shared by the navigation, display and stamping
' code, and ShowPage expects them to agree.
Imports System.Collections.Specialized
Imports System.Drawing.Printing
Imports Drarivan.ImagXpressSdk
Imports Infragistics.Win.UltraWinToolbars

''' <summary>How a viewer opens a record's documents: as page images, or as PDF.</summary>
Public Enum eDocType
    Image
    ''' <summary>
    ''' With Pdf, SelectImage also uses the page number it is given as the page to open within the
    ''' file, not only to find the page record.
    ''' </summary>
    Pdf
End Enum

''' <summary>
''' The case image viewer: shows the documents of the image records it is given (dockets,
''' citations, e-filed documents...), page by page, and scans, imports, deletes and signs pages.
''' Records are keyed "table name|ID" in TheImageCollection.
''' </summary>
Public Class ucImage

#Region "Enums"
    ''' <summary>
    ''' Read by AddPages. NewDocument starts a new document sequence, Append adds after the last
    ''' page, Replace works with eReplaceMode, and InsertBefore shifts the current page and later
    ''' ones down. None from the dialog cancels the operation.
    ''' </summary>
    Public Enum eActionMode
        None
        NewDocument
        Append
        Replace
        InsertBefore
    End Enum
    ''' <summary>
    ''' AddPages tests only for ReplacePage. With Replace, every other value deletes all pages of
    ''' the document and starts again at page 1.
    ''' </summary>
    Public Enum eReplaceMode
        None
        ReplaceAll
        ReplacePage
        Insert
    End Enum
    ''' <summary>Where the pages come from; the zero value is a rescan.</summary>
    Public Enum eDocSource
        ''' <summary>
        ''' AddPages passes None when the record has no documents yet and Existing otherwise.
        ''' </summary>
        Scanner
        None
        Existing
    End Enum
    ''' <summary>
    ''' Its only value is the one passed in LastImageOperation.
    ''' </summary>
    Public Enum eMoveMode
        None
    End Enum
#End Region

#Region "Events"
    ''' <summary>
    ''' These two events are Shared, so a handler receives them from every viewer instance and must
    ''' use sender to tell them apart.
    ''' </summary>
    Public Shared Event DocumentCountUpdate(sender As Object, e As EventArgs)
    Public Shared Event ToolBarItem_Clicked(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised by AddPages after saving. It carries the last page sequence written, the action and
    ''' replace mode, a stream over the last page's bytes and the number of pages shown.
    ''' </summary>
    Public Event LastImageOperation(ByVal sender As Object, ByVal e As LastImageOperationEventArgs)
    Public Event ImageOperationsCompleted()
    Public Event FinishedRedaction()
    ''' <summary>
    ''' Raised just before a page is deleted. For a docket linked to a case it carries that loaded
    ''' case, otherwise Nothing.
    ''' </summary>
    Public Event DeletingImage(sender As Object, e As DeletingImageEventArgs)
    Public Event SetSignatureLocation(document As cDocument)
    Public Event CancelSignatureLocation()
    ''' <summary>
    ''' Carries Nothing when no page matched the user and no page was shown.
    ''' </summary>
    Public Event DocumentFinalized(document As cDocument)
    ''' <summary>
    ''' Raised after AddPages returns, even when no page was scanned or the mode dialog was
    ''' cancelled.
    ''' </summary>
    Public Event ScanComplete(ByVal sender As Object, ByVal e As ScanCompleteEventArgs)
    Public Event ImageAccessTypeChanged(ByVal sender As Object, ByVal e As ImageAccessTypeChangedEventArgs)
    Public Event ImageChanged(sender As Object, e As EventArgs)
#End Region

#Region "Declarations"
    ''' <summary>Document extensions that the word control shows and prints.</summary>
    Public ReadOnly _textControlFormats As New List(Of String) From {".doc", ".docx", "doc", "docx"}
    ''' <summary>
    ''' Created hidden in the constructor and filling pnlView. ShowPage shows it in place of IXView
    ''' for PDF and Word files.
    ''' </summary>
    Public _wordControl As ucWordFormControl
    Private _imageCollection As ListDictionary
    Private _imageClass As IImageClass
    ''' <summary>
    ''' The current record's non-deleted page records, in document then page sequence. SelectImage
    ''' rebuilds it after every change.
    ''' </summary>
    Private _pages As New List(Of cDocument)
    ''' <summary>
    ''' Index into _pages, or -1 when nothing is shown.
    ''' </summary>
    Private _pageIndex As Integer = -1
    ''' <summary>
    ''' One-based page within the current file, or the PDF page. MovePage briefly sets it to
    ''' Integer.MaxValue to mean the last page.
    ''' </summary>
    Private _frame As Integer = 1
    ''' <summary>
    ''' Set by ShowPage from the file last loaded. MovePage uses it to decide whether to step within
    ''' the file or to the next record.
    ''' </summary>
    Private _frameCount As Integer = 1
    Private _readOnly As Boolean
    ''' <summary>
    ''' Set by AssignSignatureLocation and cleared by the next mouse up or by Escape.
    ''' </summary>
    Private _assigningSignature As Boolean
    ''' <summary>
    ''' Filled by HandlePageScanned while ScanPages runs, then turned into TIFF pages.
    ''' </summary>
    Private _scannedPages As List(Of Image)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' InitializeComponent must run first, because the TheImageCollection setter fills the ccImages
    ''' combo from utmMain.
    ''' </summary>
    Public Sub New(ByVal pImageCollection As ListDictionary, Optional ByVal pParentForm As Form = Nothing)
        InitializeComponent()
        _wordControl = New ucWordFormControl With {.Dock = DockStyle.Fill, .Visible = False}
        pnlView.Controls.Add(_wordControl)
        TheImageCollection = pImageCollection
    End Sub
#End Region

#Region "Properties"
    Public Property TheImageCollection As ListDictionary
        Get
            Return _imageCollection
        End Get
        Set(value As ListDictionary)
            ' A Nothing collection becomes an empty one, so the loops over Keys elsewhere never
            ' see Nothing.
            _imageCollection = If(value, New ListDictionary)
            Dim combo As ComboBoxTool = CType(utmMain.Tools("ccImages"), ComboBoxTool)
            combo.ValueList.ValueListItems.Clear()
            For Each key As String In _imageCollection.Keys
                ' The item value is the raw key and the text replaces the bar with a space, so
                ' "Docket|42" is listed as "Docket 42".
                combo.ValueList.ValueListItems.Add(key, key.Replace("|", " "))
            Next
            ' If the record being shown is not among the new values, the view is cleared.
            If _imageClass IsNot Nothing AndAlso Not _imageCollection.Values.Cast(Of Object).Contains(_imageClass) Then LoadNothing()
        End Set
    End Property

    Public ReadOnly Property CurrentImageClass As IImageClass
        Get
            Return _imageClass
        End Get
    End Property

    Public ReadOnly Property CurrentDocument As cDocument
        Get
            ' Nothing when no record or page is selected, or when _pageIndex is outside the list.
            Return If(_pageIndex >= 0 AndAlso _pageIndex < _pages.Count, _pages(_pageIndex), Nothing)
        End Get
    End Property

    Public ReadOnly Property CurrentDocSequence As Integer
        Get
            ' Defaults to document 1 when no page is shown.
            Return If(CurrentDocument Is Nothing, 1, CurrentDocument.DocumentSequence)
        End Get
    End Property

    ''' <summary>The page within the current file (a TIFF's frame).</summary>
    Public ReadOnly Property CurrentPage As Integer
        Get
            Return _frame
        End Get
    End Property

    Public ReadOnly Property CurrentPDFPageNumber As Integer
        Get
            Return _frame
        End Get
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return _readOnly
        End Get
        Set(value As Boolean)
            ' The tools are only disabled here. ValidateImageModification also checks _readOnly,
            ' so the changing methods refuse even when called directly.
            _readOnly = value
            For Each key As String In {"scan", "import", "deletepage", "redact"}
                utmMain.Tools(key).SharedProps.Enabled = Not value
            Next
        End Set
    End Property

    Public Property CaseUnlocked As Boolean = True
    Public Property ProvideRestampeRecordOption As Boolean
    Public Property RubberBandEnabled As Boolean
        Get
            Return IXView.Rubberband.Enabled
        End Get
        Set(value As Boolean)
            IXView.Rubberband.Enabled = value
        End Set
    End Property

    ''' <summary>The corners of the rubber band, in image pixels.</summary>
    Public ReadOnly Property Point1 As Point
        Get
            Return IXView.Rubberband.Dimensions.Location
        End Get
    End Property

    Public ReadOnly Property Point2 As Point
        Get
            Dim r As Rectangle = IXView.Rubberband.Dimensions
            Return New Point(r.Right, r.Bottom)
        End Get
    End Property
#End Region

#Region "Showing"
    ''' <summary>
    ''' Shows the record keyed "psTableName|psID" at that document and page; pbRefresh reloads its
    ''' documents first.
    ''' </summary>
    Public Sub SelectImage(ByVal psTableName As String, ByVal psID As String, ByVal piDocSeq As Integer, ByVal piPageSeq As Integer, Optional ByVal pbRefresh As Boolean = False, Optional ByVal peDocType As eDocType = eDocType.Image)
        ' Keys are matched without regard to case. If several keys differ only in case, the last
        ' one found wins.
        Dim key As String = psTableName & "|" & psID
        Dim found As Object = Nothing
        For Each k As String In _imageCollection.Keys
            If String.Equals(k, key, StringComparison.OrdinalIgnoreCase) Then found = _imageCollection(k)
        Next
        _imageClass = TryCast(found, IImageClass)
        ' An unknown key clears the view instead of leaving the previous record on screen.
        If _imageClass Is Nothing Then
            LoadNothing()
            Exit Sub
        End If
        ' The combo's value-changed handler skips a key equal to the loaded record's table name
        ' and ID, so setting it here need not reload.
        CType(utmMain.Tools("ccImages"), ComboBoxTool).Value = key
        ' Only the first documents collection of the record is used.
        Dim docs As cDocuments = _imageClass.Documents(0)
        ' Reloads from storage only on request and only when the collection knows its parent
        ' record. Otherwise the pages in memory are used, which include any just saved.
        If pbRefresh AndAlso docs.ParentItem IsNot Nothing Then docs.LoadBySourceTableIDSourceTableName(docs.ParentItem.ID, docs.ParentItem.GetTableName)
        _pages = docs.Where(Function(d) Not d.IsDeleted).OrderBy(Function(d) d.DocumentSequence).ThenBy(Function(d) d.PageSequence).ToList
        ' If no page matches the document and page asked for, the first page is shown. An empty
        ' record keeps -1.
        _pageIndex = _pages.FindIndex(Function(d) d.DocumentSequence = piDocSeq AndAlso d.PageSequence = piPageSeq)
        If _pageIndex < 0 AndAlso _pages.Count > 0 Then _pageIndex = 0
        ' For example, a PDF call with page 3 opens page 3 of the file. An image call always
        ' starts at the file's first page, and page numbers below 1 become 1.
        _frame = If(peDocType = eDocType.Pdf, Math.Max(piPageSeq, 1), 1)
        ShowPage()
    End Sub

    Private Sub ShowPage()
        Dim doc As cDocument = CurrentDocument
        ' The old image is detached from the viewer before it is disposed, so the viewer never
        ' holds a disposed image.
        Dim shown As ImageX = IXView.Image
        IXView.Image = Nothing
        If shown IsNot Nothing Then shown.Dispose()
        _wordControl.Visible = False
        IXView.Visible = True
        lblMessage.Visible = False
        If doc Is Nothing Then
            ' No record shows nothing, because an empty message hides the label. A record without
            ' pages says so.
            ShowMessage(If(_imageClass Is Nothing, "", "No Images"))
        ElseIf doc.ImageStream Is Nothing Then
            ShowMessage("No Image")
        Else
            Try
                Select Case doc.eDocumentExtension
                    Case eImageType.TIF, eImageType.Image
                        ' Loads only the _frame page of the stream and records how many pages the
                        ' file has, for navigation.
                        Dim img As ImageX = ImageX.FromStream(IXXP, doc.ImageStream, _frame)
                        _frameCount = img.PageCount
                        IXView.Image = img
                    Case Else
                        If doc.eDocumentExtension <> eImageType.PDF AndAlso Not _textControlFormats.Contains(doc.DocumentExtension.ToLower) Then
                            ShowMessage("This kind of document can't be shown: " & doc.DocumentExtension)
                        Else
                            ' The name is built from DocumentID, so showing the same document
                            ' again overwrites the same temp file. Any leading dot is trimmed so
                            ' the extension is not doubled.
                            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "ucImage" & doc.DocumentID & "." & doc.DocumentExtension.TrimStart("."c))
                            IO.File.WriteAllBytes(file, doc.ImageStream.ToArray)
                            _wordControl.IsPDF = doc.eDocumentExtension = eImageType.PDF
                            ' An extension ending in "x", such as ".docx", loads as
                            ' WordprocessingML, and any other Word extension loads as MSWord.
                            _wordControl.Load(file, If(_wordControl.IsPDF, TXTextControl.StreamType.AdobePDF, If(doc.DocumentExtension.ToLower.EndsWith("x"), TXTextControl.StreamType.WordprocessingML, TXTextControl.StreamType.MSWord)))
                            _frameCount = Math.Max(_wordControl.TextControl1.Pages, 1)
                            _wordControl.Visible = True
                            IXView.Visible = False
                            _wordControl.BringToFront()
                        End If
                End Select
            Catch ex As Exception
                ' Any failure to read or load the file becomes a message instead of an exception.
                ShowMessage("The image could not be read: " & ex.Message)
            End Try
        End If
        If doc Is Nothing Then
            lblPosition.Text = "0 of 0"
        Else
            ' For a document stored as one record, the label counts pages inside the file: frame 4
            ' of a 5-page TIFF reads "page 4 of 5". Otherwise it counts page records: the second
            ' of three reads "page 2 of 3".
            Dim docPages As List(Of cDocument) = _pages.Where(Function(d) d.DocumentSequence = doc.DocumentSequence).ToList
            lblPosition.Text = If(docPages.Count = 1, String.Format("Document {0}: page {1} of {2}", doc.DocumentSequence, _frame, _frameCount),
                                  String.Format("Document {0}: page {1} of {2}", doc.DocumentSequence, docPages.IndexOf(doc) + 1, docPages.Count))
        End If
    End Sub

    Private Sub ShowMessage(ByVal psText As String)
        lblMessage.Text = psText
        ' An empty text hides the label.
        lblMessage.Visible = psText.Length > 0
        lblMessage.BringToFront()
    End Sub

    ''' <summary>Shows nothing: no record is selected.</summary>
    Public Sub LoadNothing()
        ' The record is cleared before ShowPage, so the blank view shows no "No Images" message.
        _imageClass = Nothing
        _pages = New List(Of cDocument)
        _pageIndex = -1
        _frame = 1
        ShowPage()
    End Sub

    ''' <summary>The record is sealed: its images are not shown.</summary>
    Public Sub LoadSealed()
        ' LoadNothing leaves the label hidden and blank, and the message set after it replaces
        ' that.
        LoadNothing()
        ShowMessage("SEALED")
    End Sub

    Public Sub ClickFitWidth()
        IXView.ZoomToFit(ZoomToFitType.FitVisibleWidth)
    End Sub

    ''' <summary>Pages keep the order of their sequence; no reordering list is shown here.</summary>
    Public Sub ShowReorderPages(ByVal pbShow As Boolean)
    End Sub

    ''' <summary>
    ''' Steps within the current file's pages first, and moves to the neighbouring page record only
    ''' at the file's first or last page.
    ''' </summary>
    Private Sub MovePage(ByVal piStep As Integer)
        If _pages.Count = 0 Then Exit Sub
        If _frame + piStep >= 1 AndAlso _frame + piStep <= _frameCount Then
            _frame += piStep
        ElseIf _pageIndex + piStep >= 0 AndAlso _pageIndex + piStep < _pages.Count Then
            _pageIndex += piStep
            _frame = 1
            ' Going back should land on the previous record's last page, but its page count is
            ' known only after loading it. MaxValue marks that case.
            If piStep < 0 Then _frame = Integer.MaxValue
        Else
            ' At either end of the record nothing changes and nothing is redrawn.
            Exit Sub
        End If
        If _frame = Integer.MaxValue Then
            _frame = 1
            ShowPage()
            ' First showing page 1 sets _frameCount. For example, stepping back into a 4-page TIFF
            ' shows page 1 and then page 4. Both statements after Then run only when there is more
            ' than one page.
            If _frameCount > 1 Then _frame = _frameCount : ShowPage()
        Else
            ShowPage()
        End If
    End Sub

    ''' <summary>Page Up and Page Down, Home and End, from the host, turn the pages.</summary>
    Public Sub PassAlongKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Only PageDown and PageUp are acted on, and every other key is ignored.
        Select Case e.KeyCode
            Case Keys.PageDown : MovePage(1)
            Case Keys.PageUp : MovePage(-1)
        End Select
    End Sub

    ''' <summary>A rectangle around a field of the page, in image pixels; a zero size clears it.</summary>
    Public Sub RubberBand(ByVal pt As Point, ByVal h As Integer, ByVal w As Integer)
        ' A zero or negative height or width turns the band off and draws nothing.
        IXView.Rubberband.Enabled = h > 0 AndAlso w > 0
        If Not IXView.Rubberband.Enabled Then Exit Sub
        ' Image pixels are turned into view coordinates by scaling by the zoom and subtracting the
        ' scroll offset. Point (100,200) with width 40 and height 20, at zoom 0.5 with scroll
        ' (0,30), spans from (50,70) to (70,80).
        Dim z As Double = IXView.ZoomFactor
        IXView.Rubberband.Start(New Point(CInt(pt.X * z) - IXView.ScrollPosition.X, CInt(pt.Y * z) - IXView.ScrollPosition.Y), False)
        IXView.Rubberband.Update(New Point(CInt((pt.X + w) * z) - IXView.ScrollPosition.X, CInt((pt.Y + h) * z) - IXView.ScrollPosition.Y))
    End Sub
#End Region

#Region "Changing pages"
    ''' <summary>True when the pages may be changed; pbShowMessage tells the user why not.</summary>
    Public Function ValidateImageModification(ByVal pbShowMessage As Boolean) As Boolean
        ' Changes need all three: the viewer is not read-only, the case is unlocked, and a record
        ' is selected.
        Dim ok As Boolean = Not _readOnly AndAlso CaseUnlocked AndAlso _imageClass IsNot Nothing
        If Not ok AndAlso pbShowMessage Then MessageBox.Show("The images of this record can't be changed.", "Images Locked", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return ok
    End Function

    ''' <summary>Files the pages as the action asks, then tells the host what was done.</summary>
    Private Sub AddPages(ByVal pPages As List(Of Byte()), ByVal psExt As String)
        ' An empty list saves nothing and raises no events.
        If pPages.Count = 0 Then Exit Sub
        Dim docs As cDocuments = _imageClass.Documents(0)
        Dim source As eDocSource = If(docs.Count = 0, eDocSource.None, eDocSource.Existing)
        Dim action As eActionMode = eActionMode.NewDocument
        Dim replace As eReplaceMode = eReplaceMode.None
        ' A record without documents gets a new document with no question asked. Otherwise a
        ' cancelled dialog, or a None choice, leaves everything unchanged.
        If docs.Count > 0 Then
            Using f As New frmSelectMode2(New List(Of eButtonType) From {eButtonType.ActionModeNewDocument, eButtonType.ActionModeAppend, eButtonType.ReplaceAll, eButtonType.ReplacePage, eButtonType.InsertPageBefore, eButtonType.Cancel}, source)
                If f.ShowDialog(Me) <> DialogResult.OK OrElse f.SelectedActionMode = eActionMode.None Then Exit Sub
                action = f.SelectedActionMode
                replace = f.SelectedReplaceMode
            End Using
        End If
        Dim current As cDocument = CurrentDocument
        ' Only NewDocument, or having no current page, takes the next document sequence. Every
        ' other action works on the current page's document.
        Dim docSeq As Integer = If(current Is Nothing OrElse action = eActionMode.NewDocument, docs.GetNextDocSequence, current.DocumentSequence)
        Dim sameDoc = docs.Where(Function(d) d.DocumentSequence = docSeq AndAlso Not d.IsDeleted).OrderBy(Function(d) d.PageSequence).ToList
        ' The new pages follow the last live page of that document. Append uses this position
        ' unchanged.
        Dim pageSeq As Integer = If(sameDoc.Count = 0, 1, sameDoc.Last.PageSequence + 1)
        Select Case action
            Case eActionMode.Replace
                ' The first new page overwrites the current page in place and the rest follow it.
                ' With pages 1–5, current page 2 and three new pages, page 2 is overwritten, old
                ' pages 3–5 become 5–7, and the other two new pages take 3 and 4.
                If replace = eReplaceMode.ReplacePage AndAlso current IsNot Nothing Then
                    current.DocumentExtension = psExt
                    current.SaveImage(New IO.MemoryStream(pPages(0)), False, 1, True, "", False, True)
                    pPages.RemoveAt(0)
                    pageSeq = current.PageSequence + 1
                    For Each d As cDocument In sameDoc.Where(Function(x) x.PageSequence >= pageSeq)
                        d.PageSequence += pPages.Count
                        d.Save()
                    Next
                Else
                    ' Each other Replace choice deletes every page of the document and numbers the
                    ' new pages from 1.
                    For Each d As cDocument In sameDoc
                        d.Delete()
                    Next
                    pageSeq = 1
                End If
            Case eActionMode.InsertBefore
                ' The new pages take the current page's number and everything from it moves down.
                ' Inserting two pages before page 2 of five moves pages 2–5 to 4–7.
                pageSeq = If(current Is Nothing, 1, current.PageSequence)
                For Each d As cDocument In sameDoc.Where(Function(x) x.PageSequence >= pageSeq)
                    d.PageSequence += pPages.Count
                    d.Save()
                Next
        End Select
        Dim last As Byte() = Nothing
        For Each page As Byte() In pPages
            Dim doc As cDocument = docs.CreateNew()
            doc.DocumentSequence = docSeq
            doc.PageSequence = pageSeq
            doc.DocumentExtension = psExt
            doc.FileDate = Now
            doc.SaveImage(New IO.MemoryStream(page), True, 1, False, "", False, True)
            pageSeq += 1
            last = page
        Next
        ' Saves the collection once, after every new page has been added.
        docs.Save()
        ' Reselects the record without a reload and shows the last page written, which is pageSeq
        ' - 1 after the loop.
        SelectImage(docs.ParentItem.GetTableName, docs.ParentItem.ID.ToString, docSeq, pageSeq - 1)
        RaiseEvent LastImageOperation(Me, New LastImageOperationEventArgs(pageSeq - 1, eMoveMode.None, psExt, action, replace, If(last Is Nothing, Nothing, New IO.MemoryStream(last)), _pages.Count))
        RaiseEvent ImageChanged(Me, EventArgs.Empty)
        RaiseEvent DocumentCountUpdate(Me, EventArgs.Empty)
        RaiseEvent ImageOperationsCompleted()
    End Sub

    ''' <summary>
    ''' The whole file becomes a single page record, even when it holds several pages, and its
    ''' extension is kept lowercased with the dot, as in ".pdf".
    ''' </summary>
    Private Sub ImportFiles()
        If Not ValidateImageModification(True) Then Exit Sub
        Using dlg As New OpenFileDialog With {.Filter = "Images and documents|*.tif;*.tiff;*.jpg;*.png;*.bmp;*.pdf;*.doc;*.docx|All files|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            AddPages(New List(Of Byte()) From {IO.File.ReadAllBytes(dlg.FileName)}, IO.Path.GetExtension(dlg.FileName).ToLower)
        End Using
    End Sub

    Private Sub ScanPages()
        If Not ValidateImageModification(True) Then Exit Sub
        ' Starts an empty list for each scan. HandlePageScanned adds to it while ScanDocument
        ' runs.
        _scannedPages = New List(Of Image)
        Using lScan As New Scan()
            lScan.SetNewPageDelegate(AddressOf HandlePageScanned)
            lScan.ScanDocument(True)
        End Using
        Dim pages As New List(Of Byte())
        ' Each scanned page is encoded as its own TIFF and its bitmap is disposed once copied.
        For Each img As Image In _scannedPages
            Using ms As New IO.MemoryStream
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
                pages.Add(ms.ToArray)
            End Using
            img.Dispose()
        Next
        ' NewDocument is reported whenever pages were scanned, whatever mode the user then picks
        ' in AddPages.
        Dim action As eActionMode = If(pages.Count = 0, eActionMode.None, eActionMode.NewDocument)
        AddPages(pages, ".tif")
        RaiseEvent ScanComplete(Me, New ScanCompleteEventArgs(pages.Count > 0, action))
    End Sub

    Private Sub HandlePageScanned(ByVal img As Image)
        ' Keeps its own copy of each page delivered by the scanner.
        _scannedPages.Add(New Bitmap(img))
    End Sub

    Private Sub DeleteCurrentPage()
        Dim doc As cDocument = CurrentDocument
        If doc Is Nothing OrElse Not ValidateImageModification(True) Then Exit Sub
        If MessageBox.Show("Delete this page?", "Delete Page", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' A case is loaded only for a docket with a positive CaseID, so the event may carry
        ' Nothing.
        Dim docket As cCaseDocket = TryCast(_imageClass, cCaseDocket)
        Dim lCase As cCase = Nothing
        If docket IsNot Nothing AndAlso docket.CaseID > 0 Then
            lCase = New cCase(Nothing, Nothing)
            lCase.Load(docket.CaseID)
        End If
        RaiseEvent DeletingImage(Me, New DeletingImageEventArgs(lCase))
        doc.Delete()
        Dim table As String = _imageClass.ClassGetTableName, id As String = _imageClass.ClassID.ToString
        ' Reselects around the removed page: deleting page 3 shows page 2. Deleting page 1 asks
        ' for page 1 again, which is gone, so the record's first remaining page is shown. Later
        ' pages keep their numbers.
        SelectImage(table, id, doc.DocumentSequence, Math.Max(doc.PageSequence - 1, 1))
        RaiseEvent ImageChanged(Me, EventArgs.Empty)
        RaiseEvent DocumentCountUpdate(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Signatures"
    ''' <summary>The next rubber band drawn on the page marks where the judge is to sign; Escape cancels.</summary>
    Public Sub AssignSignatureLocation()
        ' The rubber band is turned on so the user can draw. IXView_MouseUp consumes the flag.
        _assigningSignature = True
        IXView.Rubberband.Enabled = True
    End Sub

    ''' <summary>Signs, with the user's signature, each page of the docket that waits on the user, then finalizes it.</summary>
    Public Sub ApplySignature(ByVal pDocket As cCaseDocket)
        If pDocket Is Nothing Then Exit Sub
        Dim user As New cParty(Nothing, Nothing)
        ' The current user's party supplies both the signature image and the display name.
        user.Load(CourtGlobal.Globals.CurrentUser.PartyID)
        Dim signed As cDocument = Nothing
        ' Works on a snapshot list. A page is signed when it has a signature entry for this user
        ' or one with PartyID 0.
        For Each doc As cDocument In pDocket.Documents(0).ToList
            If doc.DocumentSignatures.Any(Function(s) s.PartyID = user.PartyID OrElse s.PartyID = 0) Then
                StampDocument(doc, SignatureOf(user), user.DisplayName)
                ' Records the last matching page even when StampDocument declined to draw on it.
                signed = doc
            End If
        Next
        ' When no page waits on the user, the page on screen is signed instead.
        If signed Is Nothing AndAlso CurrentDocument IsNot Nothing Then
            StampDocument(CurrentDocument, SignatureOf(user), user.DisplayName)
            signed = CurrentDocument
        End If
        ShowPage()
        RaiseEvent DocumentFinalized(signed)
    End Sub

    Private Shared Function SignatureOf(ByVal pParty As cParty) As Image
        ' Missing or empty signature bytes give Nothing, so callers fall back to stamping text.
        If pParty.Signature Is Nothing OrElse pParty.Signature.Length = 0 Then Return Nothing
        Return Image.FromStream(New IO.MemoryStream(pParty.Signature))
    End Function

    ''' <summary>Stamps the current page with the signature (or the text) that the type names.</summary>
    Public Sub ApplyPartyImageSignature(ByVal pDocket As cCaseDocket, ByVal pType As ePartySignatureType, ByVal piTextID As Integer)
        If CurrentDocument Is Nothing OrElse Not ValidateImageModification(True) Then Exit Sub
        Dim partyID As Integer = 0
        Dim text As String = String.Empty
        Dim lCase As cCase = Nothing
        If pDocket IsNot Nothing AndAlso pDocket.CaseID > 0 Then
            lCase = New cCase(Nothing, Nothing)
            lCase.Load(pDocket.CaseID)
        End If
        ' Each case role is resolved through the case loaded above. Without a case, those roles
        ' leave partyID at 0.
        Select Case pType
            Case ePartySignatureType.Judge, ePartySignatureType.Magistrate
                If lCase IsNot Nothing Then partyID = lCase.JudgeID
            Case ePartySignatureType.Dedendant
                If lCase IsNot Nothing Then partyID = lCase.FirstDefendantID
            Case ePartySignatureType.Plaintiff
                If lCase IsNot Nothing Then partyID = lCase.FirstPlaintiffID
            Case ePartySignatureType.Officer, ePartySignatureType.PartyPrompt
                If lCase IsNot Nothing Then
                    ' Officer looks for the party type "OFF". PartyPrompt asks the user, and a
                    ' cancelled or unmatched entry finds no party.
                    Dim typeCode As String = If(pType = ePartySignatureType.Officer, "OFF", InputBox("Party type of the party who signs:", "Party Signature"))
                    Dim cp As cCaseParty = lCase.CaseParties.FirstOrDefault(Function(p) String.Equals(p.CasePartyType, typeCode, StringComparison.OrdinalIgnoreCase))
                    If cp IsNot Nothing Then partyID = cp.PartyID
                End If
            Case ePartySignatureType.Prompt
                text = InputBox("Text to stamp:", "Stamp")
            Case ePartySignatureType.DateTime
                ' "g" gives the short date and short time in the current culture.
                text = Now.ToString("g")
            Case ePartySignatureType.CurrentUser, ePartySignatureType.CurrentUserWithDate, ePartySignatureType.CurrentUserWithSeal
                partyID = CourtGlobal.Globals.CurrentUser.PartyID
                If pType = ePartySignatureType.CurrentUserWithDate Then text = Now.ToString("d")
                If pType = ePartySignatureType.CurrentUserWithSeal Then text = "SEAL"
            Case ePartySignatureType.Seal
                text = "SEAL"
            Case ePartySignatureType.TextOnly
                Dim lookup As cLookup = CourtGlobal.Globals.Lookups.GetByID(piTextID)
                text = If(lookup Is Nothing, "", lookup.Description)
        End Select
        Dim signature As Image = Nothing
        If partyID > 0 Then
            Dim party As New cParty(Nothing, Nothing)
            party.Load(partyID)
            signature = SignatureOf(party)
            ' A party without a stored signature is stamped by name instead. For example,
            ' CurrentUserWithSeal gives the display name followed by "SEAL".
            If signature Is Nothing Then text = (party.DisplayName & " " & text).Trim
        End If
        ' With neither an image nor text there is nothing to draw, so the page and events are left
        ' alone.
        If signature Is Nothing AndAlso text.Length = 0 Then Exit Sub
        StampDocument(CurrentDocument, signature, text)
        ShowPage()
        RaiseEvent ImageChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Draws the signature and text into the rubber band (else the lower right) of the page, and stores it.</summary>
    Private Sub StampDocument(ByVal pDoc As cDocument, ByVal pSignature As Image, ByVal psText As String)
        ' Only TIF and image pages can be drawn on. PDF and Word pages are passed over without a
        ' message.
        If pDoc.ImageStream Is Nothing OrElse Not (pDoc.eDocumentExtension = eImageType.TIF OrElse pDoc.eDocumentExtension = eImageType.Image) Then Exit Sub
        ' The page on screen is stamped on the frame being viewed. Any other page uses its first
        ' frame.
        Dim source As ImageX = ImageX.FromStream(IXXP, pDoc.ImageStream, If(pDoc Is CurrentDocument, _frame, 1))
        ' A page is stored as one image: a file of several pages would lose the others.
        If source.PageCount > 1 Then
            MessageBox.Show("Only a document stored page by page can be stamped or redacted.", "Stamp", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Using page As Bitmap = source.ToBitmap(False)
            Dim area As Rectangle = IXView.Rubberband.Dimensions
            ' Without a usable band, at least 10 pixels each way, the stamp goes to a lower-right
            ' box. On a 1000×1500 page that box is 550,1230 with size 400×180.
            If Not IXView.Rubberband.Enabled OrElse area.Width < 10 OrElse area.Height < 10 Then area = New Rectangle(page.Width * 55 \ 100, page.Height * 82 \ 100, page.Width * 40 \ 100, page.Height * 12 \ 100)
            ' The font is a quarter of the area's height, at least 8 pixels, so a 180-pixel area
            ' gives 45-pixel text.
            Using g As Graphics = Graphics.FromImage(page), f As New Font("Arial", Math.Max(area.Height \ 4, 8), GraphicsUnit.Pixel)
                ' With text present, the signature fills the top three quarters and the text takes
                ' a strip one font height tall at the bottom.
                If pSignature IsNot Nothing Then g.DrawImage(pSignature, area.X, area.Y, area.Width, If(psText.Length > 0, area.Height * 3 \ 4, area.Height))
                If psText.Length > 0 Then g.DrawString(psText, f, Brushes.Black, New RectangleF(area.X, area.Bottom - f.Height, area.Width, f.Height))
            End Using
            Using ms As New IO.MemoryStream
                page.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
                ' The page is always stored back as a TIFF, whatever image format it had before.
                pDoc.DocumentExtension = ".tif"
                pDoc.SaveImage(ms, False, 1, True, "", False, True)
            End Using
        End Using
    End Sub

    ''' <summary>Blacks out the rubber band's area of the page and stores the page.</summary>
    Private Sub RedactRubberBand()
        If CurrentDocument Is Nothing OrElse Not ValidateImageModification(True) Then Exit Sub
        ' The first call with no band drawn only turns the band on and explains what to do.
        ' Choosing Redact again does the redaction.
        If Not IXView.Rubberband.Enabled OrElse IXView.Rubberband.Dimensions.Width = 0 Then
            RubberBandEnabled = True
            MessageBox.Show("Draw a rectangle around the area to redact, then choose Redact again.", "Redact", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A solid black image the size of the band. StampDocument stretches it over its area, with
        ' no text.
        Using black As New Bitmap(IXView.Rubberband.Dimensions.Width, IXView.Rubberband.Dimensions.Height)
            Using g As Graphics = Graphics.FromImage(black)
                g.Clear(Color.Black)
            End Using
            StampDocument(CurrentDocument, black, "")
        End Using
        ' The band is turned off after redacting, so the next Redact asks for a new rectangle.
        RubberBandEnabled = False
        ShowPage()
        RaiseEvent FinishedRedaction()
    End Sub
#End Region

#Region "Printing"
    Public Sub PrintImage(ByVal pRange As PrintRange)
        If CurrentDocument Is Nothing Then Exit Sub
        Dim pages As New List(Of Image)
        ' The current page prints what the viewer holds, so a PDF or Word page shown in the word
        ' control prints nothing.
        If pRange = PrintRange.CurrentPage Then
            If IXView.Image IsNot Nothing Then pages.Add(IXView.Image.ToBitmap(False))
        Else
            ' Every page of every TIF and image record of the current document is printed, in
            ' sequence order. PDF and Word records are skipped.
            For Each doc As cDocument In _pages.Where(Function(d) d.DocumentSequence = CurrentDocSequence AndAlso (d.eDocumentExtension = eImageType.TIF OrElse d.eDocumentExtension = eImageType.Image))
                Dim first As ImageX = ImageX.FromStream(IXXP, doc.ImageStream, 1)
                For i As Integer = 1 To first.PageCount
                    pages.Add(ImageX.FromStream(IXXP, doc.ImageStream, i).ToBitmap(False))
                Next
            Next
        End If
        If pages.Count = 0 Then Exit Sub
        Using pd As New PrintDocument, dlg As New PrintDialog With {.UseEXDialog = True}
            pd.DocumentName = "Image " & CurrentDocument.DocumentID
            dlg.Document = pd
            Dim index As Integer = 0
            ' Prints one bitmap per page, scaled to the margins. HasMorePages stays true until the
            ' last bitmap has been drawn.
            AddHandler pd.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                         e.Graphics.DrawImage(pages(index), e.MarginBounds)
                                         index += 1
                                         e.HasMorePages = index < pages.Count
                                     End Sub
            If dlg.ShowDialog(Me) = DialogResult.OK Then pd.Print()
        End Using
        ' The bitmaps are disposed whether the user printed or cancelled.
        pages.ForEach(Sub(p) p.Dispose())
    End Sub
#End Region

#Region "Handlers"
    Private Sub utmMain_ToolClick(sender As Object, e As ToolClickEventArgs) Handles utmMain.ToolClick
        ' Raised for every tool, before its action runs.
        RaiseEvent ToolBarItem_Clicked(Me, EventArgs.Empty)
        Try
            Select Case e.Tool.Key
                ' First and Last open page 1 of the first or last record. On an empty record the
                ' index points nowhere, and ShowPage shows the empty state.
                Case "first" : _pageIndex = 0 : _frame = 1 : ShowPage()
                Case "previous" : MovePage(-1)
                Case "next" : MovePage(1)
                Case "last" : _pageIndex = _pages.Count - 1 : _frame = 1 : ShowPage()
                Case "fitwidth" : ClickFitWidth()
                Case "fitheight" : IXView.ZoomToFit(ZoomToFitType.FitVisibleHeight)
                Case "print" : PrintImage(PrintRange.AllPages)
                Case "scan" : ScanPages()
                Case "import" : ImportFiles()
                Case "deletepage" : DeleteCurrentPage()
                Case "redact" : RedactRubberBand()
                Case "vieworiginal"
                    If CurrentDocument IsNot Nothing Then
                        ' Toggles between the original and the current image. The stream already
                        ' loaded is dropped before ShowPage reads the page again.
                        CurrentDocument.ImageAccessType = If(CurrentDocument.ImageAccessType = eImageAccessType.Original, eImageAccessType.Current, eImageAccessType.Original)
                        CurrentDocument.DisposeOfImageStream()
                        ShowPage()
                        RaiseEvent ImageAccessTypeChanged(Me, New ImageAccessTypeChangedEventArgs(CType(CurrentDocument.ImageAccessType, eImageAccessType)))
                    End If
            End Select
        Catch ex As Exception
            ' Any failure of a tool action is shown through ShowError instead of escaping the
            ' handler.
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub utmMain_ToolValueChanged(sender As Object, e As ToolEventArgs) Handles utmMain.ToolValueChanged
        ' Runs for any tool's value change but acts only on the ccImages combo. A key without a
        ' bar is ignored.
        Dim key As String = TryCast(CType(utmMain.Tools("ccImages"), ComboBoxTool).Value, String)
        If key Is Nothing OrElse Not key.Contains("|") Then Exit Sub
        ' Choosing the record already loaded does not reload it or move off the current page.
        If _imageClass IsNot Nothing AndAlso key = _imageClass.ClassGetTableName & "|" & _imageClass.ClassID Then Exit Sub
        ' The key splits into table name and ID, and the record opens at document 1, page 1, or at
        ' its first page when that does not exist.
        SelectImage(key.Split("|"c)(0), key.Split("|"c)(1), 1, 1)
    End Sub

    Private Sub IXView_MouseDown(sender As Object, e As MouseEventArgs) Handles IXView.MouseDown
        ' Dragging with the left button draws the band, in view coordinates, only while it is
        ' enabled.
        If IXView.Rubberband.Enabled AndAlso e.Button = MouseButtons.Left Then IXView.Rubberband.Start(e.Location, False)
    End Sub

    Private Sub IXView_MouseMove(sender As Object, e As MouseEventArgs) Handles IXView.MouseMove
        If IXView.Rubberband.Enabled AndAlso e.Button = MouseButtons.Left Then IXView.Rubberband.Update(e.Location)
    End Sub

    Private Sub IXView_MouseUp(sender As Object, e As MouseEventArgs) Handles IXView.MouseUp
        ' Mouse up does something only while a signature location is being assigned.
        If Not _assigningSignature OrElse CurrentDocument Is Nothing Then Exit Sub
        _assigningSignature = False
        ' Adds a signature entry linked to the current page and leaves the band drawn, so the host
        ' can read its location through SetSignatureLocation.
        Dim sig As cDocumentSignature = CurrentDocument.DocumentSignatures.CreateNew()
        sig.DocumentID = CurrentDocument.DocumentID
        RaiseEvent SetSignatureLocation(CurrentDocument)
    End Sub

    Private Sub IXView_KeyDown(sender As Object, e As KeyEventArgs) Handles IXView.KeyDown
        ' Escape cancels an assignment that is in progress. Every other key, and Escape at any
        ' other time, goes on to PassAlongKeyDown.
        If e.KeyCode = Keys.Escape AndAlso _assigningSignature Then
            _assigningSignature = False
            IXView.Rubberband.Enabled = False
            RaiseEvent CancelSignatureLocation()
        Else
            PassAlongKeyDown(sender, e)
        End If
    End Sub
#End Region

End Class
