' What the image viewer of the citation entry (013) and the case screens (010) call of a document
' page: a media file fetched to a local file with its progress (and cancelled), the original image
' kept before a change and put back, a page drawn as a bitmap for printing, the viewed PDF page.
Imports System.Drawing
Imports System.IO

Namespace FENRIZA.Court.Business

    Partial Public Class cDocument

        ''' <summary>Raised as StreamGetImage writes the media file, with the bytes written so far.</summary>
        Public Event ProgressUpdate(ByVal sender As Object, ByVal e As ProgressUpdateEventArgs)

        ''' <summary>Set to stop StreamGetImage; the part written is deleted.</summary>
        Public Property CancelStreamGetFile As Boolean

        ''' <summary>The page of a PDF document that the viewer works on (0 when none is chosen).</summary>
        Public Property PDFPage As Integer

        ''' <summary>Names the local file the page's media is fetched to (MediaFileName), when it has none.</summary>
        Public Sub RequestMediaFileName()
            If MediaFileName = "" Then MediaFileName = Path.Combine(Path.GetTempPath, "Document" & DocumentID & "_" & Guid.NewGuid.ToString("N") & DocumentExtension.Replace("MEDIA.", ".").Replace("*", ""))
        End Sub

        ''' <summary>Whether the media file has been fetched.</summary>
        Public Function MediaImageReady() As Boolean
            Return MediaFileName <> "" AndAlso File.Exists(MediaFileName)
        End Function

        ''' <summary>Writes the page's image to the media file, raising ProgressUpdate as it goes.</summary>
        Public Sub StreamGetImage()
            RequestMediaFileName()
            CancelStreamGetFile = False
            Dim lSource As MemoryStream = ImageStream
            If lSource Is Nothing Then Exit Sub
            lSource.Position = 0
            Dim lBuffer(65535) As Byte
            Using lFile As New FileStream(MediaFileName, FileMode.Create, FileAccess.Write)
                Do
                    Dim lRead As Integer = lSource.Read(lBuffer, 0, lBuffer.Length)
                    If lRead = 0 OrElse CancelStreamGetFile Then Exit Do
                    lFile.Write(lBuffer, 0, lRead)
                    RaiseEvent ProgressUpdate(Me, New ProgressUpdateEventArgs With {.AmountRetrieved = lFile.Length, .TotalAmount = lSource.Length})
                Loop
            End Using
            If CancelStreamGetFile Then DisposeOfMediaFile()
        End Sub

        ''' <summary>Deletes the fetched media file.</summary>
        Public Sub DisposeOfMediaFile()
            If MediaFileName <> "" AndAlso File.Exists(MediaFileName) Then File.Delete(MediaFileName)
        End Sub

        ''' <summary>Keeps the current image as the original, before it is changed. False, with LastError, when there is none.</summary>
        Public Function CreateOriginalImage() As Boolean
            LastError = Nothing
            Dim lImage As MemoryStream = ImageStream
            If lImage Is Nothing Then
                LastError = New InvalidOperationException("The document has no image.")
                Return False
            End If
            OriginalDocumentImage = lImage.ToArray
            OriginalDocumentExtension = DocumentExtension
            HasOriginalImage = True
            Return True
        End Function

        ''' <summary>Puts the original image back as the current one and stores it; False when there is no original.</summary>
        Public Function RestoreOriginalImage() As Boolean
            If OriginalDocumentImage Is Nothing Then Return False
            DocumentImage = OriginalDocumentImage
            If OriginalDocumentExtension <> "" Then DocumentExtension = OriginalDocumentExtension
            DisposeOfImageStream()
            Save()
            Return True
        End Function

        ''' <summary>The page (1 for the first frame of the image) drawn at that size.</summary>
        Public Function GetBitMap(ByVal pPageNumber As Integer, ByVal pWidth As Integer, ByVal pHeight As Integer, ByVal pKeepAspect As Boolean) As Bitmap
            Dim lStream As MemoryStream = ImageStream
            If lStream Is Nothing Then Return Nothing
            Using lImage As Image = Image.FromStream(New MemoryStream(lStream.ToArray))
                Dim lFrames As Integer = lImage.GetFrameCount(Imaging.FrameDimension.Page)
                lImage.SelectActiveFrame(Imaging.FrameDimension.Page, Math.Max(0, Math.Min(pPageNumber, lFrames) - 1))
                If pKeepAspect Then
                    Dim lScale As Double = Math.Min(pWidth / lImage.Width, pHeight / lImage.Height)
                    pWidth = CInt(lImage.Width * lScale) : pHeight = CInt(lImage.Height * lScale)
                End If
                Return New Bitmap(lImage, Math.Max(1, pWidth), Math.Max(1, pHeight))
            End Using
        End Function

    End Class

End Namespace
