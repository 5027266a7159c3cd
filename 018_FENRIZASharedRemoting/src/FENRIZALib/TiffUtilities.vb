' FENRIZALib: the TIFF helpers that stamp filed
' documents (filed date, page numbers) and store pages as compressed TIFF.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace FENRIZALib

    ''' <summary>
    ''' The methods chain: FormatOriginalImage returns a 32-bit page that ApplyStamp can draw on,
    ''' and SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe can then store the stamped bitmap.
    ''' </summary>
    Public NotInheritable Class TiffUtilities

        ''' <summary>
        ''' In ApplyStamp, Left, Center and Right choose x, and Top and Bottom choose y; Custom
        ''' matches neither Select Case, so xLoc and yLoc are used as given.
        ''' </summary>
        Public Enum StampLocation
            ''' <summary>At xLoc/yLoc.</summary>
            Custom = 0
            TopLeft = 1
            TopCenter = 2
            TopRight = 3
            BottomLeft = 4
            BottomCenter = 5
            BottomRight = 6
        End Enum

        ''' <summary>What a stamp prints (Data) and where.</summary>
        Public Class StampSettings
            Public Property Location As StampLocation
            Public Property Data As String = ""
            ''' <summary>
            ''' In points; ApplyStamp raises any value below 1 to 1, because a Font cannot be made
            ''' with a size of 0 or less.
            ''' </summary>
            Public Property FontSize As Single = 10
            Public Property xLoc As Integer
            Public Property yLoc As Integer
            Public Property Enabled As Boolean = True
            Public Property SRSCode As String = ""

            Public Sub New()
            End Sub

            Public Sub New(ByVal pLocation As StampLocation)
                Location = pLocation
            End Sub
        End Class

        ''' <summary>
        ''' Returns 0 for Nothing or an empty stream without decoding it; otherwise it rewinds, so a
        ''' stream already read can still be counted, and returns the page frames, e.g. 3 for a
        ''' three-page TIFF.
        ''' </summary>
        Public Shared Function PageCount(ByVal pStream As Stream) As Integer
            If pStream Is Nothing OrElse pStream.Length = 0 Then Return 0
            pStream.Position = 0
            Using lImage As Image = Image.FromStream(pStream)
                Return lImage.GetFrameCount(FrameDimension.Page)
            End Using
        End Function

        ''' <summary>The first page of the image as a bitmap that can be drawn on.</summary>
        Public Shared Function FormatOriginalImage(ByVal pTopStamp As StampSettings, ByVal pStamp As StampSettings, ByVal pImageStream As Stream, Optional ByVal pReserved As Object = Nothing, Optional ByVal pKeepResolution As Boolean = True) As Bitmap
            pImageStream.Position = 0
            Using lImage As Image = Image.FromStream(pImageStream)
                ' Drawing onto a new 32-bit ARGB bitmap turns any source, such as a 1-bit indexed
                ' TIFF that Graphics.FromImage cannot draw on, into one ApplyStamp can draw on;
                ' only the first frame is copied.
                Dim lBitmap As New Bitmap(lImage.Width, lImage.Height, PixelFormat.Format32bppArgb)
                ' Without this the copy gets the default screen resolution, and ApplyStamp's
                ' margin, which is derived from HorizontalResolution, would no longer be a quarter
                ' inch of the scan.
                If pKeepResolution Then lBitmap.SetResolution(lImage.HorizontalResolution, lImage.VerticalResolution)
                Using g As Graphics = Graphics.FromImage(lBitmap)
                    ' Transparent areas become white; left transparent, they would have brightness
                    ' 0 and turn black in ToBlackAndWhite.
                    g.Clear(Color.White)
                    ' The explicit width and height copy pixel for pixel; without them DrawImage
                    ' would rescale when the two resolutions differ (pKeepResolution False).
                    g.DrawImage(lImage, 0, 0, lImage.Width, lImage.Height)
                End Using
                Return lBitmap
            End Using
        End Function

        ''' <summary>A copy of the bitmap with the stamp's text printed at its place; a disabled or empty stamp copies only.</summary>
        Public Shared Function ApplyStamp(ByVal pBitmap As Bitmap, ByVal pStamp As StampSettings, ByVal pIsTopStamp As Boolean, Optional ByVal pReserved As Object = Nothing) As Bitmap
            Dim lResult As New Bitmap(pBitmap)
            ' The copy constructor does not keep the source's dots per inch, and both the margin
            ' below and the saved TIFF depend on them.
            lResult.SetResolution(pBitmap.HorizontalResolution, pBitmap.VerticalResolution)
            If pStamp Is Nothing OrElse Not pStamp.Enabled OrElse String.IsNullOrEmpty(pStamp.Data) Then Return lResult
            Using g As Graphics = Graphics.FromImage(lResult), lFont As New Font(FontFamily.GenericSansSerif, Math.Max(pStamp.FontSize, 1), FontStyle.Bold)
                Dim lSize As SizeF = g.MeasureString(pStamp.Data, lFont)
                Dim lMargin As Single = lResult.HorizontalResolution / 4
                Dim x As Single = pStamp.xLoc, y As Single = pStamp.yLoc
                Select Case pStamp.Location
                    Case StampLocation.TopLeft, StampLocation.BottomLeft : x = lMargin
                    ' Margin is a quarter inch, 50 pixels at 200 dpi. Centred: a page 1700 wide
                    ' with text 300 wide gives x = 700; text wider than the page gives a negative
                    ' x and is cut off.
                    Case StampLocation.TopCenter, StampLocation.BottomCenter : x = (lResult.Width - lSize.Width) / 2
                    Case StampLocation.TopRight, StampLocation.BottomRight : x = lResult.Width - lSize.Width - lMargin
                End Select
                Select Case pStamp.Location
                    Case StampLocation.TopLeft, StampLocation.TopCenter, StampLocation.TopRight : y = lMargin
                    ' Height 2200, text height 20 and margin 50 give y = 2130, so the text ends
                    ' one margin above the bottom edge.
                    Case StampLocation.BottomLeft, StampLocation.BottomCenter, StampLocation.BottomRight : y = lResult.Height - lSize.Height - lMargin
                End Select
                ' The white box keeps the text readable over page content and keeps it black on
                ' white after thresholding.
                g.FillRectangle(Brushes.White, x, y, lSize.Width, lSize.Height)
                g.DrawString(pStamp.Data, lFont, Brushes.Black, x, y)
            End Using
            Return lResult
        End Function

        ''' <summary>The image as a black-and-white TIFF (CCITT group 4 where the system can write it).</summary>
        Public Shared Function SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(ByVal pImage As Image) As MemoryStream
            Dim lStream As New MemoryStream
            Dim lCodec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders.First(Function(c) c.FormatID = ImageFormat.Tiff.Guid)
            Using lParams As New EncoderParameters(1)
                ' Group 4 needs a 1-bit image, so the image is thresholded by ToBlackAndWhite
                ' first.
                lParams.Param(0) = New EncoderParameter(Encoder.Compression, CLng(EncoderValue.CompressionCCITT4))
                Try
                    Using lMono As Bitmap = ToBlackAndWhite(pImage)
                        lMono.Save(lStream, lCodec, lParams)
                    End Using
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is Runtime.InteropServices.ExternalException OrElse TypeOf ex Is NotImplementedException
                    ' Drops the partly written bytes so the fallback starts at the beginning of
                    ' the stream.
                    lStream.SetLength(0)
                    pImage.Save(lStream, ImageFormat.Tiff)
                End Try
            End Using
            lStream.Position = 0
            Return lStream
        End Function

        ''' <summary>The image in the stream stored again as TIFF: black and white unless pRetainFormat keeps it as it is.</summary>
        Public Shared Function SaveSourceStreamAsStreamWithCompression_AsyncSafe(ByVal pSource As Stream, ByVal pRetainFormat As Boolean) As MemoryStream
            pSource.Position = 0
            Using lImage As Image = Image.FromStream(pSource)
                ' lImage is disposed only after this returns, and by then the MemoryStream already
                ' holds the encoded bytes.
                If Not pRetainFormat Then Return SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(lImage)
                Dim lStream As New MemoryStream
                lImage.Save(lStream, ImageFormat.Tiff)
                lStream.Position = 0
                Return lStream
            End Using
        End Function

        ''' <summary>
        ''' Thresholds on HSL brightness: 0.5 or above is white. Gray 200,200,200 (about 0.78) turns
        ''' white, and 100,100,100 (about 0.39) turns black.
        ''' </summary>
        Private Shared Function ToBlackAndWhite(ByVal pImage As Image) As Bitmap
            Using lSource As New Bitmap(pImage)
                Dim lResult As New Bitmap(lSource.Width, lSource.Height, PixelFormat.Format1bppIndexed)
                lResult.SetResolution(pImage.HorizontalResolution, pImage.VerticalResolution)
                Dim lData As BitmapData = lResult.LockBits(New Rectangle(0, 0, lResult.Width, lResult.Height), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
                ' The buffer is one full stride, which is padded to four bytes: width 1700 needs
                ' 213 bytes and has stride 216.
                Dim lRow(lData.Stride - 1) As Byte
                For y As Integer = 0 To lSource.Height - 1
                    ' Each row starts with every bit 0, which is black in the default 1-bit
                    ' palette, so only bright pixels set bits.
                    Array.Clear(lRow, 0, lRow.Length)
                    For x As Integer = 0 To lSource.Width - 1
                        ' Pixel x goes into byte x >> 3, most significant bit first: x = 10 sets
                        ' &H20 in byte 1.
                        If lSource.GetPixel(x, y).GetBrightness >= 0.5F Then lRow(x >> 3) = lRow(x >> 3) Or CByte(&H80 >> (x And 7))
                    Next
                    Runtime.InteropServices.Marshal.Copy(lRow, 0, lData.Scan0 + y * lData.Stride, lRow.Length)
                Next
                ' Unlocking commits the bits; it must come before the bitmap is saved.
                lResult.UnlockBits(lData)
                Return lResult
            End Using
        End Function

    End Class

End Namespace
