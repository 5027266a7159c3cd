' The TIFF compression a stamped page is saved with: CCITT Group 4 for black and white pages and
' wherever the received format is not kept, LZW for colour pages whose format is kept.
Partial Public Class ImageViewer

    Private Shared Function GetTifCompression(ByVal pIsBlackAndWhite As Boolean, ByVal pRetainReceivedImageFormat As Boolean) As Drarivan.ImagXpressSdk.Compression
        If pIsBlackAndWhite OrElse Not pRetainReceivedImageFormat Then Return Drarivan.ImagXpressSdk.Compression.Group4
        Return Drarivan.ImagXpressSdk.Compression.Lzw
    End Function

End Class
