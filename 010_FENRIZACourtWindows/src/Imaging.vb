' Turns a bitmap of any pixel format into a one-bit-per-pixel image by thresholding the summed
' blue, green and red channels, and looks up installed GDI+ encoders by MIME type.
' ConvertToBitonal first brings the input to 32bpp ARGB and copies its locked pixels into a
' managed array. It then packs one bit per pixel into a second array, row by row, and copies that
' into a locked 1bpp bitmap tagged at 300 DPI. Both classes only hold shared members behind
' private constructors.
Imports System.Runtime.InteropServices
Imports FENRIZALib.TiffUtilities
Imports System.Drawing.Imaging

Public NotInheritable Class Imaging
    Private Sub New()

    End Sub

    Public NotInheritable Class Bitonal
        Private Sub New()

        End Sub

        ''' <summary>
        ''' The caller keeps ownership of original; only the intermediate 32bpp copy made here is
        ''' disposed.
        ''' </summary>
        Public Shared Function ConvertToBitonal(ByVal original As Drawing.Bitmap) As Drawing.Bitmap

            Dim source As Drawing.Bitmap = Nothing

            ' If original bitmap is not already in 32 BPP, ARGB format, then convert
            If original.PixelFormat <> Drawing.Imaging.PixelFormat.Format32bppArgb Then
                source = New Drawing.Bitmap(original.Width, original.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)
                ' Matching the DPI keeps DrawImageUnscaled from rescaling, so each source pixel
                ' lands on one target pixel.
                source.SetResolution(original.HorizontalResolution, original.VerticalResolution)
                Using g As Drawing.Graphics = Drawing.Graphics.FromImage(source)
                    g.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                    g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                    g.DrawImageUnscaled(original, 0, 0)
                End Using
            Else
                source = original
            End If
            Dim bmData As BitmapData = source.LockBits(New Drawing.Rectangle(0, 0, source.Width, source.Height), ImageLockMode.[ReadOnly], Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim stride As Integer = bmData.Stride
            ' Stride includes row padding, and rows are indexed by stride below rather than width
            ' times four, so padding bytes are skipped.
            Dim byteCount As Integer = stride * bmData.Height
            Dim pixels(byteCount - 1) As Byte

            Marshal.Copy(bmData.Scan0, pixels, 0, byteCount)

            source.UnlockBits(bmData)

            Dim bw As New Drawing.Bitmap(source.Width, source.Height, Drawing.Imaging.PixelFormat.Format1bppIndexed)
            bw.SetResolution(300, 300)
            Dim bmData2 As BitmapData = bw.LockBits(New Drawing.Rectangle(0, 0, bw.Width, bw.Height), ImageLockMode.WriteOnly, Drawing.Imaging.PixelFormat.Format1bppIndexed)

            byteCount = bmData2.Stride * bmData2.Height
            Dim pixels2(byteCount - 1) As Byte

            Dim pixelIndex As Integer = 0
            Dim pixels2Index As Integer = 0
            Dim pixel2 As Byte = 0
            Dim mask As Integer = 128
            Dim height As Integer = source.Height
            Dim width As Integer = source.Width
            ' B+G+R ranges from 0 to 765, and a pixel's bit is set only above 500: (200,180,130)
            ' sums to 510 and sets it, while (170,170,160) sums to 500 and does not.
            Dim threshold As Integer = 500

            For y As Integer = 0 To height - 1
                pixelIndex = y * bmData.Stride
                pixels2Index = y * bmData2.Stride
                pixel2 = 0
                ' Mask 128 puts each row's leftmost pixel in the most significant bit of a fresh
                ' byte at that row's own stride offset.
                mask = 128

                For x As Integer = 0 To width - 1
                    Dim B, G, R As Integer
                    ' 32bpp ARGB pixels lie in memory as blue, green, red, alpha; alpha is
                    ' ignored.
                    B = pixels(pixelIndex)
                    G = pixels(pixelIndex + 1)
                    R = pixels(pixelIndex + 2)
                    If B + G + R > threshold Then
                        pixel2 += mask
                    End If
                    If mask = 1 Then
                        pixels2(pixels2Index) = pixel2
                        pixels2Index += 1
                        pixel2 = 0
                        mask = 128
                    Else
                        mask = mask >> 1
                    End If
                    pixelIndex += 4
                Next x

                ' Flushes a partly filled last byte: with width 10, the last two pixels sit in the
                ' top two bits of the row's second byte and mask ends at 32.
                If Not mask = 128 Then
                    pixels2(pixels2Index) = pixel2
                End If
            Next y

            Marshal.Copy(pixels2, 0, bmData2.Scan0, byteCount)
            bw.UnlockBits(bmData2)

            If Not source Is original Then
                source.Dispose()
            End If

            Return bw
        End Function

        ''' <summary>
        ''' Returns the first encoder whose MimeType equals the argument exactly, for example
        ''' "image/tiff", or Nothing when no installed encoder matches.
        ''' </summary>
        Public Shared Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
            Dim j As Integer
            Dim encoders As ImageCodecInfo()
            encoders = ImageCodecInfo.GetImageEncoders()
            For j = 0 To encoders.Length - 1
                If encoders(j).MimeType = mimeType Then
                    Return encoders(j)
                End If
            Next j
            Return Nothing
        End Function 'GetEncoderInfo

    End Class

End Class
