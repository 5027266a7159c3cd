' Lets the user edit and send an HTML e-mail with file attachments, then reports through
' DialogResult whether it went out. The constructor fills the subject, To line, editor body and
' docket file list. The Send click copies the controls into the properties and calls SendEmail,
' which splits the address lines, checks the To box and SMTP settings, builds addresses and
' attachments, calls the SMTP helper and disposes the attachments. The _emailSent flag, shared
' between SendEmail and the click handler, decides whether the form closes with OK. Validating
' handlers on the To and Cc boxes strip invalid addresses and keep the Send button's enabled state
' in step with the To box.
Imports FENRIZA.Court.Business
Imports System.Net.Mail

Public Class frmSendEmail

    ''' <summary>
    ''' Re-entry guard for tbEmail_Validating: a Validating event raised while a pass is still
    ''' running, for example while its message box is up or the box text is rewritten, returns
    ''' without doing anything.
    ''' </summary>
    Private _validatingEmails As Boolean = False

    ''' <summary>
    ''' True once SendEmail has handed the message to the SMTP helper.
    ''' </summary>
    Private _emailSent As Boolean = False

#Region " Constructors "
    Public Sub New(ByVal subject As String, ByVal toLine As String, _
                   ByVal body As String, _
                   Optional ByVal docketFileAttachments As List(Of String) = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This form is not ready for dynamic attachments yet.
        Me.btnAttach.Enabled = False
        Me.btnAttach.Visible = False

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        'Add any initialization after the InitializeComponent() call.
        Me.tbEmailSubject.Text = subject
        Me.tbTo.Text = toLine
        Me.HTMLEdit.InnerHtml = body
        ' The list is stored as given, and the label below is built from it at once; the dynamic
        ' list is already an empty list from its field initializer.
        Me.DocketFileAttachments = docketFileAttachments
        Me.lblAttachList.Text = Me.GetAttachmentListString
    End Sub

#End Region

#Region " Properties "
    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal value As String)
            _Subject = value
        End Set
    End Property
    Dim _Subject As String

    Public Property Body() As String
        Get
            Return _Body
        End Get
        Set(ByVal value As String)
            _Body = value
        End Set
    End Property
    Dim _Body As String

    Public Property ToLine() As String
        Get
            Return _ToLine
        End Get
        Set(ByVal value As String)
            _ToLine = value
        End Set
    End Property
    Dim _ToLine As String

    Public Property CcLine() As String
        Get
            Return _CcLine
        End Get
        Set(ByVal value As String)
            _CcLine = value
        End Set
    End Property
    Dim _CcLine As String

    Public Property DocketFileAttachments() As List(Of String)
        Get
            Return _DocketFileAttachments
        End Get
        Set(ByVal value As List(Of String))
            _DocketFileAttachments = value
        End Set
    End Property
    Dim _DocketFileAttachments As List(Of String)

    Public Property DynamicAttachments() As List(Of String)
        Get
            Return _DynamicAttachments
        End Get
        Set(ByVal value As List(Of String))
            _DynamicAttachments = value
        End Set
    End Property
    ''' <summary>
    ''' Initialized here so btnAttach_Click can AddRange without a null check; the setter can still
    ''' replace it with Nothing, which both attachment builders check for.
    ''' </summary>
    Dim _DynamicAttachments As List(Of String) = New List(Of String)

    Public Property DynamicAttachmentFileNames() As List(Of String)
        Get
            Return _DynamicAttachmentFileNames
        End Get
        Set(ByVal value As List(Of String))
            _DynamicAttachmentFileNames = value
        End Set
    End Property
    Dim _DynamicAttachmentFileNames As List(Of String) = New List(Of String)

#End Region

    ''' <summary>
    ''' Docket paths come first, then dynamic ones, e.g. docket {a.pdf, b.pdf} and dynamic {c.pdf}
    ''' give "a.pdf,&lt;newline&gt;b.pdf, c.pdf".
    ''' </summary>
    Private Function GetAttachmentListString() As String
        Dim results As String = String.Empty
        If Me.DocketFileAttachments IsNot Nothing AndAlso _
                Me.DocketFileAttachments.Count > 0 Then
            results = String.Join( _
                    String.Format(",{0}", Environment.NewLine), _
                    Me.DocketFileAttachments)
        End If
        If Me.DynamicAttachments IsNot Nothing AndAlso _
                Me.DynamicAttachments.Count > 0 Then
            Dim attachmentList As String = String.Join( _
                    String.Format(",{0}", Environment.NewLine), _
                    Me.DynamicAttachments)
            results = String.Join(", ", _
                    {results, _
                     attachmentList})
        End If
        Return results
    End Function

    ''' <summary>
    ''' Each Attachment is built from a path and opens that file. If any build fails, the ones
    ''' already made are disposed and the exception is rethrown, so the caller gets either the full
    ''' list or an exception, and the caller then owns and disposes the list.
    ''' </summary>
    Private Function GetAttachmentList() As List(Of System.Net.Mail.Attachment)
        Dim results As List(Of System.Net.Mail.Attachment) = New List(Of Attachment)
        Try
            If Me.DocketFileAttachments IsNot Nothing AndAlso _
                    Me.DocketFileAttachments.Count > 0 Then
                results.AddRange( _
                        Me.DocketFileAttachments.Select(Function(x) New Attachment(x)))
            End If

            If Me.DynamicAttachments IsNot Nothing AndAlso _
                    Me.DynamicAttachments.Count > 0 Then
                results.AddRange( _
                        Me.DynamicAttachments.Select(Function(x) New Attachment(x)))
            End If
        Catch
            For Each builtAttachment As Attachment In results
                builtAttachment.Dispose()
            Next
            Throw
        End Try

        Return results
    End Function

    Private Function GetSplitEmailAddresses(emailAddresses As String) As List(Of String)
        Dim emails As List(Of String) = Nothing
        If Not String.IsNullOrWhiteSpace(emailAddresses) Then
            Dim arr As String() = emailAddresses.Split( _
                    New Char() {";"c}, _
                    StringSplitOptions.RemoveEmptyEntries)
            emails = arr.Select(Function(x) x.Trim).ToList
        End If
        Return emails
    End Function

    ''' <summary>
    ''' Sends an e-mail using the configured SMTP settings.
    ''' </summary>
    Private Sub SendEmail()
        ' Splits the properties the click handler just set, while ValidatePreSend looks at
        ' tbTo.Text directly.
        Dim validToEmails As List(Of String) = Me.GetSplitEmailAddresses(Me.ToLine)
        Dim validCcEmails As List(Of String) = Me.GetSplitEmailAddresses(Me.CcLine)
        ' If this check, the SMTP settings check or the from-address check fails, nothing is sent
        ' and _emailSent stays False, so the form stays open.
        If Me.ValidatePreSend Then
            Dim configuration As SMTPConfig = CourtGlobal.Globals.GetSMTPConfig

            ' The from address is checked for emptiness before it is parsed. MailAddress throws on an
            ' empty or malformed value.
            Dim fromAddress As String = CourtGlobal.Globals.Settings.SmtpFromAddress
            ' destination e-mail
            If (configuration.IsValid AndAlso _
                Not [String].IsNullOrEmpty(fromAddress)) Then
                Dim from As New MailAddress(fromAddress)
                Dim toCol As New MailAddressCollection
                If validToEmails IsNot Nothing Then
                    For Each addr As String In validToEmails
                        ' MailAddress throws on a malformed value; the Validating handlers
                        ' normally remove such entries before Send is clicked.
                        toCol.Add(New MailAddress(addr))
                    Next
                End If
                Dim ccCol As New MailAddressCollection
                If validCcEmails IsNot Nothing Then
                    For Each addr As String In validCcEmails
                        ccCol.Add(New MailAddress(addr))
                    Next
                End If

                ' Built outside the Try: if GetAttachmentList throws, it has already disposed what
                ' it made, and the Finally below only handles a list that was actually returned.
                Dim attachmentList As List(Of Attachment) = Me.GetAttachmentList
                Try
                    ' Re-reads the editor, replacing the body the click handler set, then turns
                    ' newlines into tags, e.g. "Line1<CRLF>Line2" becomes "Line1<br/>Line2".
                    Me.Body = HTMLEdit.InnerHtml
                    ' Replace any carriage returns with a line break, 
                    '    ensures that HTML Body displays correctly.
                    Me.Body = Me.Body.Replace(Environment.NewLine, "<br/>")
                    cGlobal.SendEmailUsingSMTP2(configuration.SmtpHost, _
                            configuration.SmtpPort, configuration.SmtpUser, _
                            configuration.SmtpPassword, configuration.SmtpDomain, _
                            from, toCol, Nothing, Me.Subject, Me.Body, _
                            attachmentList, _
                            ccCol, _
                            configuration.SmtpEnableSsl)
                    ' Reached only when the helper returns without throwing; an exception skips
                    ' this and propagates to the click handler after the Finally runs.
                    Me._emailSent = True
                Finally
                    ' Releases the file handles the Attachment constructors opened, whether the
                    ' send succeeded or threw.
                    If attachmentList IsNot Nothing Then
                        For Each mailAttachment As Attachment In attachmentList
                            mailAttachment.Dispose()
                        Next
                    End If
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the To box must be non-blank; an empty Cc line is allowed and yields no Cc addresses.
    ''' </summary>
    Private Function ValidatePreSend() As Boolean
        Dim isValid As Boolean = False
        If String.IsNullOrWhiteSpace(Me.tbTo.Text) Then
            isValid = False
            MessageBox.Show("The destination address is empty.", _
                "Unable to send email!")
        Else
            isValid = True
        End If
        Return isValid
    End Function

    ''' <summary>
    ''' Runs after every validation pass, including one on the Cc box, so the button always reflects
    ''' the current To text.
    ''' </summary>
    Private Sub CheckToDisableSendButton()
        If String.IsNullOrWhiteSpace(Me.tbTo.Text) Then
            Me.btnSendEmail.Enabled = False
        Else
            Me.btnSendEmail.Enabled = True
        End If
    End Sub

    Private Sub btnSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click
        Me.Subject = Me.tbEmailSubject.Text
        Me.Body = HTMLEdit.InnerHtml
        Me.ToLine = Me.tbTo.Text
        Me.CcLine = Me.tbCc.Text
        ' Cleared before each attempt so only this attempt's outcome decides whether the dialog
        ' closes.
        Me._emailSent = False
        Me.SendEmail()
        ' Set only when SendEmail actually sent the message. Setting DialogResult on a modal form
        ' closes it.
        If Me._emailSent Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        Using openDlg As New OpenFileDialog()
            openDlg.Title = "Please select the files you wish to attach"
            openDlg.Multiselect = True
            If (openDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' Full paths go to DynamicAttachments, which is what attachments are built from;
                ' the bare names go to the parallel list, keeping both lists index-aligned.
                If openDlg.FileNames.Count > 0 Then
                    Me.DynamicAttachments.AddRange(openDlg.FileNames)
                    Me.DynamicAttachmentFileNames.AddRange(openDlg.SafeFileNames)
                End If
                Me.lblAttachList.Text = GetAttachmentListString()
            End If
        End Using
    End Sub

    Private Sub tbEmail_Validating(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles tbCc.Validating, tbTo.Validating
        If Not Me._validatingEmails Then
            Try
                Me._validatingEmails = True

                ' The cast holds because this handler is wired only to tbCc and tbTo.
                Dim targetTextBox As TextBox = DirectCast(sender, TextBox)
                Me.ValidateEmailAddresses( _
                        Me.GetSplitEmailAddresses(targetTextBox.Text), _
                        targetTextBox)
            Finally
                Me._validatingEmails = False
            End Try
        End If
    End Sub

    Private Sub ValidateEmailAddresses(ByVal splitAddresses As List(Of String), _
                                       ByVal sender As TextBox)
        If splitAddresses IsNot Nothing AndAlso _
                splitAddresses.Count > 0 Then
            Dim invalidEmails As List(Of String) = splitAddresses.Where(Function(x) Not Me.IsEmailValid(x)).ToList
            If (invalidEmails IsNot Nothing) Then
                If invalidEmails.Count > 0 Then
                    For Each invalidEmail As String In invalidEmails
                        ' Where yields every failing entry, duplicates included, and each Remove
                        ' takes out one occurrence, so repeated invalid entries are all removed.
                        splitAddresses.Remove(invalidEmail)
                    Next
                    Dim invalidList As String = String.Join(", ", invalidEmails)
                    MessageBox.Show( _
                        String.Format("The following email addresses are invalid and have been removed.{0}{1}", _
                        Environment.NewLine, invalidList), _
                        "Invalid email addresses detected!")
                    sender.Text = String.Join("; ", splitAddresses)
                End If

                If (Not String.IsNullOrWhiteSpace(sender.Text)) AndAlso _
                    (Not sender.Text.EndsWith(";")) Then
                    ' The trailing semicolon is dropped again as an empty entry when the text is
                    ' next split.
                    sender.Text &= ";"
                End If
            End If
        End If
        Me.CheckToDisableSendButton()
    End Sub

    Private Function IsEmailValid(ByVal email As String) As Boolean
        Dim results As Boolean
        Try
            Dim address As New MailAddress(email)
            results = [String].Equals(address.Address, email, StringComparison.CurrentCultureIgnoreCase)
        Catch
            results = False
        End Try
        Return results
    End Function

End Class
