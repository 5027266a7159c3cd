' The product's FENRIZA.Shared.Security: the AES encryption of the values that the document service's
' links carry (the case's e-mails). The key is the program's setting AESEncryptionKey (appSettings),
' which the document service shares.
Imports System.Security.Cryptography

Namespace FENRIZA.Shared.Security

    Public NotInheritable Class AESEncryption
        Private Sub New()
        End Sub

        ''' <summary>The text's UTF-8 bytes encrypted with AES (CBC, PKCS7), its key the SHA-256 and its IV the MD5 of the AESEncryptionKey setting.</summary>
        Public Shared Function EncryptStringToBytes(ByVal pPlainText As String) As Byte()
            Dim lSecret As Byte() = Text.Encoding.UTF8.GetBytes(If(Configuration.ConfigurationManager.AppSettings("AESEncryptionKey"), ""))
            Dim lPlain As Byte() = Text.Encoding.UTF8.GetBytes(If(pPlainText, ""))
            Using lAes As Aes = Aes.Create(), lSha As SHA256 = SHA256.Create(), lMd5 As MD5 = MD5.Create()
                lAes.Key = lSha.ComputeHash(lSecret)
                lAes.IV = lMd5.ComputeHash(lSecret)
                Using lEncryptor As ICryptoTransform = lAes.CreateEncryptor()
                    Return lEncryptor.TransformFinalBlock(lPlain, 0, lPlain.Length)
                End Using
            End Using
        End Function
    End Class

End Namespace
