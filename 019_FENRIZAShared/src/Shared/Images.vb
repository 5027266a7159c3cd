' Stand-in for the product's FENRIZA.Shared library: TIFF pages and compression, and
' PDF pages (PDFsharp to build and split documents, PdfPig to read the images of scanned
' pages). No PDF renderer, Ghostscript or OCR engine is to be had here: a page is turned into
' an image by taking the scanned image it holds (a page with none gives a blank page of its
' size), PDF/A conversion and OCR hand the PDF back as it is.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace FENRIZA.Shared.ImageConversion

    Public NotInheritable Class Tiff
        Public Shared Function PageCount(ByVal pFile As String) As Integer
            Using lStream As New FileStream(pFile, FileMode.Open, FileAccess.Read)
                Return Global.FENRIZALib.TiffUtilities.PageCount(lStream)
            End Using
        End Function

        ''' <summary>Each page of a (multi-page) image file as its own image.</summary>
        Public Shared Function GetSinglePages(ByVal pFile As String) As List(Of Image)
            Using lStream As New MemoryStream(File.ReadAllBytes(pFile))
                Return Pages(lStream).Select(Function(b) CType(b, Image)).ToList
            End Using
        End Function

        ''' <summary>Each page as a TIFF of its own, black and white unless pRetainFormat keeps it as it is.</summary>
        Public Shared Function GetSinglePagesFromStream(ByVal pStream As Stream, ByVal pRetainFormat As Boolean) As List(Of Byte())
            Dim lResult As New List(Of Byte())
            For Each lPageOf As Bitmap In Pages(pStream)
                Using lPage As Bitmap = lPageOf, lMs As New MemoryStream
                    lPage.Save(lMs, ImageFormat.Tiff)
                    Using lOut As MemoryStream = Global.FENRIZALib.TiffUtilities.SaveSourceStreamAsStreamWithCompression_AsyncSafe(lMs, pRetainFormat)
                        lResult.Add(lOut.ToArray)
                    End Using
                End Using
            Next
            Return lResult
        End Function

        Friend Shared Function Pages(ByVal pStream As Stream) As List(Of Bitmap)
            pStream.Position = 0
            Dim lResult As New List(Of Bitmap)
            Using lImage As Image = Image.FromStream(pStream)
                For i As Integer = 0 To lImage.GetFrameCount(FrameDimension.Page) - 1
                    lImage.SelectActiveFrame(FrameDimension.Page, i)
                    lResult.Add(New Bitmap(lImage))
                Next
            End Using
            Return lResult
        End Function

        ''' <summary>Each page of an image, given as bytes, as a TIFF of its own (kept as it is).</summary>
        Public Shared Function ToSinglePages(ByVal pImage As Byte()) As List(Of Byte())
            Using lStream As New MemoryStream(pImage)
                Return GetSinglePagesFromStream(lStream, True)
            End Using
        End Function

        Public Shared Function IsTifStreamPixelFormatBlackAndWhite(ByVal pStream As Stream) As Boolean
            pStream.Position = 0
            Using lImage As Image = Image.FromStream(pStream)
                Return lImage.PixelFormat = PixelFormat.Format1bppIndexed
            End Using
        End Function
    End Class

    Public NotInheritable Class ByteArray
        Public Shared Function ReadFile(ByVal pFile As String) As Byte()
            Return File.ReadAllBytes(pFile)
        End Function
    End Class

End Namespace

Namespace FENRIZA.Shared.ImageManipulation

    ''' <summary>A page of a PDF (1-based) and how far to turn it (degrees, clockwise).</summary>
    Public Class PDFOperation
        Public Property Page As Integer
        Public Property Rotation As Integer
    End Class

    ''' <summary>The image that AddImageToPdf puts on a page.</summary>
    Public Class PDFImageData
        Public Property Data As Byte()
        Public Sub SetData(ByVal pData As Byte())
            Data = pData
        End Sub
    End Class

    Public NotInheritable Class ImageHelper
        ''' <summary>The TIFF stored again as black and white (CCITT 4); pRetainFormat keeps it as it came.</summary>
        Public Shared Function CompressTiffToStream(ByVal pStream As Stream, ByVal pRetainFormat As Boolean) As MemoryStream
            If Not pRetainFormat Then Return Global.FENRIZALib.TiffUtilities.SaveSourceStreamAsStreamWithCompression_AsyncSafe(pStream, False)
            Dim lOut As New MemoryStream
            pStream.Position = 0
            pStream.CopyTo(lOut)
            lOut.Position = 0
            Return lOut
        End Function

        ''' <summary>The image as PNG bytes with its white pixels made transparent.</summary>
        Public Shared Function ConvertImageWhiteToTransparent(ByVal pImage As Image) As Byte()
            Using lBitmap As New Bitmap(pImage)
                lBitmap.MakeTransparent(Color.White)
                Return ConvertImageToByteArray(lBitmap)
            End Using
        End Function

        ''' <summary>The image as PNG bytes.</summary>
        Public Shared Function ConvertImageToByteArray(ByVal pImage As Image) As Byte()
            Using lMs As New MemoryStream
                pImage.Save(lMs, ImageFormat.Png)
                Return lMs.ToArray
            End Using
        End Function

        Public Shared Function CompressTiff(ByVal pStream As Stream, ByVal pRetainFormat As Boolean) As Byte()
            Using lOut As MemoryStream = CompressTiffToStream(pStream, pRetainFormat)
                Return lOut.ToArray
            End Using
        End Function
    End Class

    Public NotInheritable Class PDFHelper

        Private Shared Function Open(ByVal pPdf As Byte(), ByVal pMode As PdfDocumentOpenMode) As PdfDocument
            Return PdfReader.Open(New MemoryStream(pPdf), pMode)
        End Function

        Private Shared Function ToBytes(ByVal pDocument As PdfDocument) As Byte()
            Using lMs As New MemoryStream
                pDocument.Save(lMs, False)
                Return lMs.ToArray
            End Using
        End Function

        ''' <summary>A PDF of the one page (1-based) of the document.</summary>
        Public Shared Function GetPageFromPDF(ByVal pPdf As Byte(), ByVal pPageNumber As Integer) As Byte()
            Using lSource = Open(pPdf, PdfDocumentOpenMode.Import), lTarget As New PdfDocument
                lTarget.AddPage(lSource.Pages(pPageNumber - 1))
                Return ToBytes(lTarget)
            End Using
        End Function

        ''' <summary>A page (1-based) of a PDF as an image: the scanned image it holds, else a blank page of its size.</summary>
        Private Shared Function PageImage(ByVal pPdf As Byte(), ByVal pPageNumber As Integer) As Bitmap
            Using lDoc = UglyToad.PdfPig.PdfDocument.Open(pPdf)
                Dim lPage = lDoc.GetPage(pPageNumber)
                For Each lImage In lPage.GetImages
                    Dim lPng As Byte() = Nothing
                    If lImage.TryGetPng(lPng) Then Return New Bitmap(New MemoryStream(lPng))
                    Try
                        Return New Bitmap(New MemoryStream(lImage.RawBytes.ToArray))
                    Catch ex As ArgumentException
                    End Try
                Next
                Dim lBlank As New Bitmap(CInt(lPage.Width * 200 / 72), CInt(lPage.Height * 200 / 72))
                lBlank.SetResolution(200, 200)
                Using g As Graphics = Graphics.FromImage(lBlank)
                    g.Clear(Color.White)
                End Using
                Return lBlank
            End Using
        End Function

        ''' <summary>The page (1-based) of the PDF as a TIFF.</summary>
        Public Shared Function ConvertPDFPageToTif(ByVal pPdf As Byte(), ByVal pPageNumber As Integer) As MemoryStream
            Using lImage As Bitmap = PageImage(pPdf, pPageNumber)
                Dim lOut As New MemoryStream
                lImage.Save(lOut, ImageFormat.Tiff)
                lOut.Position = 0
                Return lOut
            End Using
        End Function

        ''' <summary>Writes each page as a TIFF file beside pInputFile (a temporary file when empty) and lists the files.</summary>
        Public Shared Function ConvertPdfToTiff(ByVal pPdf As Byte(), ByRef pInputFile As String) As List(Of String)
            If String.IsNullOrEmpty(pInputFile) Then pInputFile = Path.GetTempFileName
            Dim lFiles As New List(Of String)
            Using lDoc = UglyToad.PdfPig.PdfDocument.Open(pPdf)
                For i As Integer = 1 To lDoc.NumberOfPages
                    Dim lFile As String = Path.ChangeExtension(pInputFile, Nothing) & "_" & i & ".tif"
                    Using lImage As Bitmap = PageImage(pPdf, i)
                        lImage.Save(lFile, ImageFormat.Tiff)
                    End Using
                    lFiles.Add(lFile)
                Next
            End Using
            Return lFiles
        End Function

        Public Shared Function ConvertPdfBytesToTiff(ByVal pPdf As Byte(), ByRef pInputFile As String) As List(Of String)
            Return ConvertPdfToTiff(pPdf, pInputFile)
        End Function

        ''' <summary>Puts the page's image through pAction and replaces the page (1-based) with the result.</summary>
        Public Shared Function ActionOnImagesInPDF(ByVal pPdf As Byte(), ByVal pPageNumber As Integer, ByVal pAction As Func(Of Bitmap, Bitmap)) As Byte()
            Using lImage As Bitmap = PageImage(pPdf, pPageNumber), lResult As Bitmap = pAction(lImage), lMs As New MemoryStream
                lResult.Save(lMs, ImageFormat.Png)
                Return ReplacePage(pPdf, lMs.ToArray, pPageNumber, 1)
            End Using
        End Function

        ''' <summary>Replaces pCount pages from pPageNumber (1-based) of the document with the pages of an image.</summary>
        Public Shared Sub ReplacePageInPdfDoc(ByVal pDoc As WebSupergoo.ABCpdf11.Doc, ByVal pImage As Byte(), ByVal pPageNumber As Integer, ByVal pCount As Integer)
            pDoc.Read(ReplacePage(pDoc.GetData, pImage, pPageNumber, pCount))
        End Sub

        ''' <summary>Adds a page, of the image's size, for each page of the image.</summary>
        Private Shared Sub AddImagePages(ByVal pTarget As PdfDocument, ByVal pImage As Byte())
            Using lImages As New MemoryStream(pImage)
                For Each lPageOf As Bitmap In ImageConversion.Tiff.Pages(lImages)
                    Using lPage As Bitmap = lPageOf, lMs As New MemoryStream
                        lPage.Save(lMs, ImageFormat.Png)
                        Using lXImage As XImage = XImage.FromStream(lMs)
                            Dim lPdfPage As PdfPage = pTarget.AddPage
                            lPdfPage.Width = XUnit.FromPoint(lXImage.PointWidth)
                            lPdfPage.Height = XUnit.FromPoint(lXImage.PointHeight)
                            Using g As XGraphics = XGraphics.FromPdfPage(lPdfPage)
                                g.DrawImage(lXImage, 0, 0, lXImage.PointWidth, lXImage.PointHeight)
                            End Using
                        End Using
                    End Using
                Next
            End Using
        End Sub

        Private Shared Function ReplacePage(ByVal pPdf As Byte(), ByVal pImage As Byte(), ByVal pPageNumber As Integer, ByVal pCount As Integer) As Byte()
            Using lSource = Open(pPdf, PdfDocumentOpenMode.Import), lTarget As New PdfDocument
                For i As Integer = 0 To pPageNumber - 2
                    lTarget.AddPage(lSource.Pages(i))
                Next
                AddImagePages(lTarget, pImage)
                For i As Integer = pPageNumber - 1 + pCount To lSource.PageCount - 1
                    lTarget.AddPage(lSource.Pages(i))
                Next
                Return ToBytes(lTarget)
            End Using
        End Function

        ''' <summary>The given pages of the PDF, in the given order, each turned by its Rotation.</summary>
        Public Shared Function GetPDFInCertainOrder(ByVal pPdf As Byte(), ByVal pOperations As List(Of PDFOperation), ByVal pKeepRotation As Boolean) As Byte()
            Using lSource = Open(pPdf, PdfDocumentOpenMode.Import), lTarget As New PdfDocument
                For Each lOperation In pOperations
                    Dim lPage As PdfPage = lTarget.AddPage(lSource.Pages(lOperation.Page - 1))
                    lPage.Rotate = ((If(pKeepRotation, lPage.Rotate, 0) + lOperation.Rotation) Mod 360 + 360) Mod 360
                Next
                Return ToBytes(lTarget)
            End Using
        End Function

        ''' <summary>Each page of the PDF as a PDF of its own.</summary>
        Public Shared Function SplitPDFPages(ByVal pPdf As Byte()) As List(Of Byte())
            Using lSource = Open(pPdf, PdfDocumentOpenMode.Import)
                Return Enumerable.Range(1, lSource.PageCount).Select(Function(i) GetPageFromPDF(pPdf, i)).ToList
            End Using
        End Function

        ''' <summary>Adds one page (1-based) of a PDF at the end of the document.</summary>
        Public Shared Sub AddDocPageToPdf(ByVal pDoc As WebSupergoo.ABCpdf11.Doc, ByVal pPdf As Byte(), ByVal pPageNumber As Integer)
            Using lPage As New WebSupergoo.ABCpdf11.Doc
                lPage.Read(GetPageFromPDF(pPdf, pPageNumber))
                pDoc.Append(lPage)
            End Using
        End Sub

        ''' <summary>Adds the pages of the image that pSetImage gives at the end of the document.</summary>
        Public Shared Sub AddImageToPdf(ByVal pDoc As WebSupergoo.ABCpdf11.Doc, ByVal pSetImage As Action(Of PDFImageData), ByVal pFrame As Integer)
            Dim lImage As New PDFImageData
            pSetImage(lImage)
            Using lNew As New PdfDocument, lPages As New WebSupergoo.ABCpdf11.Doc
                AddImagePages(lNew, lImage.Data)
                lPages.Read(ToBytes(lNew))
                pDoc.Append(lPages)
            End Using
        End Sub

        Public Shared Function GetPDFBytes(ByVal pDoc As WebSupergoo.ABCpdf11.Doc, Optional ByVal pFlag1 As Boolean = True, Optional ByVal pFlag2 As Boolean = False, Optional ByVal pFlag3 As Boolean = False, Optional ByVal pFlag4 As Boolean = False) As Byte()
            Return pDoc.GetData
        End Function

        ''' <summary>Whether the PDF cannot be read back page by page.</summary>
        Public Shared Function PDFHasErrors(ByVal pDoc As WebSupergoo.ABCpdf11.Doc) As Boolean
            Try
                Using lDoc = UglyToad.PdfPig.PdfDocument.Open(pDoc.GetData)
                    For i As Integer = 1 To lDoc.NumberOfPages
                        lDoc.GetPage(i)
                    Next
                End Using
                Return False
            Catch ex As Exception
                Return True
            End Try
        End Function

        ''' <summary>PDF/A conversion (with OCR when asked) needs Ghostscript, which is not here: the PDF is handed back as it is.</summary>
        Public Shared Function UseGhostscriptToPDFA(ByVal pPdf As Byte(), ByVal pOcr As Boolean, Optional ByVal pReserved As Object = Nothing, Optional ByVal pFlag1 As Boolean = False, Optional ByVal pFlag2 As Boolean = False) As Byte()
            Return pPdf
        End Function

        Public Shared Function PDFToPDFA(ByVal pPdf As Byte(), ByVal pOcr As Boolean, ByVal pFlag As Boolean) As Byte()
            Return UseGhostscriptToPDFA(pPdf, pOcr)
        End Function

        Public Shared Sub SavePDFToFile(ByVal pDoc As WebSupergoo.ABCpdf11.Doc, ByVal pFile As String)
            pDoc.Save(pFile)
        End Sub

        Public Shared Sub SavePDFAToFile(ByVal pDoc As WebSupergoo.ABCpdf11.Doc, ByVal pFile As String)
            File.WriteAllBytes(pFile, PDFToPDFA(pDoc.GetData, False, False))
        End Sub

    End Class

    ''' <summary>Text recognition needs an OCR engine, which is not here: the PDF stays as it is.</summary>
    Public NotInheritable Class OCR
        ''' <summary>Returns the file to use from here on: the same file, unrecognised.</summary>
        Public Shared Function PDFAppeal(ByVal pPdfFile As String, ByVal pStartPage As Integer) As String
            Return pPdfFile
        End Function
    End Class

End Namespace
