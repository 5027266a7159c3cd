' Builds and records outgoing case emails from the main form. One routine gathers recipients from
' a notification's requested address, the presentation's defaults, or parties picked in a dialog.
' It writes the current attachments to temporary PDF files, shows the compose dialog, and hands
' the result to one of the record writers. The form's current-attachment collections (streams,
' redacted keys, docket descriptions and docket IDs) are shared state that the attachment loop and
' the writers read by position or ID. When the embedded-link setting is on, case email and
' document service records are created before the dialog opens so their IDs can be encrypted into
' links in the body. After a send those records are filled in, after a cancel the ones with no
' address are deleted, and the temporary files are deleted in the Finally block either way.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports FENRIZA.Common.Extensions
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.BO
Imports FENRIZA.Court.Windows.Helpers
Imports FENRIZA.Court.Windows.Helpers.CaseEnum
Imports FENRIZA.Shared.Helpers
Imports SearchCaseRes = FENRIZA.Court.Windows.LocalResources.SearchCaseResources
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Diagnostics.CodeAnalysis
Imports System.ServiceModel
Imports System.Security
Imports System.Security.Permissions
Imports BM = FENRIZA.Court.BaseModels
Imports FENRIZA.Shared.Security

Partial Public Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "rPublicMethods"

#Region "Email"

    ''' <summary>
    ''' Collects recipients and attachments for a case, lets the user compose and send, then records
    ''' the email against the case; tCase may be Nothing, in which case nothing is recorded.
    ''' </summary>
    Private Sub SendEmailBenchmarkClient(ByVal tCase As cCase, ByVal icpPresent As cIcpPresentation, ByVal VORNotify As VORNotification, ByVal sSubject As String, ByVal body As String)
        ' Declared outside the Try so the Finally block can delete every temporary file written,
        ' even after an exception.
        Dim lTempFiles As New List(Of String)
        Try
            Dim bCancelled As Boolean = False
            Dim sEmailAdresses As String = Nothing

            ' A notification takes precedence: its requested address is the whole starting list,
            ' the case's email fields are left untouched and no party dialog is shown.
            If VORNotify IsNot Nothing Then
                sEmailAdresses = VORNotify.RequestedEmail
            Else
                ' With no presentation the list starts empty rather than Nothing, so later
                ' concatenation does not need a null check.
                sEmailAdresses = If(icpPresent IsNot Nothing, icpPresent.EmailDefaultAdresses.Trim(), String.Empty)
                If tCase IsNot Nothing Then
                    ' The recorded recipient text uses commas where the default list uses
                    ' semicolons, e.g. "A;B" is stored as "A,B".
                    tCase.EmailRecipients = If(icpPresent IsNot Nothing, icpPresent.EmailDefaultAdresses.Trim().Replace(";", ","), String.Empty)
                    tCase.EmailSubject = sSubject
                    tCase.EmailDocketDescriptions = Join(CurrentEmailAttachments_DocketsDescription.ToArray, ",")

                    Dim SB As New System.Text.StringBuilder
                    ' The party picker opens only when the case has party emails and either there
                    ' is no presentation or the presentation includes party emails; the ElseIf
                    ' below covers the same cases when no party has an email.
                    If (icpPresent Is Nothing AndAlso tCase.CaseParties.HasEMailAddresses) OrElse (Not icpPresent Is Nothing AndAlso icpPresent.IncludePartyEmails AndAlso tCase.CaseParties.HasEMailAddresses) Then
                        ' select party email
                        tCase.CaseParties.Sort("CasePartyType")

                        Using fSelectParty As New frmSelectCaseParty(tCase.CaseParties)
                            fSelectParty.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                            Dim dr As System.Windows.Forms.DialogResult = fSelectParty.ShowDialog
                            If dr = System.Windows.Forms.DialogResult.OK Then

                                ' Row 0 is skipped because the code treats it as the grid's header
                                ' row.
                                For Each lrow As Row In fSelectParty.fgParties.Rows
                                    If lrow.Index > 0 Then
                                        ' Only rows that are ticked and have a non-empty email
                                        ' contribute; each address is followed by ";" so the
                                        ' builder always ends in a separator.
                                        If FENRIZALib.Conversion.CBoolFromObj(lrow("Select")) AndAlso lrow("Email").ToString.Length > 0 Then
                                            SB.Append(lrow("Email").ToString)
                                            SB.Append(";")
                                            ' IndexOf is a substring test, so a party name already
                                            ' contained in the text is not added again; from ""
                                            ' adding A gives " A", then adding B gives " A; B".
                                            If tCase.EmailRecipients.IndexOf(lrow("PartyName").ToString) < 0 Then
                                                tCase.EmailRecipients += String.Format("{0}{1}", If(tCase.EmailRecipients.Length > 0, "; ", " "), lrow("PartyName"))
                                            End If
                                        End If
                                    End If
                                Next
                                ' Extra addresses typed in the dialog are always added to the send
                                ' list, but are added to the recorded recipients only when not
                                ' already present as a substring.
                                For Each di As String In fSelectParty.AdditionalEmails
                                    SB.Append(di)
                                    SB.Append(";")
                                    If tCase.EmailRecipients.IndexOf(di) < 0 Then
                                        tCase.EmailRecipients += String.Format("{0}{1}", If(tCase.EmailRecipients.Length > 0, "; ", " "), di)
                                    End If
                                Next
                                ' Picked addresses are appended to any defaults, e.g. "A" plus
                                ' "B;" gives "A;B;"; with no defaults the picked text is used
                                ' alone.
                                If SB.ToString <> String.Empty Then
                                    If sEmailAdresses IsNot Nothing AndAlso sEmailAdresses.Length > 0 Then
                                        sEmailAdresses += (";" & SB.ToString)
                                    Else
                                        sEmailAdresses = SB.ToString
                                    End If
                                End If
                            Else
                                ' Only cancelling this picker stops the whole send; declining or
                                ' cancelling the search path below still goes on to the compose
                                ' dialog.
                                bCancelled = True
                            End If
                        End Using
                    ElseIf (icpPresent Is Nothing AndAlso Not tCase.CaseParties.HasEMailAddresses) OrElse (Not icpPresent Is Nothing AndAlso icpPresent.IncludePartyEmails AndAlso Not tCase.CaseParties.HasEMailAddresses) Then
                        ' no party 
                        If MessageBox.Show("No party emails located on this case.  Would you like to search for a party?", "Search Parties", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            ' Same dialog opened in search mode; its rows and extra addresses are
                            ' merged exactly as above, and a cancel here does not set bCancelled.
                            Dim frmSearchForParty As frmSelectCaseParty
                            frmSearchForParty = New frmSelectCaseParty(tCase.CaseParties)
                            Using frmSearchForParty
                                frmSearchForParty.LaunchSearchParty = True
                                frmSearchForParty.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                                Dim dr As System.Windows.Forms.DialogResult = frmSearchForParty.ShowDialog
                                If dr = System.Windows.Forms.DialogResult.OK Then
                                    For Each lrow As Row In frmSearchForParty.fgParties.Rows
                                        If lrow.Index > 0 Then
                                            If FENRIZALib.Conversion.CBoolFromObj(lrow("Select")) AndAlso lrow("Email").ToString.Length > 0 Then
                                                SB.Append(lrow("Email").ToString)
                                                SB.Append(";")
                                                If tCase.EmailRecipients.IndexOf(lrow("PartyName").ToString) < 0 Then
                                                    tCase.EmailRecipients += String.Format("{0}{1}", If(tCase.EmailRecipients.Length > 0, "; ", " "), lrow("PartyName"))
                                                End If
                                            End If
                                        End If
                                    Next
                                    For Each di As String In frmSearchForParty.AdditionalEmails
                                        SB.Append(di)
                                        SB.Append(";")
                                        If tCase.EmailRecipients.IndexOf(di) < 0 Then
                                            tCase.EmailRecipients += String.Format("{0}{1}", If(tCase.EmailRecipients.Length > 0, "; ", " "), di)
                                        End If
                                    Next
                                    If SB.ToString <> String.Empty Then
                                        If sEmailAdresses IsNot Nothing AndAlso sEmailAdresses.Length > 0 Then
                                            sEmailAdresses += (";" & SB.ToString)
                                        Else
                                            sEmailAdresses = SB.ToString
                                        End If
                                    End If
                                End If
                            End Using
                        End If
                    End If
                End If
            End If

            Dim sAttachments As String = String.Empty
            Dim lCaseAttachments As New List(Of EmailCaseAttachmentModel)
            ' When the picker was cancelled, no temporary file is written, no record is created
            ' and no dialog is shown.
            If bCancelled = False Then
                Dim redactTagname As String = String.Empty
                Dim i As Integer = 0
                For Each attach In CurrentEmailAttachments
                    ' Each entry's key names the temporary file and the link text, and its value
                    ' is the document stream.
                    Dim t As System.Collections.DictionaryEntry = attach
                    Dim blnIsReadacted As Boolean = CurrentEmailAttachments_Redacted.Contains(t.Key.ToString)
                    ' A key of "K" becomes the temp folder path followed by "K.PDF"; the path is
                    ' recorded before writing so it is deleted even if the write fails.
                    Dim tempFilename As String = String.Format("{0}{1}{2}", System.IO.Path.GetTempPath, t.Key, ".PDF")
                    lTempFiles.Add(tempFilename)
                    Globals.StreamToFile(CType(t.Value, System.IO.Stream), tempFilename, True, False, False)
                    ' The tag name is the key again, since only the folder and extension were
                    ' added around it.
                    redactTagname = System.IO.Path.GetFileNameWithoutExtension(tempFilename)

                    ' The placeholders are filled further down: {0} with the service record ID,
                    ' {1} with the case ID and {2} with the redacted flag.
                    Dim url = "ExternalDocuments.aspx/DownloadDocuments?id={0}&caseid={1}&ro={2}"
                    Dim tCaseAttachment As New EmailCaseAttachmentModel()
                    ' The configured web URL is normalised to end in "/", e.g. "X " becomes "X/";
                    ' a blank setting is left blank, giving a link of the template alone.
                    sAttachments = Globals.Settings.BenchmarkWebUrl
                    If Not String.IsNullOrWhiteSpace(sAttachments) Then
                        If Not sAttachments.TrimEnd().EndsWith("/") Then
                            sAttachments = $"{sAttachments.TrimEnd()}/"
                        End If
                    End If
                    tCaseAttachment.URLTagName = redactTagname
                    tCaseAttachment.ApplicationUrl = sAttachments
                    tCaseAttachment.DocumentServiceLink = $"{sAttachments}{url}"
                    tCaseAttachment.Redacted = blnIsReadacted
                    ' The index pairs attachments with docket IDs by position, so
                    ' CurrentEmailAttachments_CaseDocketIDs must list them in the same order and
                    ' have at least as many entries.
                    tCaseAttachment.CaseDocketID = CurrentEmailAttachments_CaseDocketIDs(i)
                    lCaseAttachments.Add(tCaseAttachment)
                    i += 1
                Next
                If tCase IsNot Nothing Then
                    ' The count is stored as text and counts every attachment written, whether or
                    ' not its docket is found later.
                    tCase.EmailAttachmentCount = i.ToString
                End If
                ' By default the compose dialog attaches the temporary files themselves.
                Dim lEmailFiles As List(Of String) = lTempFiles
                If Settings.UseEmbeddedDocumentLinkWithinEmailBody AndAlso tCase IsNot Nothing Then
                    ' One case email record is shared by every attachment model; it is saved in
                    ' each pass before its ID is copied into the model.
                    Dim mCaseEmail As cCaseEmail = tCase.CaseEmails.CreateNew()
                    For Each ma In lCaseAttachments
                        mCaseEmail.Save()
                        ma.CaseEmailID = mCaseEmail.CaseEmailID
                        ' An attachment whose docket is not found keeps the email ID but gets no
                        ' service record and no link in the body.
                        Dim mDocket = tCase.CaseDockets.GetByCaseDocketID(ma.CaseDocketID)
                        If mDocket IsNot Nothing Then
                            Dim mCaseEmailDocument As cCaseEmailDocument = mCaseEmail.CreateCaseEmailDocumentRecords(mDocket)
                            ' The service record is saved empty so it has an ID to embed in the
                            ' link; the same ID is stored in both of the model's service ID
                            ' fields.
                            Dim mCaseEmailDocumentService As cCaseDocumentService = mCaseEmail.CaseDocumentServices.CreateNew
                            mCaseEmailDocumentService.Save()
                            ma.CaseDocumentServiceID = mCaseEmailDocumentService.CaseDocumentServiceID
                            ma.DocumentServiceID = mCaseEmailDocumentService.CaseDocumentServiceID
                            mCaseEmailDocumentService.CaseEmailDocumentID = mCaseEmailDocument.CaseEmailDocumentID
                            ' Each of the three values (service ID, case ID, and "True" or "False"
                            ' for redacted) is encrypted with AESEncryption, Base64-encoded and
                            ' URL-encoded, so it can stand in the query string.
                            Dim link As String = String.Format(ma.DocumentServiceLink, Net.WebUtility.UrlEncode(Convert.ToBase64String(AESEncryption.EncryptStringToBytes(ma.DocumentServiceID.ToString))), Net.WebUtility.UrlEncode(Convert.ToBase64String(AESEncryption.EncryptStringToBytes(tCase.CaseID.ToString))), Net.WebUtility.UrlEncode(Convert.ToBase64String(AESEncryption.EncryptStringToBytes(ma.Redacted.ToString))))
                            ' The link text is the attachment key, appended after any body the
                            ' caller passed.
                            body += $"</br><a href='{link}'>{ma.URLTagName}</a><br/>"
                            ' Saved a second time to store the email document ID set after the
                            ' first save.
                            mCaseEmailDocumentService.Save()
                        End If

                    Next
                    ' In link mode no files are attached; recipients reach the documents only
                    ' through the links in the body.
                    lEmailFiles = New List(Of String)
                End If


                Dim Ccs As String = String.Empty
                Dim blnSent As Boolean = False
                ' The subject, addresses and body edited in the dialog replace the local values
                ' only when it closes with OK.
                Using oEmail As New frmSendEmail(sSubject, sEmailAdresses, body, lEmailFiles)
                    oEmail.Size = New Size(700, 540)
                    Dim dr As System.Windows.Forms.DialogResult = oEmail.ShowDialog(Me)
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        blnSent = True
                        body = oEmail.Body
                        sSubject = oEmail.Subject
                        sEmailAdresses = oEmail.ToLine
                        Ccs = oEmail.CcLine
                    End If
                End Using

                ' Cc addresses are merged into the same semicolon list, e.g. "A;B" plus "C" gives
                ' "A;B;C"; a trailing separator leaves empty entries after the Split below.
                If Not String.IsNullOrWhiteSpace(Ccs) Then
                    sEmailAdresses += ";" & Ccs
                End If

                ' In link mode the records made before the dialog are filled in; otherwise new
                ' records are created from the final list.
                If blnSent Then
                    If Settings.UseEmbeddedDocumentLinkWithinEmailBody Then
                        UpdateTempCaseEmailItemsForOutlookStlyeBenchmark(tCase, sSubject, body, sEmailAdresses.Split(";").ToList, lCaseAttachments)
                    Else
                        ' now email
                        CreateCaseEmailItemsForOutlookStlyeBenchmark(tCase, sSubject, body, sEmailAdresses.Split(";").ToList)
                    End If
                Else
                    ' Without a send, every pre-created service record whose address is still
                    ' blank is deleted along with its email; in attachment mode nothing was
                    ' recorded, so nothing is removed.
                    If Settings.UseEmbeddedDocumentLinkWithinEmailBody AndAlso tCase IsNot Nothing Then
                        For Each id In lCaseAttachments
                            Dim email = tCase.CaseEmails(id.CaseEmailID)
                            Dim CaseDocumentservice = email.CaseDocumentServices(id.CaseDocumentServiceID)
                            If System.String.IsNullOrWhiteSpace(CaseDocumentservice.ToEmailAddress) Then
                                CaseDocumentservice.Delete(True)
                                email.Delete(True)
                            End If
                        Next
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any failure while gathering recipients, writing files, composing or recording ends
            ' here and is only reported to the user.
            MsgBox("Could not send email." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Could not send Email.")
        Finally
            ' Runs on every path, including a cancelled picker, when the list is empty.
            For Each sFile As String In lTempFiles
                Globals.DeleteFile(sFile, 0)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' create email item after email sent depend on the settings
    ''' </summary>
    Private Sub CreateCaseEmailItemsForOutlook(tcase As cCase, subject As String, body As String, tMail As Microsoft.Office.Interop.Outlook.MailItem)
        ' With no case, nothing is recorded and no change event is raised.
        If tcase IsNot Nothing Then
            ' The sender comes from the mail item; when it is empty, the current user's primary
            ' email is used, then the user's login.
            Dim emailAddress As String = tMail.SenderEmailAddress
            If String.IsNullOrEmpty(emailAddress) Then
                Using tCurrentuser As New cParty(Globals.Database, Globals)
                    '' get party as current system
                    tCurrentuser.Load(CurrentUser.PartyID)
                    If tCurrentuser IsNot Nothing AndAlso tCurrentuser.PartyID > 0 Then
                        emailAddress = tCurrentuser.PrimaryEmailAddress
                        If String.IsNullOrEmpty(emailAddress) Then
                            emailAddress = tCurrentuser.UserLogin
                        End If
                    End If
                End Using
            End If
            Dim email = tcase.CaseEmails.CreateNew
            With email
                ' Saved once before any field is set and again after, so the email exists in
                ' storage before its document and service records are created below.
                .Save()
                .Subject = subject
                .Body = body
                .FromAddress = emailAddress
                .SentByUserID = Globals.Database.CurrentUser.PartyID
                .SentDate = Globals.Database.GetCurrentDateTime
                .Save()
                ' If To is Nothing the list is a single empty string, so the service record call
                ' still receives one entry.
                Dim toEmails As String() = tMail?.To?.Split(";")
                If toEmails Is Nothing Then
                    toEmails = {""}
                End If

                ' For each docket found, a document record and service records tagged with that
                ' docket ID are created; with no dockets, one set of service records is tagged 0.
                If CurrentEmailAttachments_CaseDocketIDs.Count > 0 Then
                    For Each i In CurrentEmailAttachments_CaseDocketIDs
                        Dim mdocket = tcase.CaseDockets.GetByCaseDocketID(i)
                        If mdocket IsNot Nothing Then
                            .CreateCaseEmailDocumentRecords(mdocket)
                            .CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails.ToList, i)
                        End If
                    Next
                Else
                    .CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails.ToList, 0)
                End If
            End With
            ' Tells listeners on the case that an email was recorded.
            tcase.RaiseThePropertyChangedEvent(tcase, New PropertyChangedEventArgs("EmailSentFromDocketTab"))
        End If
    End Sub

    ''' <summary>
    ''' Records a sent email like the Outlook variant, but the recipients come from the caller and
    ''' the sender is always taken from the current user's party.
    ''' </summary>
    Private Sub CreateCaseEmailItemsForOutlookStlyeBenchmark(tcase As cCase, subject As String, body As String, toEmails As List(Of String))
        If tcase IsNot Nothing Then
            ' The address starts empty, so the user's party is always loaded; the primary email is
            ' used, or the login when that is empty.
            Dim emailAddress As String = String.Empty
            If String.IsNullOrEmpty(emailAddress) Then
                Using tCurrentuser As New cParty(Globals.Database, Globals)
                    '' get party as current system
                    tCurrentuser.Load(CurrentUser.PartyID)
                    If tCurrentuser IsNot Nothing AndAlso tCurrentuser.PartyID > 0 Then
                        emailAddress = tCurrentuser.PrimaryEmailAddress
                        If String.IsNullOrEmpty(emailAddress) Then
                            emailAddress = tCurrentuser.UserLogin
                        End If
                    End If
                End Using
            End If
            Dim email = tcase.CaseEmails.CreateNew
            With email
                .Save()
                .Subject = subject
                .Body = body
                .FromAddress = emailAddress
                .SentByUserID = CurrentUser.PartyID
                .SentDate = Globals.Database.GetCurrentDateTime
                .Save()


                ' An unknown docket ID is skipped silently; an empty docket list records service
                ' entries under docket 0.
                If CurrentEmailAttachments_CaseDocketIDs.Count > 0 Then
                    For Each i In CurrentEmailAttachments_CaseDocketIDs
                        Dim mdocket = tcase.CaseDockets.GetByCaseDocketID(i)
                        If mdocket IsNot Nothing Then
                            .CreateCaseEmailDocumentRecords(mdocket)
                            .CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails.ToList, i)
                        End If
                    Next
                Else
                    .CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails.ToList, 0)
                End If
            End With
            tcase.RaiseThePropertyChangedEvent(tcase, New PropertyChangedEventArgs("EmailSentFromDocketTab"))
        End If
    End Sub

    ''' <summary>
    ''' Fills in the email and service records created before the compose dialog, one pass per
    ''' attachment model from listEmailIDs.
    ''' </summary>
    Private Sub UpdateTempCaseEmailItemsForOutlookStlyeBenchmark(tcase As cCase, subject As String, body As String, toEmails As List(Of String), listEmailIDs As List(Of EmailCaseAttachmentModel))
        If tcase IsNot Nothing Then
            Dim emailAddress As String = String.Empty
            ' Declared outside both loops, so a value from an earlier docket or model stays in
            ' place until it is overwritten.
            Dim caseEmailDocumentId As Integer = 0
            If String.IsNullOrEmpty(emailAddress) Then
                Using tCurrentuser As New cParty(Globals.Database, Globals)
                    '' get party as current system
                    tCurrentuser.Load(CurrentUser.PartyID)
                    If tCurrentuser IsNot Nothing AndAlso tCurrentuser.PartyID > 0 Then
                        emailAddress = tCurrentuser.PrimaryEmailAddress
                        If String.IsNullOrEmpty(emailAddress) Then
                            emailAddress = tCurrentuser.UserLogin
                        End If
                    End If
                End Using
            End If
            ' Models from the send routine share one CaseEmailID, so the same email's subject,
            ' body and sender are rewritten and saved on each pass.
            For Each m In listEmailIDs
                With tcase.CaseEmails(m.CaseEmailID)
                    .Save()
                    .Subject = subject
                    .Body = body
                    .FromAddress = emailAddress
                    .SentByUserID = CurrentUser.PartyID
                    .SentDate = Globals.Database.GetCurrentDateTime
                    .Save()


                    If CurrentEmailAttachments_CaseDocketIDs.Count > 0 Then
                        For Each i In CurrentEmailAttachments_CaseDocketIDs
                            Dim mdocket = tcase.CaseDockets.GetByCaseDocketID(i)
                            ' Only the docket that belongs to this model is processed, so each
                            ' model's links get their own document and service records.
                            If mdocket IsNot Nothing AndAlso i = m.CaseDocketID Then
                                ' If the returned record has no positive ID, a document record is
                                ' built by hand below.
                                caseEmailDocumentId = .CreateCaseEmailDocumentRecords(mdocket).CaseEmailDocumentID
                                ' in case of record was passed
                                If mdocket IsNot Nothing AndAlso caseEmailDocumentId <= 0 Then
                                    ' insert docket description
                                    With tcase.CaseEmailDocuments.CreateNew
                                        ' Saved first so its ID can be kept before the other
                                        ' fields are set.
                                        .Save()
                                        caseEmailDocumentId = .CaseEmailDocumentID
                                        .CaseDocketID = mdocket.CaseDocketID
                                        'eDocumentCenter might edit current doccument text from docket sheet so truncate too long text
                                        If mdocket.DocketText.Length > 50 Then
                                            ' Names are cut to 50 characters, e.g. a 72-character
                                            ' docket text keeps its first 50.
                                            .DocumentName = mdocket.DocketText.Substring(0, 50)
                                        Else
                                            .DocumentName = mdocket.DocketText
                                        End If
                                        .DocumentPath = String.Empty
                                        .IsServiceable = False
                                        .CaseID = mdocket.CaseID
                                    End With
                                    tcase.CaseEmailDocuments.Save()
                                End If
                                ' Works on a copy, so the caller's list is not changed.
                                Dim lTo As List(Of String) = toEmails.ToList()
                                ' Insert list email into document service
                                If lTo IsNot Nothing AndAlso lTo.Count > 0 Then
                                    For Each e In lTo
                                        If Not String.IsNullOrEmpty(e) Then
                                            ' The first non-empty address goes on the link's
                                            ' service record, and each later address gets its
                                            ' own new service record.
                                            With If(String.IsNullOrWhiteSpace(.CaseDocumentServices(m.CaseDocumentServiceID).ToEmailAddress), .CaseDocumentServices(m.CaseDocumentServiceID), .CaseDocumentServices.CreateNew)
                                                .Save()
                                                .ToEmailAddress = e
                                                ' A non-positive ID leaves the service record's
                                                ' existing document link unchanged.
                                                If caseEmailDocumentId > 0 Then
                                                    .CaseEmailDocumentID = caseEmailDocumentId
                                                End If

                                            End With
                                        End If
                                    Next
                                    ' Saves all of this email's service records, both the one
                                    ' reused and any created above.
                                    .CaseDocumentServices.Save()
                                End If

                            End If
                        Next
                    Else
                        ' With no current dockets, service records for every address are created
                        ' under docket 0.
                        .CreateCaseDocumentServiceRecordsForEmailAddressList(toEmails.ToList, 0)
                    End If
                End With
                ' Raised once per attachment model, so listeners may see several notices for a
                ' single send.
                tcase.RaiseThePropertyChangedEvent(tcase, New PropertyChangedEventArgs("EmailSentFromDocketTab"))
            Next
        End If
    End Sub
#End Region
#End Region


End Class
