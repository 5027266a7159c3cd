' A scanned PDF's pages as TIFF files, for the main program's (010) scan import.
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal
        ''' <summary>
        ''' Writes each page of a PDF of scanned (JPEG) pages as a TIFF file in the temporary folder
        ''' and lists the files; an empty list, with the reason in pError (and the log), when a
        ''' page is not a scanned image.
        ''' </summary>
        Public Function ConvertPDFToTiff(ByVal pPdf As IO.Stream, ByRef pError As String, ByVal pLog As IO.StreamWriter, ByVal pKeepFormat As Boolean) As List(Of String)
            pError = ""
            Dim lFiles As New List(Of String)
            Dim lImages As List(Of Byte())
            Using lCopy As New IO.MemoryStream
                pPdf.CopyTo(lCopy)
                lImages = cDocuments.ScannedPageImages(lCopy.ToArray)
            End Using
            If lImages Is Nothing Then
                pError = "The PDF has pages that are not scanned images."
                If pLog IsNot Nothing Then pLog.WriteLine(pError)
                Return lFiles
            End If
            Dim lBase As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))
            For i As Integer = 0 To lImages.Count - 1
                Dim lFile As String = lBase & "_" & (i + 1) & ".tif"
                Using lBitmap As New Drawing.Bitmap(New IO.MemoryStream(lImages(i)))
                    lBitmap.Save(lFile, Drawing.Imaging.ImageFormat.Tiff)
                End Using
                lFiles.Add(lFile)
            Next
            Return lFiles
        End Function
    End Class

End Namespace
