' Composes an email and takes one of two routes, chosen by the UseOutlookEMail setting: an Outlook
' mail item shown to the user, or a Mapi session that sends directly under the given window
' handle. Both routes take the same recipient, CC, BCC and attachment arrays. Both skip
' attachments that fail to add and shorten long subjects the same way. Exceptions from either
' route end in an informational message box instead of reaching the caller.
Imports Microsoft.VisualBasic
Imports FENRIZA.Court.Business
Imports Microsoft.Office.Interop
Imports System.Reflection

Public NotInheritable Class Email

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Sends an email to the passed list of recipeients
    ''' </summary>
    ''' <param name="recipients"></param>
    ''' <param name="subject"></param>
    ''' <param name="message"></param>
    ''' <param name="attachments"></param>
    Public Shared Sub Send(ByVal recipients As String(), cc As String(), bcc As String(), ByVal subject As String, ByVal message As String, ByVal attachments As String(), handle As IntPtr)
        Dim err As String = ""

        Dim body As New Text.StringBuilder()
        ' The body opens with a blank line, so a message "Hi" becomes CRLF, "Hi", CRLF.
        body.Append(vbCrLf)
        body.AppendLine(message)

        Try

            If DirectCast(CourtGlobal.Settings, cBaseSettings).UseOutlookEMail Then
                Dim outlookApplication As New Outlook.Application
                Dim mailItem As Outlook.MailItem = CType(outlookApplication.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)

                Dim mailRecips As New Text.StringBuilder
                ' Each address gets a trailing semicolon, so {"a", "b"} becomes "a;b;". Recipients
                ' must not be Nothing, because For Each then throws into the outer Catch. cc and
                ' bcc are checked first and left as empty strings when Nothing.
                For Each s As String In recipients
                    mailRecips.AppendFormat("{0};", s)
                Next

                Dim mailccs As New Text.StringBuilder
                If Not cc Is Nothing Then
                    For Each s As String In cc
                        mailccs.AppendFormat("{0};", s)
                    Next
                End If

                Dim mailbccs As New Text.StringBuilder
                If Not bcc Is Nothing Then
                    For Each s As String In bcc
                        mailbccs.AppendFormat("{0};", s)
                    Next
                End If

                mailItem.To = mailRecips.ToString
                mailItem.CC = mailccs.ToString
                mailItem.BCC = mailbccs.ToString

                If Not attachments Is Nothing Then
                    For Each attachmentPath As String In attachments
                        ' An attachment that cannot be added is skipped silently, so one bad path
                        ' does not stop the others or the message.
                        Try
                            mailItem.Attachments.Add(attachmentPath, Missing.Value, Missing.Value, Missing.Value)
                        Catch ex As Exception

                        End Try
                    Next
                End If

                ' Subjects of 120 characters or more keep their first 118 and gain "...", so a
                ' 200-character subject ends at 121.
                If subject.Length >= 120 Then
                    subject = subject.Substring(0, 118) & "..."
                End If
                mailItem.Subject = subject
                mailItem.Body = body.ToString()
                mailItem.BodyFormat = Outlook.OlBodyFormat.olFormatPlain
                ' Display opens the item for the user to review and send; this route sends nothing
                ' itself.
                mailItem.Display()
            Else
                Dim m As New FENRIZA.Shared.Email.Mapi()
                ' Logon uses the caller's window handle, and the Try/Finally below pairs it with
                ' Logoff even if a recipient, attachment or send call throws.
                m.Logon(handle)
                Dim sent As Boolean = False
                Try
                Dim mailRecips As New Text.StringBuilder
                For Each s As String In recipients
                    m.AddRecip(s, Nothing, False)
                Next

                Dim mailccs As New Text.StringBuilder
                If Not cc Is Nothing Then
                    For Each s As String In cc
                        ' CC entries pass True as the third argument and BCC entries pass True as
                        ' the fourth; these flags alone set the three recipient kinds apart.
                        m.AddRecip(s, Nothing, True)
                    Next
                End If

                If Not bcc Is Nothing Then
                    For Each s As String In bcc
                        m.AddRecip(s, Nothing, False, True)
                    Next
                End If

                If Not attachments Is Nothing Then
                    For Each attachmentPath As String In attachments
                        Try
                            m.Attach(attachmentPath)
                        Catch ex As Exception

                        End Try
                    Next
                End If

                If subject.Length >= 120 Then
                    subject = subject.Substring(0, 118) & "..."
                End If

                sent = m.Send(subject, body.ToString(), False)
                err = m.Error()
                Finally
                    m.Logoff()
                End Try

                ' A failure whose error text contains "User Abort", meaning the user cancelled,
                ' shows no message.
                If sent = False AndAlso err.Contains("User Abort") = False Then
                    MsgBox("Could not automatically send email, please use copy/paste to manually email or call." & vbCrLf & err, MsgBoxStyle.Information, "Could not send Email.")
                End If

            End If
        Catch ex As Exception
            ' Catches failures from both routes, including Outlook startup, the settings cast and
            ' Mapi logon, and reports them here.
            MsgBox("Could not send email, please use copy/paste or call." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Could not send Email.")
        End Try
    End Sub

End Class
