' FENRIZA.Court.Business.PDFHelper: the PDF work on a court document that the citation image
' viewer (013) calls. Friend, and shown to 013 alone (InternalsVisibleTo below):
' 010 imports FENRIZA.Court.Business beside FENRIZA.Shared.ImageManipulation and calls the
' latter's PDFHelper unqualified, which a second public PDFHelper would make ambiguous.
Imports System.Drawing
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FENRIZA.Court.CivilTraffic")>

Namespace FENRIZA.Court.Business

    Friend NotInheritable Class PDFHelper

        ''' <summary>Whether the document is stored as a PDF (and so is edited as one).</summary>
        Public Shared Function StoreAsPDF(ByVal pDocument As cDocument) As Boolean
            Return pDocument.eDocumentExtension = eImageType.PDF
        End Function

        ''' <summary>
        ''' The PDF with the viewer's annotations drawn on their pages (1-based), in points from the
        ''' page's top left: an annotation's image, or a black box where it has none (a redaction).
        ''' </summary>
        Public Shared Function AddAnnotations(ByVal pPdf As Byte(), ByVal pAnnotations As IEnumerable) As System.IO.MemoryStream
            Using lDoc As PdfDocument = PdfReader.Open(New System.IO.MemoryStream(pPdf), PdfDocumentOpenMode.Modify)
                For Each lAnnotation As Object In pAnnotations
                    Dim lRect As Rectangle = lAnnotation.Rectangle
                    Dim lImage As Byte() = lAnnotation.Image
                    Using lGfx As XGraphics = XGraphics.FromPdfPage(lDoc.Pages(CInt(lAnnotation.Page) - 1), XGraphicsPdfPageOptions.Append)
                        If lImage Is Nothing Then
                            lGfx.DrawRectangle(XBrushes.Black, lRect.X, lRect.Y, lRect.Width, lRect.Height)
                        Else
                            Using lXImage As XImage = XImage.FromStream(New System.IO.MemoryStream(lImage))
                                lGfx.DrawImage(lXImage, lRect.X, lRect.Y, lRect.Width, lRect.Height)
                            End Using
                        End If
                    End Using
                Next
                Return Save(lDoc)
            End Using
        End Function

        ''' <summary>Turns a page (1-based) of the document's PDF by pRotation degrees and stores the PDF.</summary>
        Public Shared Sub Rotate(ByVal pDocument As cDocument, ByVal pPageNumber As Integer, ByVal pRotation As Integer)
            Using lDoc As PdfDocument = PdfReader.Open(New System.IO.MemoryStream(pDocument.DocumentBytes), PdfDocumentOpenMode.Modify)
                Dim lPage As PdfPage = lDoc.Pages(pPageNumber - 1)
                lPage.Rotate = ((lPage.Rotate + pRotation) Mod 360 + 360) Mod 360
                Using lStream As System.IO.MemoryStream = Save(lDoc)
                    pDocument.DocumentBytes = Nothing
                    If Not pDocument.SaveImage(lStream, False, 0, True, "", True, True) Then Throw New Exception(pDocument.LastError.Message, pDocument.LastError)
                End Using
            End Using
        End Sub

        Private Shared Function Save(ByVal pDoc As PdfDocument) As System.IO.MemoryStream
            Dim lResult As New System.IO.MemoryStream
            pDoc.Save(lResult, False)
            lResult.Position = 0
            Return lResult
        End Function

    End Class

End Namespace
