' Stand-in for the product's FENRIZA.Shared library: mail through the system's mail
' client (here a pickup folder of .eml files), screen capture, passwords, sorting and the cash
' drawer (a device; this machine has none).
Imports System.Drawing
Imports System.IO
Imports System.Net.Mail
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms

Namespace FENRIZA.Shared

    Public NotInheritable Class ScreenCapture
        ''' <summary>The whole desktop with the mouse pointer; Nothing when the screen cannot be read.</summary>
        Public Shared Function CaptureDesktopWithCursor() As Image
            Try
                Dim lBounds As Rectangle = Screen.PrimaryScreen.Bounds
                Dim lImage As New Bitmap(lBounds.Width, lBounds.Height)
                Using g As Graphics = Graphics.FromImage(lImage)
                    g.CopyFromScreen(lBounds.Location, Point.Empty, lBounds.Size)
                    Dim lCursor As Point = Cursor.Position
                    Cursors.Default.Draw(g, New Rectangle(lCursor.X - lBounds.X, lCursor.Y - lBounds.Y, 32, 32))
                End Using
                Return lImage
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

    ''' <summary>Orders properties by name.</summary>
    Public Class PropertyInfoComparer
        Implements IComparer, IComparer(Of PropertyInfo)

        Private ReadOnly _Ascending As Boolean

        Public Sub New(ByVal pAscending As Boolean)
            _Ascending = pAscending
        End Sub

        Public Function Compare(ByVal x As PropertyInfo, ByVal y As PropertyInfo) As Integer Implements IComparer(Of PropertyInfo).Compare
            Dim lResult As Integer = String.Compare(x?.Name, y?.Name, StringComparison.OrdinalIgnoreCase)
            Return If(_Ascending, lResult, -lResult)
        End Function

        Private Function CompareObjects(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return Compare(TryCast(x, PropertyInfo), TryCast(y, PropertyInfo))
        End Function
    End Class

End Namespace

Namespace FENRIZA.Shared.Email

    ''' <summary>
    ''' A message handed to the system's mail client. There is no MAPI client here: Send writes
    ''' the message as an .eml file to the outbox folder (MailPickupDirectory), where a mail
    ''' program can take it.
    ''' </summary>
    Public Class Mapi
        Private ReadOnly _To As New List(Of String)
        Private ReadOnly _Cc As New List(Of String)
        Private ReadOnly _Bcc As New List(Of String)
        Private ReadOnly _Attachments As New List(Of String)
        Private _Error As String = ""

        Public Shared Property MailPickupDirectory As String = Path.Combine(Path.GetTempPath, "FENRIZA-Outbox")

        Public Function Logon(ByVal pWindowHandle As IntPtr) As Boolean
            _Error = ""
            Return True
        End Function

        Public Sub AddRecip(ByVal pAddress As String, ByVal pName As String, ByVal pCc As Boolean, Optional ByVal pBcc As Boolean = False)
            If String.IsNullOrWhiteSpace(pAddress) Then Exit Sub
            If pBcc Then _Bcc.Add(pAddress.Trim) Else If pCc Then _Cc.Add(pAddress.Trim) Else _To.Add(pAddress.Trim)
        End Sub

        Public Sub Attach(ByVal pFile As String)
            _Attachments.Add(pFile)
        End Sub

        ''' <summary>Writes the message; False, with the reason in Error(), when it cannot.</summary>
        Public Function Send(ByVal pSubject As String, ByVal pBody As String, ByVal pShowDialog As Boolean) As Boolean
            Try
                Directory.CreateDirectory(MailPickupDirectory)
                Using lMessage As New MailMessage With {.From = New MailAddress("court@localhost"), .Subject = pSubject, .Body = pBody}
                    _To.ForEach(Sub(a) lMessage.To.Add(a))
                    _Cc.ForEach(Sub(a) lMessage.CC.Add(a))
                    _Bcc.ForEach(Sub(a) lMessage.Bcc.Add(a))
                    _Attachments.ForEach(Sub(f) lMessage.Attachments.Add(New Attachment(f)))
                    Using lClient As New SmtpClient("localhost") With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = MailPickupDirectory}
                        lClient.Send(lMessage)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                _Error = ex.Message
                Return False
            End Try
        End Function

        Public Function [Error]() As String
            Return _Error
        End Function

        Public Sub Logoff()
            _To.Clear()
            _Cc.Clear()
            _Bcc.Clear()
            _Attachments.Clear()
        End Sub
    End Class

End Namespace

Namespace FENRIZA.Shared.Utilities

    ''' <summary>A user's password with the user's salt; ComputeSaltedHash is what is stored.</summary>
    Public Class Password
        Private ReadOnly _Password As String
        Private ReadOnly _Salt As Integer

        Public Sub New(ByVal pPassword As String, ByVal pSalt As Integer)
            _Password = If(pPassword, "")
            _Salt = pSalt
        End Sub

        ''' <summary>Base64 of SHA-256 over the salt's bytes and the password's UTF-8 bytes.</summary>
        Public Function ComputeSaltedHash() As String
            Using lSha As SHA256 = SHA256.Create
                Return Convert.ToBase64String(lSha.ComputeHash(BitConverter.GetBytes(_Salt).Concat(Encoding.UTF8.GetBytes(_Password)).ToArray))
            End Using
        End Function
    End Class

End Namespace

Namespace FENRIZA.Shared.Misc

    Public Class CashDrawerResult
        Public Property Success As Boolean
        Public Property Message As String = ""
    End Class

    ''' <summary>The cash drawer is a device this machine does not have: opening it does nothing and succeeds.</summary>
    Public NotInheritable Class CashDrawerHelper
        Public Shared Function OpenCashDrawer() As CashDrawerResult
            Return New CashDrawerResult With {.Success = True, .Message = "No cash drawer is attached; nothing was opened."}
        End Function
    End Class

End Namespace
