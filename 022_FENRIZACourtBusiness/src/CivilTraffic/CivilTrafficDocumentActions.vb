' A change that the image viewer of the citation entry (013) makes to its documents as a whole:
' a page deleted, from a PDF document or as a page of its own.
Imports System.IO
Imports PdfSharp.Pdf.IO

Namespace FENRIZA.Court.Business

    Partial Public Class cDocuments

        ''' <summary>
        ''' Carries out the action on the document (the first one when Nothing): Delete takes page
        ''' pPageNumber (1-based) out of a PDF, else the document's own page out of the collection.
        ''' pSave stores the change now.
        ''' </summary>
        Public Sub PerformAction(ByVal pDocument As cDocument, ByVal pMode As eDocActionMode, ByVal pPageNumber As Integer, ByVal pComment As String, ByVal pRotation As Integer, ByVal pSave As Boolean, ByVal pImage As Stream)
            If pDocument Is Nothing Then pDocument = Me.FirstOrDefault
            If pDocument Is Nothing OrElse pMode <> eDocActionMode.Delete Then Exit Sub
            If pDocument.eDocumentExtension = eImageType.PDF Then
                Using lPdf = PdfReader.Open(New MemoryStream(pDocument.DocumentBytes), PdfDocumentOpenMode.Modify), lOut As New MemoryStream
                    lPdf.Pages.RemoveAt(pPageNumber - 1)
                    lPdf.Save(lOut, False)
                    pDocument.DocumentBytes = Nothing
                    If Not pDocument.SaveImage(lOut, False, lPdf.PageCount, pSave, pComment, False, True) Then Throw pDocument.LastError
                End Using
            Else
                DeletePage(pDocument.DocumentSequence, pDocument.PageSequence)
                If pSave Then Save()
            End If
        End Sub

    End Class

End Namespace
