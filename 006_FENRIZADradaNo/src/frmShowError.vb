' Shows an exception in a dialog and lets the user copy it or email it to support. The constructor
' builds the message, extra text and title from its arguments plus a memory and handle snapshot
' from GetMemoryStatus. The Load handler then takes a desktop screenshot, fills the message and
' full-info boxes and adds the report and message codes. ReportID and ErrorID must be set before
' the form loads, because Load reads them only once; ErrorInfo is read only when the email link is
' clicked. The details link and the group's expand events switch the form between two fixed
' heights, and the email link sends through either Outlook interop or a MAPI wrapper, attaching
' the screenshot through a temp file.
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting

Public Class frmShowError

#Region "Constants"
#End Region


#Region "Fields / Properties"

    Private _Ex As Exception
    Private _sMessage As String
    ''' <summary>
    ''' These are the form heights with the details group shown and hidden.
    ''' llbShowDetails_LinkClicked treats any height other than _CollapsedHeight as expanded, so the
    ''' next click after any other height collapses the form.
    ''' </summary>
    Private _ExpandedHeight As Integer = 483
    Private _CollapsedHeight As Integer = 176
    Private _ExtraText As String = ""
    ''' <summary>
    ''' Set once in Load. It stays Nothing if the capture throws, and then no attachment is made on
    ''' either email path.
    ''' </summary>
    Private _ScreenShot As Image = Nothing
    Private _ReportID As String = String.Empty
    Private _ErrorID As String = String.Empty
    ''' <summary>
    ''' Chooses the Outlook interop path over MAPI in lnkEMailSupport_Click. The to and cc fields
    ''' below are used only on the Outlook path.
    ''' </summary>
    Private _UseOutlook As Boolean = False
    Private _toAddresses As String = String.Empty
    Private _ccAddresses As String = String.Empty

    ''' <summary>
    ''' Read by Load for the details header and the title, and by the email subject. An empty value
    ''' shows as (N/A) in the header and makes the subject start "Error Report".
    ''' </summary>
    Property ReportID() As String
        Get
            Return _ReportID
        End Get
        Set(ByVal value As String)
            _ReportID = value
        End Set
    End Property

    Property ErrorID() As String
        Get
            Return _ErrorID
        End Get
        Set(ByVal value As String)
            _ErrorID = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds a one-line snapshot of free physical memory in whole megabytes, this process's handle
    ''' count and the sum of handle counts over all processes. The megabytes come from integer
    ''' division by 1048576, so 3221225472 bytes gives 3072. Any exception leaves the result empty,
    ''' so callers can prepend it without checking.
    ''' </summary>
    Public Shared Function GetMemoryStatus() As String
        Dim memoryInfo As String = String.Empty

        Try
            Dim M As ULong = 1048576
            Dim availPhysical As ULong = My.Computer.Info.AvailablePhysicalMemory \ M

            Dim runningProcesses() As Process = System.Diagnostics.Process.GetProcesses()

            Dim totalHandles As Integer = 0
            ' HandleCount can throw for a process that has exited or can't be read. Such an
            ' exception goes to the Catch, and the whole result comes back empty.
            For Each p As System.Diagnostics.Process In runningProcesses
                totalHandles += p.HandleCount
            Next

            memoryInfo = String.Format(" [Free memory available: {0}MB. App Handles: {1}. All App. Handles {2}.]", availPhysical, System.Diagnostics.Process.GetCurrentProcess.HandleCount, totalHandles)

        Catch ex As Exception
            ' Something went wrong with the above code.  Ignore this 
        End Try

        Return memoryInfo
    End Function

    ''' <summary>
    ''' An empty or whitespace-only psMessageText is replaced with the default help text. The
    ''' message, the extra text and the title each call GetMemoryStatus separately, so the three
    ''' snapshots are taken moments apart and may differ.
    ''' </summary>
    Public Sub New(ByVal e As Exception, ByVal toAddresses As String, ByVal ccAddresses As String, Optional ByVal psExtraText As String = "", Optional ByVal psMessageText As String = "", Optional ByVal pbUseOutlook As Boolean = False)

        If psMessageText.Trim = "" Then
            psMessageText = "An Application Error has occurred." & ControlChars.NewLine & _
            "Please contact the Contoso Help Desk" & ControlChars.NewLine & _
            "For further assistance call Toll Free: 1-800-555-0100" & ControlChars.NewLine & _
            "You may also email FENRIZA the error by clicking the Email link below."

        End If

        InitializeComponent()
        _ExtraText = GetMemoryStatus() & System.Environment.NewLine & psExtraText

        _sMessage = GetMemoryStatus() & System.Environment.NewLine & psMessageText
        _Ex = e

        _UseOutlook = pbUseOutlook
        _toAddresses = toAddresses
        _ccAddresses = ccAddresses
        ' Appends the snapshot to the designer's title, which InitializeComponent has already set.
        ' Load later appends the report and message codes after it.
        Me.Text = Me.Text & " " & GetMemoryStatus()

    End Sub

#End Region

#Region "Event Handlers"

    Private Sub frmShowError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not Me.Parent Is Nothing Then
                Me.Parent.Show()
            End If

            ' Taken in Load, before the dialog is first drawn. A failure is swallowed and leaves
            ' _ScreenShot as Nothing.
            _ScreenShot = FENRIZA.Shared.ScreenCapture.CaptureDesktopWithCursor

        Catch ex As Exception

        End Try

        ' Shows the constructor's message, including its memory prefix, unless the fatal branch
        ' below replaces it.
        Me.txtMessage.Text = _sMessage

        ' A fatal rollback swaps in a fixed warning that the application will close, replacing any
        ' custom message and the memory prefix. Cancel_Button_Click carries out that closing.
        If TypeOf _Ex Is cRollBackException AndAlso CType(_Ex, cRollBackException).Fatal Then
            pnlRed.BackColor = Color.Red
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine("An Application Error has occurred.")
            sb.AppendLine("Please contact the Contoso Help Desk")
            sb.AppendLine("For further assistance call Toll Free: 1-800-555-0100")
            sb.AppendLine("You may also email FENRIZA the error by clicking the Email link below.")
            sb.AppendLine("Application WILL CLOSE AFTER THIS SCREEN!  Some data may not have been saved.")
            sb.AppendLine("Please check your work upon restarting the Application.")

            txtMessage.Text = sb.ToString

        End If

        ' The form starts collapsed with the details group hidden. The group becomes visible only
        ' when the link first expands it.
        Me.Height = _CollapsedHeight
        grpDetails.Expanded = False
        grpDetails.Visible = False

        txtFullInfo.Text = _Ex.ToString
        ' _ExtraText is never empty here, because the constructor always prefixed it with the
        ' snapshot and a newline, so the Additional Info section is always added.
        If _ExtraText <> "" Then txtFullInfo.Text &= ControlChars.NewLine & _
            "--Additional Info--" & ControlChars.NewLine & _
            _ExtraText

        ' The header line goes first. For example, ReportID "R1" and ErrorID "E2" give "###
        ' ErrorReportID: R1 ## MessageCode: E2 ###".
        If ReportID <> "" Then
            Me.txtFullInfo.Text = "### ErrorReportID: " & ReportID & " ## MessageCode: " & ErrorID & " ###" & ControlChars.NewLine & Me.txtFullInfo.Text
        Else
            Me.txtFullInfo.Text = "### ErrorReportID: (N/A) ## MessageCode: " & ErrorID & " ###" & ControlChars.NewLine & Me.txtFullInfo.Text
        End If
        Me.Text = Me.Text & " " & ReportID & "-" & ErrorID
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' A fatal rollback ends the process at once with Kill, without closing the dialog or running
    ''' normal shutdown. An exception that is not a rollback closes the dialog with Cancel.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        If TypeOf _Ex Is cRollBackException Then
            If CType(_Ex, cRollBackException).Fatal Then
                System.Diagnostics.Process.GetCurrentProcess.Kill()
            End If
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This fires after the group's state has changed, so the form shrinks only once the group is
    ''' collapsed.
    ''' </summary>
    Private Sub grpDetails_ExpandedStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpDetails.ExpandedStateChanged
        If Not grpDetails.Expanded Then
            Me.Height = _CollapsedHeight
        End If
    End Sub

    ''' <summary>
    ''' This fires before the group's state changes, so the form grows before the group expands into
    ''' the extra space.
    ''' </summary>
    Private Sub grpDetails_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grpDetails.ExpandedStateChanging
        If Not grpDetails.Expanded Then
            Me.Height = _ExpandedHeight
        End If
    End Sub

    ''' <summary>
    ''' Copies a fresh snapshot plus the full info. The clipboard can throw, for example while
    ''' another process holds it, and that failure is shown in a message box instead of being
    ''' raised.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try
            My.Computer.Clipboard.SetText(GetMemoryStatus() & System.Environment.NewLine & txtFullInfo.Text)
        Catch exp As Exception
            MessageBox.Show("Could not copy error to clipboard." & ControlChars.NewLine & exp.Message, "Clipboard", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub llbShowDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbShowDetails.LinkClicked
        If Me.Height = _CollapsedHeight Then
            Me.Height = _ExpandedHeight
            grpDetails.Expanded = True
            grpDetails.Visible = True
        Else
            Me.Height = _CollapsedHeight
            grpDetails.Expanded = False

        End If
    End Sub

    ''' <summary>
    ''' When this is Nothing, the email template leaves the County, Product, Database and Version
    ''' lines blank.
    ''' </summary>
    Property ErrorInfo As cErrorInfo

    Private Sub lnkEMailSupport_Click(sender As Object, e As EventArgs) Handles lnkEMailSupport.Click
        ' The body is a fill-in template for the user, followed by the full info text with its
        ' header.
        Dim sbBody As New Text.StringBuilder
        sbBody.Append(ControlChars.NewLine)
        sbBody.AppendLine("")
        sbBody.AppendLine("Step by Step Replication:")
        sbBody.AppendLine("1)")
        sbBody.AppendLine("2)")
        sbBody.AppendLine("3)")
        sbBody.AppendLine("")
        sbBody.AppendLine("Logged Out and Retried Steps Above:  Y/N")
        sbBody.AppendLine("")
        sbBody.AppendLine("Expected Results:")
        sbBody.AppendLine("")
        sbBody.AppendLine("")
        If ErrorInfo IsNot Nothing Then
            sbBody.AppendFormat("County: {0}{1}", ErrorInfo.County, Environment.NewLine)
            sbBody.AppendFormat("Product: {0}{1}", ErrorInfo.Product, Environment.NewLine)
            sbBody.AppendFormat("Database: {0}{1}", ErrorInfo.Database, Environment.NewLine)
            sbBody.AppendFormat("Version: {0}{1}", ErrorInfo.Version, Environment.NewLine)
        Else
            sbBody.AppendFormat("County: {0}", Environment.NewLine)
            sbBody.AppendFormat("Product: {0}", Environment.NewLine)
            sbBody.AppendFormat("Database: {0}", Environment.NewLine)
            sbBody.AppendFormat("Version: {0}", Environment.NewLine)
        End If
        sbBody.AppendFormat("Windows or Browser Version: {0}", Environment.NewLine)
        sbBody.Append(Environment.NewLine)
        sbBody.AppendLine("To help troubleshoot, please describe what you were doing when the error occurred on the lines above.  Be as specific as possible, for example, if you were in a case, which case, what were you doing before this occurred, etc. " & ControlChars.NewLine & ControlChars.NewLine & "Technical Information Below:")
        sbBody.Append(txtFullInfo.Text)

        ' The subject reads "Error Report: <message>" when there is no ReportID, and otherwise
        ' "Error R1-E2: <message>".
        Dim sSubjectThing As String = "Error " & IIf(Me.ReportID = "", "Report", Me.ReportID & "-" & Me.ErrorID).ToString & ": " & _Ex.Message

        Try
            If _UseOutlook Then
                'Picture
                Dim app As New Microsoft.Office.Interop.Outlook.Application
                Dim msg As Microsoft.Office.Interop.Outlook.MailItem = app.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)

                msg.To = _toAddresses
                msg.CC = _ccAddresses

                ' Both paths save the screenshot as a JPEG under one fixed name in the temp
                ' folder. They attach it only if the save succeeded and delete it afterwards.
                Dim sFile As String = System.IO.Path.GetTempPath & "ErrorScreenshot.jpg"
                Dim bSuccess As Boolean = False

                If _ScreenShot IsNot Nothing Then
                    Try
                        _ScreenShot.Save(sFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                        bSuccess = True
                    Catch exp As Exception
                        bSuccess = False
                    End Try
                End If

                If bSuccess Then
                    Try
                        msg.Attachments.Add(sFile)
                    Catch exp As Exception
                    End Try
                End If


                ' Subjects of 120 characters or more are cut to 118 characters plus "...", so a
                ' 150-character subject becomes 121 characters. A 119-character subject is kept as
                ' it is.
                If sSubjectThing.Length >= 120 Then
                    sSubjectThing = sSubjectThing.Substring(0, 118) & "..."
                End If

                msg.Subject = sSubjectThing
                msg.Body = sbBody.ToString
                msg.BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatPlain

                ' The dialog is hidden before the mail item is displayed for the user to edit and
                ' send.
                Me.Visible = False
                msg.Display()

                If bSuccess Then
                    Try
                        System.IO.File.Delete(sFile)
                    Catch exp As Exception
                    End Try
                End If
            Else
                Dim emaila As New FENRIZA.Shared.Email.Mapi

                ' MAPI logon is tied to this form's window handle. Logoff runs only after Send
                ' returns and the temp file has been removed.
                emaila.Logon(Me.Handle)

                emaila.AddRecip("support@helpdesk.example", Nothing, True)

                'Picture
                Dim sFile As String = System.IO.Path.GetTempPath & "ErrorScreenshot.jpg"
                Dim bSuccess As Boolean = False

                If _ScreenShot IsNot Nothing Then
                    Try
                        _ScreenShot.Save(sFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                        bSuccess = True
                    Catch exp As Exception
                        bSuccess = False
                    End Try
                End If

                If bSuccess Then
                    Try
                        emaila.Attach(sFile)
                    Catch exp As Exception
                    End Try
                End If

                If sSubjectThing.Length >= 120 Then
                    sSubjectThing = sSubjectThing.Substring(0, 118) & "..."
                End If


                Me.Visible = False

                Dim bSent As Boolean = emaila.Send(sSubjectThing, sbBody.ToString, False)
                Dim sError As String = emaila.Error()

                If bSuccess Then
                    Try
                        System.IO.File.Delete(sFile)
                    Catch exp As Exception
                    End Try
                End If

                emaila.Logoff()
                ' A failure whose error text contains "User Abort" is treated as the user
                ' cancelling, so the dialog stays hidden. Any other failure shows the dialog again
                ' along with the error.
                If bSent = False AndAlso sError.Contains("User Abort") = False Then
                    Me.Visible = True
                    MsgBox("Could not automatically send email, please use copy/paste to manually email or call." & ControlChars.NewLine & sError, MsgBoxStyle.Information, "Could not send Email.")
                End If
            End If


        Catch exp As Exception
            ' Catches any exception from either path, such as the interop failing to start, and
            ' tells the user to copy the details instead.
            MsgBox("Could not send email, please use copy/paste or call." & ControlChars.NewLine & exp.Message, MsgBoxStyle.Information, "Could not send Email.")
        End Try
    End Sub

#End Region
End Class
