' What the image viewer of the citation entry (013) and the case screens (010) call of a document
' page: a media file fetched to a local file with its progress (and cancelled), the original image
' kept before a change and put back, the filing stamp printed on a page (an image, or a PDF's first page) in the background, a page
' drawn as a bitmap for printing, the viewed PDF page.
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

        Private _ImprintTask As Threading.Tasks.Task(Of Byte())
        Private _BeforeImprint As Byte()

        ''' <summary>
        ''' Starts stamping the page in the background with its filing date (pDateText, else the
        ''' file date) and "Page n of pTotalPages"; ImprintFinished tells when it is done.
        ''' </summary>
        Public Sub StampImageAsync(ByVal pTotalPages As String, ByVal pReprint As Boolean, ByVal pDateText As String)
            Dim lImage As MemoryStream = ImageStream
            If lImage Is Nothing Then Exit Sub
            Dim lBytes As Byte() = lImage.ToArray
            Dim lText As String = "FILED " & If(String.IsNullOrEmpty(pDateText), If(FileDate = Date.MinValue, CreateDate, FileDate).ToString("MM/dd/yyyy"), pDateText) & "   Page " & PageSequence & " of " & pTotalPages
            _BeforeImprint = DocumentImage
            Dim lPdf As Boolean = eDocumentExtension = eImageType.PDF
            _ImprintTask = Threading.Tasks.Task.Run(Function() If(lPdf, PlainPdf.Stamp(lBytes, lText), Imprint(lBytes, lText)))
        End Sub

        Private Shared Function Imprint(ByVal pImage As Byte(), ByVal pText As String) As Byte()
            Using lSource As Image = Image.FromStream(New MemoryStream(pImage)), lPage As New Bitmap(lSource.Width, lSource.Height)
                Using lGraphics As Graphics = Graphics.FromImage(lPage), lFont As New Font(FontFamily.GenericSansSerif, Math.Max(8.0F, lSource.Height / 80.0F))
                    lGraphics.DrawImage(lSource, 0, 0, lSource.Width, lSource.Height)
                    lGraphics.DrawString(pText, lFont, Brushes.Black, 10, 10)
                End Using
                Using lOut As New MemoryStream
                    lPage.Save(lOut, Imaging.ImageFormat.Tiff)
                    Return lOut.ToArray
                End Using
            End Using
        End Function

        ''' <summary>Whether the stamp started by StampImageAsync is done; a stamped image then becomes the page's.</summary>
        Public ReadOnly Property ImprintFinished As Boolean
            Get
                If _ImprintTask Is Nothing OrElse Not _ImprintTask.IsCompleted Then Return False
                If AsyncImprintSuccessful AndAlso Not ImageStamped Then
                    DocumentImage = _ImprintTask.Result
                    ImageStamped = True
                    DisposeOfImageStream()
                End If
                Return True
            End Get
        End Property

        Public ReadOnly Property AsyncImprintSuccessful As Boolean
            Get
                Return _ImprintTask IsNot Nothing AndAlso _ImprintTask.Status = Threading.Tasks.TaskStatus.RanToCompletion
            End Get
        End Property

        ''' <summary>Puts back the image the page had before the stamp.</summary>
        Public Sub RollBackImprint()
            If _BeforeImprint IsNot Nothing Then DocumentImage = _BeforeImprint
            ImageStamped = False
            DisposeOfImageStream()
        End Sub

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
