' Finishes main-window startup once the form is shown, and manages the documents queued for email
' along with sending them. The Shown handler waits up to 30 seconds of database time for a
' background preload, then builds the dynamic menus; each menu step is guarded so that one failure
' only logs a warning. AddAttachment and the two clear methods keep the attachment collection and
' its three side lists (docket descriptions, case docket IDs, redacted names) in step. SendEmail
' builds a subject and body from templates and picks the recipients. It writes each queued stream
' to a temporary PDF, hands everything to Outlook, a Benchmark client or MAPI, and records the
' send on the case.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared.Email
Imports FENRIZALib
Imports FENRIZALib.Conversion

Partial Public Class frmMain
    Inherits DradaNo.FENRIZAForm


    ''' <summary>
    ''' Layout is suspended for the whole startup sequence and resumed in the Finally block, so the
    ''' menu rebuilding below is laid out once, and layout is resumed even if an earlier step
    ''' throws.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.SuspendLayout()

        Try

            ' The wait cursor is set here and cleared only at the end of the Try block; the
            ' Finally block restores layout but not the cursor.
            Application.UseWaitCursor = True

            CheckRightsToAscertainClickability()
            ' these menu items do not have an active instance of the object on the correct thread.
            mnuPrint.Enabled = False
            ' The payment plans button depends on the current user's CreatePaymentPlan right.
            btnPaymentPlans.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("CreatePaymentPlan")

            ' The start time comes from the database clock, and the loop below compares against
            ' the same clock, so the timeout does not depend on the local machine's time.
            Dim currentTime As DateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

            If CourtGlobal.PreLoadComplete = False Then
                StatusBarText = "Waiting For Preload to Complete..."
            End If
            ' Polls every 100 ms on the UI thread until the preload flag is set, a background
            ' error is reported, or 30 seconds of database time pass; each pass queries the
            ' database for its current time. Both early exits leave PreLoadComplete False, so the
            ' welcome text below is not shown and the error or timeout text stays in the status
            ' bar.
            While CourtGlobal.PreLoadComplete = False

                System.Threading.Thread.Sleep(100)

                If CourtGlobal.BackgroundErrorFired Then
                    StatusBarText = "Error occurred on PreLoad..."
                    Exit While
                End If

                ' For example, with a start time of 10:00:00 the loop stops on the first pass
                ' where the database reports a time later than 10:00:30.
                If currentTime.AddSeconds(30) < CourtGlobal.DataLayer.DataBase.GetCurrentDateTime Then
                    StatusBarText = "Preload Timed Out..."
                    Exit While
                End If

            End While

            ' Once preload has completed, this replaces the preload wait text set above.
            If CourtGlobal.PreLoadComplete Then
                StatusBarText = "Welcome to " + My.Application.Info.ProductName + " v" + My.Application.Info.Version.ToString

                ' A test build replaces the normal welcome text rather than adding to it.
                If CourtGlobal.IsTestVersion Then
                    StatusBarText = "**** Welcome to this TEST VERSION (" + My.Application.Info.Version.ToString + ") ****"
                End If
            End If

            ' Each menu-building step has its own Try, so a failure in one is logged as a warning
            ' and the remaining menus are still built.
            Try
                AddAdminMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add Admin Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                AddReportMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add Report Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                AddCaseListMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add Case List Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                AddImportListMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add Import List Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                AddExportListMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add Export List Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                AddNewCaseMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add New Case Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                ShowPrintersInMenuItems()
            Catch ex As Exception
                CourtGlobal.LogMessage("Could not add Printer Menu Items: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try

            Try
                RepopulateMostRecentlyOpenedCasesList()
            Catch ex As Exception
                CourtGlobal.LogMessage("Problems Creating the Most Recenlty Opened Cases List: " + ex.Message, ex, Diagnostics.TraceEventType.Warning, False)
            End Try


            Application.UseWaitCursor = False

        Finally

            Me.ResumeLayout()

        End Try

    End Sub


    ''' <summary>
    ''' Lazily creates the list on first read, so callers never see Nothing; it holds each distinct
    ''' docket description added through AddAttachment.
    ''' </summary>
    Public ReadOnly Property CurrentEmailAttachments_DocketsDescription() As List(Of String)
        Get
            If _currentEmailAttachments_DocketDescription Is Nothing Then
                _currentEmailAttachments_DocketDescription = New List(Of String)
            End If
            Return _currentEmailAttachments_DocketDescription
        End Get

    End Property

    ''' <summary>
    ''' Lazily created list of the distinct positive case docket IDs of queued attachments.
    ''' </summary>
    Public ReadOnly Property CurrentEmailAttachments_CaseDocketIDs() As List(Of Integer)
        Get
            If _currentEmailAttachments_CaseDocketIDs Is Nothing Then
                _currentEmailAttachments_CaseDocketIDs = New List(Of Integer)
            End If
            Return _currentEmailAttachments_CaseDocketIDs
        End Get

    End Property


    ''' <summary>
    ''' Lazily created list of the attachment names, after any numeric suffix, that were queued as
    ''' redacted.
    ''' </summary>
    Public ReadOnly Property CurrentEmailAttachments_Redacted() As List(Of String)
        Get
            If _currentEmailAttachments_Redacted Is Nothing Then
                _currentEmailAttachments_Redacted = New List(Of String)
            End If
            Return _currentEmailAttachments_Redacted
        End Get

    End Property


    ''' <summary>
    ''' Queues a stream under a unique name and updates the side lists. If pName is already a key,
    ''' suffixes are tried starting at 2: with Order and Order_2 present, the loop tries Order_2,
    ''' then Order_3, and stores the stream as Order_3. The stream object itself is stored, and the
    ''' clear methods dispose it later.
    ''' </summary>
    Public Sub AddAttachment(ByVal pStream As Stream, ByVal pName As String, ByVal redacted As Boolean, ByVal docketdesc As String, ByVal caseDocketID As Integer)
        Dim iIdx As Integer = 1
        Dim sNewName As String = pName

        While Me.CurrentEmailAttachments.Contains(sNewName)
            iIdx += 1
            sNewName = String.Format("{0}_{1}", pName, iIdx)
        End While
        Me.CurrentEmailAttachments.Add(sNewName, pStream)
        ' Descriptions are kept once each, so two attachments from the same docket add one entry.
        If Me.CurrentEmailAttachments_DocketsDescription.Contains(docketdesc) = False Then
            Me.CurrentEmailAttachments_DocketsDescription.Add(docketdesc)
        End If
        ' IDs of zero or below are not recorded.
        If caseDocketID > 0 AndAlso Me.CurrentEmailAttachments_CaseDocketIDs.Contains(caseDocketID) = False Then
            Me.CurrentEmailAttachments_CaseDocketIDs.Add(caseDocketID)
        End If
        ' The redacted list stores the final suffixed name so it matches the key in the attachment
        ' collection.
        If Me.CurrentEmailAttachments_Redacted.Contains(sNewName) = False Then
            If (redacted) Then Me.CurrentEmailAttachments_Redacted.Add(sNewName)
        End If
        Me.AllowClearAttachments = True
    End Sub

    ''' <summary>
    ''' Disposes every queued stream and empties the collection and all three side lists. The
    ''' confirmation prompt is skipped when silent is True or the form is disposing, and clearing
    ''' then always happens; answering No leaves everything as it was.
    ''' </summary>
    Public Sub ClearAttachments(Optional silent As Boolean = False)
        Dim clearIt As Boolean = False
        Dim myDRes As DialogResult

        If Me.Disposing = False AndAlso silent = False Then
            myDRes = MessageBox.Show("Are you sure you want to clear all attachments?", _
                                     "Confirm Action", MessageBoxButtons.YesNo,
                                     MessageBoxIcon.Question)

            If myDRes = System.Windows.Forms.DialogResult.Yes Then
                clearIt = True
            End If
        Else
            clearIt = True
        End If

        If clearIt Then
            ' Streams are disposed before the collection is cleared, because after Clear there is
            ' no reference left here to dispose them through.
            For Each sDE As DictionaryEntry In Me.CurrentEmailAttachments
                CType(sDE.Value, System.IO.Stream).Dispose()
            Next
            Me.CurrentEmailAttachments.Clear()
            Me.CurrentEmailAttachments_DocketsDescription.Clear()
            Me.CurrentEmailAttachments_CaseDocketIDs.Clear()
            Me.CurrentEmailAttachments_Redacted.Clear()
            Me.AllowClearAttachments = False    ' disable until something is attached
        End If
    End Sub


    ''' <summary>
    ''' Does the same clearing as ClearAttachments without any prompt; SendEmail calls it after the
    ''' user has already agreed to clear.
    ''' </summary>
    Public Sub ClearAttachmentsNoQuestion()
        For Each sDE As DictionaryEntry In Me.CurrentEmailAttachments
            CType(sDE.Value, System.IO.Stream).Dispose()
        Next
        Me.CurrentEmailAttachments.Clear()
        Me.CurrentEmailAttachments_DocketsDescription.Clear()
        Me.CurrentEmailAttachments_CaseDocketIDs.Clear()
        Me.CurrentEmailAttachments_Redacted.Clear()
        Me.AllowClearAttachments = False    ' disable until something is attached
    End Sub

    ''' <summary>
    ''' Passing Nothing as the case makes SendEmail skip the open-case check and take the subject,
    ''' body and recipient from the notification.
    ''' </summary>
    Public Sub SendVORNotification(VORNotify As VORNotification)
        SendEmail(Nothing, VORNotify)
    End Sub

    ''' <summary>
    ''' Composes and sends one email for the active case (or a given ICP case), or for a VOR
    ''' notification. It chooses the subject and body, then branches on settings to Outlook, the
    ''' Benchmark client or MAPI; each of these picks recipients, attaches the queued streams as
    ''' temporary PDF files and records the send. Outside the ICP window the user is then offered to
    ''' clear the attachments. Send errors are shown in a message box rather than thrown.
    ''' </summary>
    Public Sub SendEmail(Optional ByVal ICPCaseObject As cCase = Nothing, Optional ByVal VORnotify As VORNotification = Nothing)
        Dim Cancel As Boolean = False
        Dim Subject As String = String.Empty
        Dim Body As String = String.Empty
        Dim myCase As cCase = Nothing

        ' Set only when an ICP case is passed; when set, its templates, default addresses and
        ' IncludePartyEmails flag replace the global settings throughout this method.
        Dim myICPPresentation As cIcpPresentation = Nothing

        If VORnotify Is Nothing Then
            ' Even when an ICP case is supplied, the active tab must be a case information form or
            ' the method exits here; the supplied case then replaces the tab's case.
            If Me.utMDI.ActiveTab IsNot Nothing AndAlso TypeOf Me.utMDI.ActiveTab.Form Is frmCaseInformation Then
                myCase = CType(Me.utMDI.ActiveTab.Form, frmCaseInformation).CaseObject
            Else
                MessageBox.Show("Please open a case to use the Send Email function.")
                Exit Sub
            End If

            If ICPCaseObject IsNot Nothing Then
                myCase = ICPCaseObject
                myICPPresentation = ICPCaseObject.GetICPPresentation
            End If

            ' One parser instance, owned by the case, expands the subject template and then the
            ' body template.
            Using myParser As New FENRIZAParser(False, False)
                myParser.OwnerObject = myCase

                myParser.Text = If(myICPPresentation Is Nothing, CourtGlobal.Globals.Settings.EMailSubjectDefault, myICPPresentation.EmailSubjectDefault)

                Subject = myParser.Run(False, True)

                myParser.Text = If(myICPPresentation Is Nothing, CourtGlobal.Globals.Settings.EMailBodyDefault, myICPPresentation.EMailBodyDefault)

                Body = myParser.Run(False, True)

            End Using

        Else
            Subject = VORnotify.Subject
            Body = VORnotify.Body

        End If


        ' Outlook takes precedence over the Benchmark setting; MAPI is used when neither is
        ' enabled.
        If CourtGlobal.Settings.UseOutlookEMail Then
            ' Every temp file path is recorded before it is written, so the Finally block deletes
            ' all of them whether or not writing or attaching succeeded.
            Dim outlookAttachments As New List(Of String)

            Try

                Dim ol As New Microsoft.Office.Interop.Outlook.Application()
                Dim aMail As Microsoft.Office.Interop.Outlook.MailItem = CType(ol.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem), Microsoft.Office.Interop.Outlook.MailItem)

                If VORnotify Is Nothing Then
                    ' Starts with the trimmed ICP default addresses, or empty; selected party
                    ' emails are appended below.
                    aMail.To = If(myICPPresentation Is Nothing, String.Empty, myICPPresentation.EmailDefaultAdresses.Trim)

                    ' The case's email fields are filled before sending so the activity record
                    ' made after the mail window closes can read them; on this path the recipients
                    ' text is seeded with the ICP default addresses, with semicolons turned into
                    ' commas.
                    If myCase IsNot Nothing Then
                        ' add to myCase email fields
                        myCase.EmailRecipients = If(myICPPresentation Is Nothing, String.Empty, myICPPresentation.EmailDefaultAdresses.Trim.Replace(";", ","))
                        myCase.EmailSubject = Subject
                        ' Descriptions are joined with commas in the order attachments were first
                        ' queued.
                        myCase.EmailDocketDescriptions = Join(CurrentEmailAttachments_DocketsDescription.ToArray(), ",")

                        ' party emails
                        ' build a string of the parties and emails
                        Dim sb As New StringBuilder
                        ' The party picker appears when the case has parties with email addresses
                        ' and either there is no ICP presentation or it asks for party emails;
                        ' when the same conditions hold but no party has an address, the ElseIf
                        ' below offers a party search instead.
                        If (myICPPresentation Is Nothing AndAlso myCase.CaseParties.HasEMailAddresses()) OrElse (myICPPresentation IsNot Nothing AndAlso myICPPresentation.IncludePartyEmails AndAlso myCase.CaseParties.HasEMailAddresses()) Then
                            myCase.CaseParties.Sort("CasePartyType")
                            Using frmSel = New frmSelectCaseParty(myCase.CaseParties)
                                frmSel.StartPosition = FormStartPosition.CenterScreen
                                If frmSel.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                    For Each r As Row In frmSel.fgParties.Rows
                                        ' Row 0 is skipped as the grid's header row; only rows
                                        ' marked Select with a non-empty Email contribute.
                                        If r.Index > 0 Then
                                            If CBoolFromObj(r.Item("Select")) Then
                                                If r.Item("Email").ToString.Length > 0 Then
                                                    ' Each address is followed by a semicolon, so two
                                                    ' selected parties give, for example, a@x;b@y; in
                                                    ' the builder.
                                                    sb.Append(r.Item("Email").ToString)
                                                    sb.Append(";")
                                                    ' The check is a substring search on the recipients
                                                    ' text, so a party name already contained in it is
                                                    ' not added again. The first name added to empty
                                                    ' text gets a leading space and later ones a
                                                    ' semicolon and space: adding Smith then Jones to
                                                    ' empty text gives " Smith; Jones".
                                                    If myCase.EmailRecipients.IndexOf(r.Item("PartyName").ToString) < 0 Then
                                                        ' Add party name to email recipients if it isn't already there
                                                        myCase.EmailRecipients &= String.Format("{0}{1}", If(myCase.EmailRecipients.Length > 0, "; ", " "), r.Item("PartyName"))
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                    ' handle the "additional email entries"
                                    For Each s As String In frmSel.AdditionalEmails
                                        ' Additional addresses typed in the dialog go into both
                                        ' the send list and the recorded recipients.
                                        sb.Append(s)
                                        sb.Append(";")
                                        If myCase.EmailRecipients.IndexOf(s) < 0 Then
                                            'Add the email directly as a recipient
                                            myCase.EmailRecipients &= String.Format("{0}{1}", If(myCase.EmailRecipients.Length > 0, "; ", " "), s)
                                        End If
                                    Next
                                    ' Appends to any existing To text with a separator: To "a@x"
                                    ' and builder "b@y;" give "a@x;b@y;".
                                    If sb.ToString <> String.Empty Then
                                        ' we have entries set them up to be sent
                                        aMail.To = If(aMail.To IsNot Nothing AndAlso aMail.To.Length > 0, aMail.To & ";" & sb.ToString, sb.ToString)
                                    End If
                                Else
                                    ' user aborted this entry
                                    aMail.Close(Microsoft.Office.Interop.Outlook.OlInspectorClose.olDiscard)
                                    ' Cancelling discards the draft and sets Cancel, which skips
                                    ' the subject, attachments, display and activity record below.
                                    Cancel = True
                                End If
                            End Using
                        ElseIf ((myICPPresentation Is Nothing AndAlso Not myCase.CaseParties.HasEMailAddresses()) OrElse (myICPPresentation IsNot Nothing AndAlso myICPPresentation.IncludePartyEmails AndAlso Not myCase.CaseParties.HasEMailAddresses())) AndAlso MessageBox.Show("No party emails located on this case.  Would you like to search for a party?", "Search Parties", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            ' Let the clerk add a party if they choose
                            Using frmSel = New frmSelectCaseParty(myCase.CaseParties)
                                ' Opens the dialog in party search mode. This dialog has no cancel
                                ' handling, so a cancel here leaves Cancel False and the mail is
                                ' still shown with the recipients gathered so far.
                                frmSel.LaunchSearchParty = True
                                frmSel.StartPosition = FormStartPosition.CenterScreen
                                If frmSel.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                    For Each r As Row In frmSel.fgParties.Rows
                                        If r.Index > 0 Then
                                            If CBoolFromObj(r.Item("Select")) Then
                                                If r.Item("Email").ToString.Length > 0 Then
                                                    sb.Append(r.Item("Email").ToString)
                                                    sb.Append(";")
                                                    If myCase.EmailRecipients.IndexOf(r.Item("PartyName").ToString) < 0 Then
                                                        ' Add party name to email recipients if it isn't already there
                                                        myCase.EmailRecipients &= String.Format("{0}{1}", If(myCase.EmailRecipients.Length > 0, "; ", " "), r.Item("PartyName"))
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                    ' handle the "additional email entries"
                                    For Each s As String In frmSel.AdditionalEmails
                                        sb.Append(s)
                                        sb.Append(";")
                                        If myCase.EmailRecipients.IndexOf(s) < 0 Then
                                            'Add the email directly as a recipient
                                            myCase.EmailRecipients &= String.Format("{0}{1}", If(myCase.EmailRecipients.Length > 0, "; ", " "), s)
                                        End If
                                    Next
                                    If sb.ToString <> String.Empty Then
                                        ' we have entries set them up to be sent
                                        aMail.To = If(aMail.To IsNot Nothing AndAlso aMail.To.Length > 0, aMail.To & ";" & sb.ToString, sb.ToString)
                                    End If
                                End If
                            End Using

                        End If
                    End If
                Else ' VOR notification
                    ' A VOR notification goes only to its requested address, and no case fields
                    ' are set on this path.
                    aMail.To = VORnotify.RequestedEmail
                End If

                If Cancel = False Then
                    aMail.Subject = Subject

                    ' A blank body is not assigned, so Outlook's default body stays in place.
                    If Body.Trim.Length > 0 Then
                        aMail.Body = Body
                    End If


                    ' Counts only files that were written and attached, so it can be lower than
                    ' the number of queued streams.
                    Dim AttachmentCount As Integer = 0

                    For Each sDE As DictionaryEntry In CurrentEmailAttachments
                        Dim myEntry As DictionaryEntry = CType(sDE, DictionaryEntry)
                        ' Each key becomes a file in the temp folder with a .PDF extension; for
                        ' example, key Order_2 gives Order_2.PDF there. The unique keys from
                        ' AddAttachment keep these names from colliding.
                        Dim sTempFile As String = String.Format("{0}{1}{2}", System.IO.Path.GetTempPath, myEntry.Key, ".PDF")
                        outlookAttachments.Add(sTempFile)
                        ' An empty string from StreamToFile is treated as success; any other
                        ' result skips the attachment, while its path stays listed for deletion.
                        If CourtGlobal.Globals.StreamToFile(CType(myEntry.Value, System.IO.Stream), sTempFile, True, False, False).Length = 0 Then

                            Try
                                ' A failure to attach one file is ignored so the remaining files
                                ' are still tried.
                                aMail.Attachments.Add(sTempFile, Missing.Value, Missing.Value, Missing.Value)
                                AttachmentCount += 1
                            Catch ex As Exception
                                'Do nothing at this point- don't attach the file
                            End Try

                        End If
                    Next
                    If myCase IsNot Nothing Then
                        ' set the attachment file count and any otherd email settings
                        myCase.EmailAttachmentCount = AttachmentCount.ToString
                    End If
                    ' Because the display is modal, the record step below and the temp file
                    ' cleanup in Finally run only after the user closes the mail window.
                    CType(aMail, Microsoft.Office.Interop.Outlook._MailItem).Display(True) ' this blocks return until the mail form is closed

                    ' now that we are back let's store the information based on the attachments to the case activity record
                    CreateCaseEmailItemsForOutlook(myCase, Subject, Body, aMail)

                End If

            Catch ex As Exception
                ' Any failure on the Outlook path, including creating the Outlook application, is
                ' reported here, and the method then continues to the clear-attachments prompt.
                MsgBox("Could not send email." + vbCrLf + ex.Message, MsgBoxStyle.Information, "Could not send Email.")
            Finally
                For Each sAttach As String In outlookAttachments
                    CourtGlobal.Globals.DeleteFile(sAttach, 0)
                Next
            End Try
        ElseIf CourtGlobal.Globals.Settings.UseBenchmarkEmail Then
            ' The Benchmark client receives the already expanded subject and body together with
            ' the case, ICP presentation and notification, and chooses recipients itself.
            SendEmailBenchmarkClient(myCase, myICPPresentation, VORnotify, Subject, Body)
        Else
            Dim sErr As String = ""
            Dim EMailTempFiles As New List(Of String)
            ' The MAPI path adds recipients one at a time and keeps EMailSentAddresses as the list
            ' recorded on the case after sending.
            Try
                Dim myMapi As New Mapi()
                myMapi.Logon(Me.Handle)
                Dim EMailSentAddresses As New List(Of String)

                If myICPPresentation IsNot Nothing Then
                    ' Default ICP addresses are split on semicolons with empty entries dropped, so
                    ' "a@x;;b@y;" yields two recipients.
                    For Each sAdrr As String In myICPPresentation.EmailDefaultAdresses.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                        myMapi.AddRecip(sAdrr, Nothing, False)
                        EMailSentAddresses.Add(sAdrr)
                    Next

                End If

                ' On this path the recorded recipients text starts empty, and party names are
                ' joined with a comma and space.
                If myCase IsNot Nothing Then
                    ' Set the myCase email fields
                    myCase.EmailRecipients = String.Empty
                    myCase.EmailSubject = Subject
                    myCase.EmailDocketDescriptions = Join(CurrentEmailAttachments_DocketsDescription.ToArray(), ",")

                    If (myICPPresentation Is Nothing AndAlso myCase.CaseParties.HasEMailAddresses()) OrElse (myICPPresentation IsNot Nothing AndAlso myICPPresentation.IncludePartyEmails AndAlso myCase.CaseParties.HasEMailAddresses()) Then
                        myCase.CaseParties.Sort("CasePartyType")
                        Using frmSel = New frmSelectCaseParty(myCase.CaseParties)

                            ' Cancelling the picker logs off MAPI and sets Cancel, so nothing is
                            ' attached or sent.
                            If frmSel.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                For Each r As Row In frmSel.fgParties.Rows
                                    If r.Index > 0 Then
                                        If CBoolFromObj(r.Item("Select")) Then
                                            If r.Item("Email").ToString.Length > 0 Then
                                                myMapi.AddRecip(r.Item("Email").ToString, Nothing, False)
                                                EMailSentAddresses.Add(r.Item("Email").ToString)
                                                If myCase.EmailRecipients.IndexOf(r.Item("PartyName").ToString) < 0 Then
                                                    ' Add party name to email recipients if it isn't already there
                                                    myCase.EmailRecipients &= String.Format("{0}{1}", If(myCase.EmailRecipients.Length > 0, ", ", " "), r.Item("PartyName"))
                                                End If

                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                ' Cancel the email
                                myMapi.Logoff()
                                Cancel = True

                            End If

                        End Using

                    End If


                End If

                If VORnotify IsNot Nothing Then
                    ' The VOR address is passed as the second AddRecip argument with an empty
                    ' first argument, unlike the party addresses above.
                    myMapi.AddRecip("", VORnotify.RequestedEmail, False)
                    EMailSentAddresses.Add(VORnotify.RequestedEmail)
                End If

                If Cancel = False Then
                    ' idx counts successful attachments and is stored as the case's attachment
                    ' count.
                    Dim idx As Integer = 0
                    For Each sDE As DictionaryEntry In CurrentEmailAttachments
                        Dim myEntry As DictionaryEntry = CType(sDE, DictionaryEntry)
                        Dim sTempFile As String = String.Format("{0}{1}{2}", System.IO.Path.GetTempPath, myEntry.Key, ".PDF")
                        EMailTempFiles.Add(sTempFile)

                        If CourtGlobal.Globals.StreamToFile(CType(myEntry.Value, System.IO.Stream), sTempFile, True, False, False).Length = 0 Then
                            Try
                                myMapi.Attach(sTempFile) ' Attach each attachment to the message.
                                idx += 1
                            Catch ex As Exception
                                ' Nothing to do at this point the attachment is not added to the command string
                            End Try
                        End If
                    Next
                    If myCase IsNot Nothing Then
                        ' set the attachment file count and any otherd email settings
                        myCase.EmailAttachmentCount = idx.ToString
                    End If
                    ' Subject and body are sent as given; Send's result and the Error text decide
                    ' which message is shown below.
                    Dim bResult As Boolean = myMapi.Send(Subject, Body, False)
                    sErr = myMapi.Error

                    ' Logoff happens here only on the send path; the cancel path logs off above.
                    myMapi.Logoff()
                    myMapi = Nothing

                    ' A failure whose error text contains "user abort" is not reported, and, like
                    ' a successful send, it still leads to the case email items being recorded.
                    If bResult = False AndAlso Not sErr.ToLower.Contains("user abort") Then
                        MsgBox("Could not send email." + vbCrLf + sErr,
                               MsgBoxStyle.Information,
                               "Could not send Email.")
                    Else
                        ' now that we are back let's store the information based on the attachments to the case activity record
                        CreateCaseEmailItemsForNonOutlook(myCase, Subject, Body, EMailSentAddresses)
                    End If


                End If
            Catch ex As Exception
                MsgBox("Could not send email." + vbCrLf + ex.Message, MsgBoxStyle.Information, "Could not send Email.")
            Finally
                ' Temporary files are deleted whether the send succeeded, failed or was cancelled.
                For Each sTempFile As String In EMailTempFiles
                    CourtGlobal.Globals.DeleteFile(sTempFile, 0)
                Next
            End Try
        End If

        ' ask to clear the attachments 
        If myICPPresentation Is Nothing Then ' don't clear in ICP window for now 
            ' Offered only when something is queued and only outside the ICP window; answering Yes
            ' disposes and removes every queued stream.
            If Me.CurrentEmailAttachments.Count > 0 AndAlso MessageBox.Show("Would you like to clear the attachments?", "Clear Attachments", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ClearAttachmentsNoQuestion()
            End If
        End If
    End Sub

End Class
