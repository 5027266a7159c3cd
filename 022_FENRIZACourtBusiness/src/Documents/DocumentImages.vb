' What the main program's (010) image, scan, report, cashier and appeal screens call of a
' document page and of a record's documents: writing, reading and removing the image, stamping
' the pages, adding scanned TIFF and PDF pages, joining the pages into one PDF, import and
' reconcile files, and the counts the screens show. The PDF work is done with PDFsharp.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace FENRIZA.Court.Business

    Partial Public Class cDocument

        ''' <summary>The start of the extension of an import or export text file: "tblSetting.SettingKey.key.file".</summary>
        Friend Const ImportFileExtensionPrefix As String = "tblSetting.SettingKey."

        ''' <summary>True while StampImagesAsync stamps the page.</summary>
        Public Property Stamping As Boolean

        ''' <summary>Whether the page is hidden (kept off the web and out of appeal records until it is shown again).</summary>
        <DBColumn("bit")>
        Public Property Hidden As Boolean
            Get
                Return CBoolFromObj(GetValue("Hidden"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Hidden", value)
            End Set
        End Property

        ''' <summary>Writes the page's stored file (an image, a PDF or an import text file) to that path.</summary>
        Public Sub WriteImageTo(ByVal pFileName As String)
            File.WriteAllBytes(pFileName, If(DocumentBytes, New Byte() {}))
        End Sub

        Public Sub WriteBlobToFilePath(ByVal pFileName As String)
            WriteImageTo(pFileName)
        End Sub

        ''' <summary>Names the file the image is kept under (table\record\document.extension) once the page has its ID.</summary>
        Public Sub SetImagePath()
            If IsNew OrElse Not String.IsNullOrEmpty(DocumentPath) Then Exit Sub
            Dim lExtension As String = If(DocumentExtension, "").Trim.TrimStart("."c)
            DocumentPath = Path.Combine(If(SourceTableName, ""), SourceTableID.ToString, DocumentID.ToString & If(lExtension.Length > 0, "." & lExtension, ""))
        End Sub

        ''' <summary>Removes the page's image (the row's and a file's) and stores the page; the original image stays.</summary>
        Public Sub DeleteImage()
            DisposeOfImageStream()
            DocumentBytes = Nothing
            If Not String.IsNullOrEmpty(DocumentPath) Then
                Dim lFile As String = Path.Combine(If(DocumentShare, ""), DocumentPath)
                If File.Exists(lFile) Then File.Delete(lFile)
            End If
            DocumentImage = Nothing
            HasImage = False
            HasCurrentImage = False
            If Not IsNew Then Save()
        End Sub

        ''' <summary>The e-recording the page was sent in; Nothing when it was not sent.</summary>
        Public ReadOnly Property eRecord As ceRecord
            Get
                If eRecordID <= 0 Then Return Nothing
                Dim lRecord As New ceRecord(_DB)
                Return If(lRecord.Load(eRecordID) > 0, lRecord, Nothing)
            End Get
        End Property

        ''' <summary>Starts stamping an e-filed page with its filing date and "Page n of pTotalPages".</summary>
        Public Sub eFileStampImageAsync(ByVal pTotalPages As String)
            StampImageAsync(pTotalPages, False, "")
        End Sub

        ''' <summary>The page's bytes as ImageAccessType asks; the web service and storage arguments of a client are not needed here.</summary>
        Public Function GetDocumentBytesWhileAsync_ClientOnly(ByVal pUseWebService As Boolean, ByVal pConnectionString As String, ByVal pEndPoint As String, ByVal pStorageType As Object) As Byte()
            Return DocumentBytes
        End Function

        ''' <summary>One page (1-based) of the document's PDF, as a PDF of its own.</summary>
        Public Function GetDocumentBytesByPdfPageNumberWhileAsync_ClientOnly(ByVal pUseWebService As Boolean, ByVal pConnectionString As String, ByVal pEndPoint As String, ByVal pStorageType As Object, ByVal pPageNumber As Integer) As Byte()
            Dim lBytes As Byte() = DocumentBytes
            If lBytes Is Nothing Then Return Nothing
            Using lSource As PdfDocument = PdfReader.Open(New MemoryStream(lBytes), PdfDocumentOpenMode.Import), lTarget As New PdfDocument
                If pPageNumber < 1 OrElse pPageNumber > lSource.PageCount Then Return Nothing
                lTarget.AddPage(lSource.Pages(pPageNumber - 1))
                Return cDocuments.ToBytes(lTarget)
            End Using
        End Function

        ''' <summary>The page as a PDF: its own bytes when it is one, else its image on PDF pages.</summary>
        Public Function GetDocumentPDFBytes() As Byte()
            Dim lBytes As Byte() = DocumentBytes
            If lBytes Is Nothing OrElse eDocumentExtension = eImageType.PDF Then Return lBytes
            Using lTarget As New PdfDocument
                cDocuments.AddImagePages(lTarget, lBytes)
                Return cDocuments.ToBytes(lTarget)
            End Using
        End Function

        ''' <summary>
        ''' The two stamps of a filed page: the top one with the filing date (pDateText, else the
        ''' file date), the other with the page of pPageCount. pTopOnly leaves the second empty.
        ''' </summary>
        Public Function GetStampSettings(ByVal pPageCount As String, Optional ByVal pReprint As Boolean = False, Optional ByVal pDateText As String = "", Optional ByVal pTopOnly As Boolean = False) As List(Of FENRIZALib.TiffUtilities.StampSettings)
            Dim lDate As String = If(String.IsNullOrEmpty(pDateText), If(FileDate = Date.MinValue, CreateDate, FileDate).ToString("MM/dd/yyyy"), pDateText)
            Dim lTop As New FENRIZALib.TiffUtilities.StampSettings(FENRIZALib.TiffUtilities.StampLocation.TopRight) With {.Data = If(pReprint, "REPRINTED ", "FILED ") & lDate}
            Dim lPage As New FENRIZALib.TiffUtilities.StampSettings(FENRIZALib.TiffUtilities.StampLocation.BottomRight) With {.Data = If(pTopOnly, "", "Page " & PageSequence & " of " & pPageCount)}
            Return New List(Of FENRIZALib.TiffUtilities.StampSettings) From {lTop, lPage}
        End Function

        ''' <summary>
        ''' Raises an image in the stream below pMinimumDPI to that resolution, writing it back into
        ''' the stream (TIFF; black and white unless pRetainFormat). False when nothing changed.
        ''' </summary>
        Public Shared Function UpdateDPIOfStream(ByVal pStream As Stream, ByVal pMinimumDPI As Integer, ByVal pRetainFormat As Boolean) As Boolean
            If pStream Is Nothing OrElse Not pStream.CanWrite OrElse pMinimumDPI <= 0 Then Return False
            pStream.Position = 0
            Dim lResult As MemoryStream
            Using lImage As Image = Image.FromStream(pStream)
                If lImage.HorizontalResolution >= pMinimumDPI AndAlso lImage.VerticalResolution >= pMinimumDPI Then Return False
                Using lPage As New Bitmap(lImage)
                    lPage.SetResolution(pMinimumDPI, pMinimumDPI)
                    If pRetainFormat Then
                        lResult = New MemoryStream
                        lPage.Save(lResult, ImageFormat.Tiff)
                    Else
                        lResult = FENRIZALib.TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(lPage)
                    End If
                End Using
            End Using
            pStream.SetLength(0)
            lResult.WriteTo(pStream)
            pStream.Position = 0
            Return True
        End Function

    End Class

    Partial Public Class cDocuments

        ''' <summary>The pages in their order: by document, then page.</summary>
        Private Function Ordered() As List(Of cDocument)
            Return Items.Where(Function(d) Not d.IsDeleted).OrderBy(Function(d) d.DocumentSequence).ThenBy(Function(d) d.PageSequence).ToList
        End Function

        ''' <summary>A page for a new image at the end of the document pDocumentSequence, filed under the record that holds the list.</summary>
        Private Function NewPage(ByVal pDocumentSequence As Integer, ByVal pExtension As String) As cDocument
            Dim lPage As cDocument = CreateNew()
            lPage.DocumentExtension = pExtension
            lPage.DocumentSequence = pDocumentSequence
            lPage.PageSequence = Items.Where(Function(d) Not d.IsDeleted AndAlso d.DocumentSequence = pDocumentSequence AndAlso d IsNot lPage).Select(Function(d) d.PageSequence).DefaultIfEmpty(0).Max + 1
            If ParentItem IsNot Nothing Then
                lPage.SourceTableName = ParentItem.GetTableName
                lPage.SourceTableID = ParentItem.ID
            End If
            lPage.FileDate = _DB.GetCurrentDateTime
            lPage.Save()
            lPage.SetImagePath()
            Return lPage
        End Function

        ''' <summary>Adds a scanned TIFF page at the end of the document pDocumentSequence and stores it.</summary>
        Public Function AddTiffDocument(ByVal pStream As Stream, ByVal pDocumentSequence As Integer) As cDocument
            Dim lPage As cDocument = NewPage(pDocumentSequence, "tif")
            If Not lPage.SaveImage(pStream, True, FENRIZALib.TiffUtilities.PageCount(pStream), True, "", True, True) Then Throw New Exception(lPage.LastError.Message, lPage.LastError)
            Return lPage
        End Function

        ''' <summary>Adds a PDF at the end of the document pDocumentSequence and stores it; pAsOriginal also keeps it as the page's original.</summary>
        Public Function AddPDFStream(ByVal pStream As Stream, ByVal pDocumentSequence As Integer, ByVal pAsOriginal As Boolean) As cDocument
            Dim lPage As cDocument = NewPage(pDocumentSequence, "pdf")
            If pStream.CanSeek Then pStream.Position = 0
            Using lCopy As New MemoryStream
                pStream.CopyTo(lCopy)
                lPage.PDFPageCount = PdfPageCount(lCopy.ToArray)
                If Not lPage.SaveImage(lCopy, pAsOriginal, 1, True, "", True, True) Then Throw New Exception(lPage.LastError.Message, lPage.LastError)
            End Using
            Return lPage
        End Function

        ''' <summary>Moves every document one sequence back, stored, so that a new document can be the first.</summary>
        Public Sub IncrementDocumentSequences()
            For Each lPage As cDocument In Items.Where(Function(d) Not d.IsDeleted).ToList
                lPage.DocumentSequence += 1
                If Not lPage.IsNew Then lPage.Save()
            Next
        End Sub

        ''' <summary>The page sequence the page has in the database (before any change on screen).</summary>
        Public Shared Function GetOriginalPageSequenceForDocument(ByVal pDocumentID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT PageSequence FROM tblDocument WHERE DocumentID = @DocumentID", "@DocumentID", pDocumentID))
        End Function

        ''' <summary>The import (or export) text file among the documents; Nothing when there is none.</summary>
        Public Function GetImportTextFileDocument() As cDocument
            Return Me.FirstOrDefault(Function(d) Not d.IsDeleted AndAlso If(d.DocumentExtension, "").StartsWith(cDocument.ImportFileExtensionPrefix, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The payments that were imported from or exported to a text file between the dates (whole days).</summary>
        Public Shared Function ExportFileTransactionIDs(ByVal pStartDate As Date, ByVal pEndDate As Date, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer()
            Return Table(DB(pDB), "SELECT DISTINCT SourceTableID FROM tblDocument WHERE SourceTableName = 'tblTransaction' AND DocumentExtension LIKE @Prefix AND CreateDate >= @Start AND CreateDate < @End",
                         "@Prefix", cDocument.ImportFileExtensionPrefix & "%", "@Start", pStartDate.Date, "@End", pEndDate.Date.AddDays(1)).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToArray
        End Function

        ''' <summary>Loads the check reconcile files filed between the dates (whole days).</summary>
        Public Sub LoadCheckReconcileDocuments(ByVal pStartDate As Date, ByVal pEndDate As Date)
            LoadBySQL("SELECT * FROM tblDocument WHERE SourceTableName = 'CheckReconcile' AND CreateDate >= @Start AND CreateDate < @End ORDER BY CreateDate DESC",
                      _DB.Param("@Start", pStartDate.Date), _DB.Param("@End", pEndDate.Date.AddDays(1)))
        End Sub

        ''' <summary>The pages that are hidden.</summary>
        Public Function HiddenPageCount() As Integer
            Return Items.Where(Function(d) Not d.IsDeleted AndAlso d.Hidden).Count()
        End Function

        ''' <summary>The pages that were opened read-only.</summary>
        Public Function ReadOnlyCount() As Integer
            Return Items.Where(Function(d) Not d.IsDeleted AndAlso d.OpenedReadOnly).Count()
        End Function

        ''' <summary>The document sequences of the pages, each once, in order.</summary>
        Public Function DistinctDocumentSequences() As List(Of String)
            Return Ordered.Select(Function(d) d.DocumentSequence.ToString).Distinct.ToList
        End Function

        ''' <summary>The name of a document in a report or attachment: its first page's description, else "Document n".</summary>
        Public Function ReportDescription(ByVal pDocumentSequence As Integer) As String
            Dim lFirst As cDocument = Ordered.FirstOrDefault(Function(d) d.DocumentSequence = pDocumentSequence AndAlso Not String.IsNullOrWhiteSpace(d.DocumentDescription))
            Return If(lFirst Is Nothing, "Document " & pDocumentSequence, lFirst.DocumentDescription.Trim)
        End Function

        ''' <summary>Stamps every page with the filing date pDate and its page number, storing each stamped page; NowStamping tells how far it has come.</summary>
        Public Sub StampImagesAsync(ByVal pDate As Date)
            Dim lPages As List(Of cDocument) = Ordered()
            For Each lPage As cDocument In lPages
                lPage.Stamping = True
                Try
                    lPage.StampImageAsync(Count(lPage.DocumentSequence).ToString, False, pDate.ToString("MM/dd/yyyy"))
                    Dim lDone As Boolean = False
                    Do Until lDone
                        lDone = lPage.ImprintFinished OrElse lPage.ImageStream Is Nothing
                        If Not lDone Then Threading.Thread.Sleep(20)
                    Loop
                    If lPage.AsyncImprintSuccessful Then
                        lPage.FileDate = pDate
                        lPage.Save()
                    End If
                Finally
                    lPage.Stamping = False
                End Try
                RaiseEvent NowStamping("Stamping page " & lPage.PageSequence & " of document " & lPage.DocumentSequence, 1, EventArgs.Empty)
            Next
        End Sub

        ''' <summary>
        ''' Turns each PDF page (extension pdf, or "pdfconverting" as a caller marks it) into TIFF pages, one a PDF page, where the PDF
        ''' page holds a scanned (JPEG) image. False, with the reason in pErrors, when a PDF has a page without one.
        ''' </summary>
        Public Function ConvertPDFToTiffSynchronous(ByRef pErrors As String) As Boolean
            pErrors = ""
            For Each lPdf As cDocument In Ordered.Where(Function(d) If(d.DocumentExtension, "").ToLower.Contains("pdf")).ToList
                Dim lImages As List(Of Byte()) = ScannedPageImages(lPdf.DocumentBytes)
                If lImages Is Nothing Then
                    pErrors &= "Document " & lPdf.DocumentSequence & " has pages that are not scanned images." & vbCrLf
                    Continue For
                End If
                Dim lAt As Integer = lPdf.PageSequence
                lPdf.Delete(True)
                Remove(lPdf)
                For i As Integer = lImages.Count - 1 To 0 Step -1
                    IncrementPageSequencesStartingAt(lPdf.DocumentSequence, lAt)
                    Using lTiff As New MemoryStream
                        Using lBitmap As New Bitmap(New MemoryStream(lImages(i)))
                            lBitmap.Save(lTiff, ImageFormat.Tiff)
                        End Using
                        Dim lPage As cDocument = NewPage(lPdf.DocumentSequence, "tif")
                        lPage.PageSequence = lAt
                        lPage.SaveImage(lTiff, True, 1, True, "", True, True)
                    End Using
                Next
            Next
            VerifyPageSequence()
            Return pErrors.Length = 0
        End Function

        ''' <summary>The JPEG image of each page of a PDF of scanned pages; Nothing when a page has none.</summary>
        Friend Shared Function ScannedPageImages(ByVal pPdf As Byte()) As List(Of Byte())
            If pPdf Is Nothing Then Return Nothing
            Dim lResult As New List(Of Byte())
            Using lDoc As PdfDocument = PdfReader.Open(New MemoryStream(pPdf), PdfDocumentOpenMode.Import)
                For Each lPage As PdfPage In lDoc.Pages
                    Dim lXObjects As PdfDictionary = If(lPage.Resources Is Nothing, Nothing, lPage.Resources.Elements.GetDictionary("/XObject"))
                    Dim lJpeg As Byte() = Nothing
                    If lXObjects IsNot Nothing Then
                        For Each lItem As PdfItem In lXObjects.Elements.Values
                            Dim lImage As PdfDictionary = TryCast(If(TypeOf lItem Is PdfSharp.Pdf.Advanced.PdfReference, DirectCast(lItem, PdfSharp.Pdf.Advanced.PdfReference).Value, lItem), PdfDictionary)
                            If lImage IsNot Nothing AndAlso lImage.Elements.GetName("/Subtype") = "/Image" AndAlso lImage.Elements.GetName("/Filter") = "/DCTDecode" Then
                                lJpeg = lImage.Stream.Value
                                Exit For
                            End If
                        Next
                    End If
                    If lJpeg Is Nothing Then Return Nothing
                    lResult.Add(lJpeg)
                Next
            End Using
            Return lResult
        End Function

        ''' <summary>Stores the documents as PDF/A asks (each document's pages joined into one PDF) when the setting is on, or always with pForce.</summary>
        Public Sub CheckConvertForPDFA(ByVal pForce As Boolean)
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If pForce OrElse (lGlobals IsNot Nothing AndAlso lGlobals.Settings.StoreDocumentsAsPdfA) Then ConvertToPDFA()
        End Sub

        ''' <summary>Joins the image pages of each document into one PDF page record (the first page's), deleting the others.</summary>
        Public Sub ConvertToPDFA()
            For Each lGroup In Ordered.Where(Function(d) d.eDocumentExtension = eImageType.TIF OrElse d.eDocumentExtension = eImageType.Image).GroupBy(Function(d) d.DocumentSequence).ToList
                Dim lPages As List(Of cDocument) = lGroup.ToList
                Dim lPdf As Byte()
                Using lTarget As New PdfDocument
                    For Each lPage As cDocument In lPages
                        If lPage.DocumentBytes IsNot Nothing Then AddImagePages(lTarget, lPage.DocumentBytes)
                    Next
                    If lTarget.PageCount = 0 Then Continue For
                    lPdf = ToBytes(lTarget)
                End Using
                Dim lFirst As cDocument = lPages(0)
                lFirst.DocumentExtension = "pdf"
                lFirst.PDFPageCount = PdfPageCount(lPdf)
                lFirst.DocumentBytes = Nothing
                lFirst.SaveImage(New MemoryStream(lPdf), False, 1, True, "", True, True)
                For Each lPage As cDocument In lPages.Skip(1)
                    lPage.Delete(True)
                    Remove(lPage)
                Next
            Next
        End Sub

        ''' <summary>All pages (PDF pages and image pages) in their order, as one PDF; Nothing when there are none.</summary>
        Public Function GetPDF() As Byte()
            Using lTarget As New PdfDocument
                For Each lPage As cDocument In Ordered()
                    Dim lBytes As Byte() = lPage.DocumentBytes
                    If lBytes Is Nothing Then Continue For
                    If lPage.eDocumentExtension = eImageType.PDF Then
                        Using lSource As PdfDocument = PdfReader.Open(New MemoryStream(lBytes), PdfDocumentOpenMode.Import)
                            For Each lPdfPage As PdfPage In lSource.Pages
                                lTarget.AddPage(lPdfPage)
                            Next
                        End Using
                    ElseIf lPage.eDocumentExtension <> eImageType.Unsupported Then
                        AddImagePages(lTarget, lBytes)
                    End If
                Next
                Return If(lTarget.PageCount = 0, Nothing, ToBytes(lTarget))
            End Using
        End Function

        ''' <summary>Reads the e-filed files (PDFs, or what the PDF engine reads of a Word file) into pDoc, one after the other.</summary>
        Public Shared Sub ReadPDFOrWord(ByVal pStreams() As Stream, ByVal pExtension As String, ByRef pDoc As Object)
            If pStreams Is Nothing Then Exit Sub
            For Each lStream As Stream In pStreams
                If lStream Is Nothing Then Continue For
                Dim lBytes As Byte()
                Using lCopy As New MemoryStream
                    lStream.Position = 0
                    lStream.CopyTo(lCopy)
                    lBytes = lCopy.ToArray
                End Using
                If pDoc.PageCount = 0 Then
                    pDoc.Read(lBytes)
                Else
                    Dim lNext As Object = Activator.CreateInstance(pDoc.GetType)
                    lNext.Read(lBytes)
                    pDoc.Append(lNext)
                    lNext.Dispose()
                End If
            Next
        End Sub

        Friend Shared Function PdfPageCount(ByVal pPdf As Byte()) As Integer
            Using lDoc As PdfDocument = PdfReader.Open(New MemoryStream(pPdf), PdfDocumentOpenMode.Import)
                Return lDoc.PageCount
            End Using
        End Function

        Friend Shared Function ToBytes(ByVal pDoc As PdfDocument) As Byte()
            Using lStream As New MemoryStream
                pDoc.Save(lStream, False)
                Return lStream.ToArray
            End Using
        End Function

        ''' <summary>Adds a PDF page, of the image's size at its resolution, for each page (frame) of the image.</summary>
        Friend Shared Sub AddImagePages(ByVal pTarget As PdfDocument, ByVal pImage As Byte())
            Using lImage As Image = Image.FromStream(New MemoryStream(pImage))
                Dim lFrames As Integer = lImage.GetFrameCount(FrameDimension.Page)
                For i As Integer = 0 To lFrames - 1
                    lImage.SelectActiveFrame(FrameDimension.Page, i)
                    Using lFrame As New Bitmap(lImage), lPng As New MemoryStream
                        lFrame.Save(lPng, ImageFormat.Png)
                        lPng.Position = 0
                        Using lXImage As XImage = XImage.FromStream(lPng)
                            Dim lPage As PdfPage = pTarget.AddPage
                            Dim lWidth As Double = lImage.Width * 72.0 / If(lImage.HorizontalResolution > 0, lImage.HorizontalResolution, 96)
                            Dim lHeight As Double = lImage.Height * 72.0 / If(lImage.VerticalResolution > 0, lImage.VerticalResolution, 96)
                            lPage.Width = XUnit.FromPoint(lWidth)
                            lPage.Height = XUnit.FromPoint(lHeight)
                            Using g As XGraphics = XGraphics.FromPdfPage(lPage)
                                g.DrawImage(lXImage, 0, 0, lWidth, lHeight)
                            End Using
                        End Using
                    End Using
                Next
            End Using
        End Sub

    End Class

End Namespace
