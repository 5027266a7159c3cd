' Routes clicks from the docket toolbar, its drop-down menus and the grid's context menu to docket
' actions such as signature stamping, printing, web hiding, reordering, eRecording, judge review
' and pending emails. One handler closes the tools menu for leaf items and commits any open grid
' edit. It then checks the item's AccessibleName for report and text-stamp items, and after that
' the item's lowercased Name against literal strings and designer control names. Editing actions
' check PreventChanges first, and any exception from an action is reported once with the clicked
' name and the case. The helpers below apply hide codes after a hidden-image check, and send or
' cancel the current docket's pending emails before refreshing the grid row and the parent form's
' email list.
Imports System.Drawing.Printing
Imports System.Text
Imports FENRIZA.Court.filUtils
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data.SqlClient
Imports FENRIZA.DradaNo
Imports FENRIZA.Court
Imports FENRIZALib
Imports FENRIZALib.Conversion

Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZABaseCollectionUC

#Region "Toolstrip Dockets button click"

    Private Sub utmDockets_ToolClick(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles utmDockets.ItemClicked, mnuTools.DropDownItemClicked, mnuPrint.DropDownItemClicked, mnuPrintDoc.DropDownItemClicked, mnuHide.DropDownItemClicked, mnuAddSig.DropDownItemClicked, mnuAddTextStamp.DropDownItemClicked, utmDocketsContext.ItemClicked, cmsHide.DropDownItemClicked, cmsPrint.DropDownItemClicked
        ' Only items without sub-items close the tools drop-down, so clicking an item that opens a
        ' submenu leaves the menu open.
        If TypeOf e.ClickedItem Is ToolStripMenuItem Then
            If DirectCast(e.ClickedItem, ToolStripMenuItem).DropDownItems.Count = 0 Then
                Me.mnuTools.HideDropDown()
            End If
        End If

        ' The name is lowercased once, so every literal Case label below must be lowercase (or
        ' call ToLower) to match; designer names are lowercased the same way.
        Dim name As String = e.ClickedItem.Name.ToLower
        ' AccessibleName serves as a category tag and is checked before the name. Report items
        ' exit before the name switch, but text-only stamp items fall through to it.
        Dim tag As String = CStrFromObj(e.ClickedItem.AccessibleName).ToLower

        Try
            ' Commits any cell still being edited so the action works on saved values; a failure
            ' here is swallowed so the action still runs.
            Try
                Me.CaseDocketGrid.fgDockets.FinishEditing()
            Catch
            End Try


            Select Case tag
                Case "report"
                    ' The report id is the third underscore-separated part of the item name, e.g.
                    ' "x_report_12" gives 12. A name with fewer than three parts, or a non-numeric
                    ' part, throws here, and the outer Catch reports it.
                    Dim reports() As String = e.ClickedItem.Name.Split("_"c)
                    ' Clears print variables first so each report starts from a cleared state.
                    Printing.ClearPrintVariables()
                    Me.PrintReport(CInt(reports(2)))
                    Exit Sub

                Case "textonlystamp"
                    'This will allow the user to stamp images with user defined select text
                    Dim selectedit As Integer = CIntFromObj(e.ClickedItem.Name.Substring(e.ClickedItem.Name.IndexOf("_") + 1))
                    ' The text number is whatever follows the first underscore, e.g. "stamp_4"
                    ' gives 4. With no underscore, IndexOf returns -1 and the whole name is
                    ' converted. There is no Exit Sub, so the name switch below still runs.
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.TextOnly, selectedit)

            End Select

            Select Case name

                ' btnAddSig0 to btnAddSig10 map by their index to signature types. The last
                ' argument is 0 because only text-only stamps use a selected text.
                Case "btnAddSig0".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Magistrate, 0)
                Case "btnAddSig1".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Judge, 0)
                Case "btnAddSig2".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Dedendant, 0)
                Case "btnAddSig3".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Plaintiff, 0)
                Case "btnAddSig4".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Officer, 0)
                Case "btnAddSig5".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Prompt, 0)
                Case "btnAddSig6".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.PartyPrompt, 0)
                Case "btnAddSig7".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.DateTime, 0)
                Case "btnAddSig8".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.CurrentUser, 0)
                Case "btnAddSig9".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.CurrentUserWithDate, 0)
                Case "btnAddSig10".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.CurrentUserWithSeal, 0)
                Case "mnuAddSeal".ToLower
                    ImageControl.ApplyPartyImageSignature(DocketSelection, ePartySignatureType.Seal, 0)
                ' Each label list pairs a literal name with designer control names, so the same
                ' action fires from the toolbar, the menus and the context menu.
                Case "btnfinalizedocument", btnFinalizeDoccument.Name.ToLower
                    ImageControl.ApplySignature(DocketSelection)

                Case "Total Document Page Count for Case".ToLower, btnTotalDocumentPageCountForCase.Name.ToLower
                    DisplayTotalPageCount()

                Case "move docket up", btnMoveDocketUp.Name.ToLower, cmsMoveDocketUp.Name.ToLower
                    ' PreventChanges blocks every action that alters docket order, records,
                    ' highlights, deletions, pastes or multi-edits. Exit Sub skips the remaining
                    ' work without showing an error.
                    If PreventChanges Then
                        Exit Sub
                    End If
                    Me.CaseDocketGrid.IncreaseSelectedDocketSequence()
                Case "move docket down", btnMoveDocketDown.Name.ToLower, cmsMoveDocketDown.Name.ToLower
                    If PreventChanges Then
                        Exit Sub
                    End If
                    Me.CaseDocketGrid.DecreaseSelectedDocketSequence()
                Case "erecord", btneRecord.Name.ToLower, cmsRecordDocument.Name.ToLower
                    If PreventChanges Then
                        Exit Sub
                    End If
                    RecordSelectedDocket(DocketSelection, CaseDocketGrid, True)
                    Me.CaseDocketGrid.RefreshRow() ' This is to update the color of the row when the docket is edited if there is a violation of probation reported on that docket
                Case "restamperecord", btnRestampERecord.Name.ToLower
                    ' Restamping is offered only when the first alternate eRecord procedure is
                    ' configured, and it also resends images when the second procedure is
                    ' configured.
                    If Globals.AlternateErecordStoredProcedure_1.Length > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim resendImages As Boolean = (Globals.AlternateErecordStoredProcedure_2.Length > 0)
                        Dim executeErrMsg As String = ""
                        ' Finally restores the cursor even if the restamp throws; the exception
                        ' then reaches the outer handler.
                        Try
                            executeErrMsg = DocketSelection.RestampErecordImagesFromAlternateErecordSP(resendImages)
                        Finally
                            Me.Cursor = Cursors.Default
                        End Try
                        ' An empty message means success, and in that case nothing is shown.
                        If executeErrMsg.Length > 0 Then
                            MessageBox.Show(executeErrMsg, "Could Not Complete Restamp", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        ' Moving the selection to -1 and back to the same valid row makes the grid
                        ' process a row change again for that docket. Out-of-range rows are left
                        ' alone.
                        Dim r As Integer = Me.CaseDocketGrid.fgDockets.Row
                        If r >= 0 AndAlso r < Me.CaseDocketGrid.fgDockets.Rows.Count Then
                            Me.CaseDocketGrid.fgDockets.Row = -1
                            Me.CaseDocketGrid.fgDockets.Row = r
                        End If
                    End If
                Case "resenderecordimages", btnResendERecordImages.Name.ToLower
                    ' Needs the second alternate procedure and a selected docket. An empty
                    ' returned message counts as success, and an error is prefixed with a helpdesk
                    ' note.
                    If Globals.AlternateErecordStoredProcedure_2.Length > 0 AndAlso DocketSelection IsNot Nothing Then
                        Dim executeErrMsg As String = DocketSelection.ExecuteSecondAlternateStoredProcedure()
                        If executeErrMsg.Length > 0 Then
                            executeErrMsg = "Please contact Helpdesk." & Environment.NewLine & executeErrMsg
                            MessageBox.Show(executeErrMsg, "Could not resend images", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("Images were successfully sent.", "Resend eRecord Images", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Case "hilite", Me.btnHilite.Name.ToLower, cmsHighLiteDocket.Name.ToLower
                    If PreventChanges Then
                        Exit Sub
                    End If
                    HiliteSelectedDocket()
                Case "searchtext", Me.txtSearchText.Name.ToLower
                    ' Puts the stored search text into the search box, replacing its current
                    ' selection; an empty search text leaves the box unchanged.
                    If Me.SearchText.Length > 0 Then
                        txtSearchText.SelectedText = SearchText
                    End If
                Case "findnext", btnFindNext.Name.ToLower
                    Find()
                Case "deletedocket", btnDeleteDocket.Name.ToLower, cmsDeleteDocket.Name.ToLower
                    If PreventChanges Then
                        Exit Sub
                    End If
                    CaseDocketGrid.DeleteCurrentDocketRow(True)

                Case "btnprintalldocuments", btnPrintAllDocuments.Name.ToLower, cmsPrintAllDocuments.Name.ToLower
                    PrintAllDocuments()

                Case "btnprintcurrentdocument", btnPrintCurrentDocument.Name.ToLower, cmsPrintCurrentDocument.Name.ToLower
                    ImageControl.PrintImage(PrintRange.AllPages)
                ' A PDF prints one page through PrintPage, using the current PDF page as both
                ' start and end; other image types use the viewer's current-page range. Nothing
                ' prints when no document is loaded.
                Case "btnprintcurrentpage"
                    If ImageControl.CurrentDocument IsNot Nothing Then
                        If ImageControl.CurrentDocument.eDocumentExtension = eImageType.PDF Then
                            PrintPage(ImageControl.CurrentDocument, ImageControl.CurrentPDFPageNumber, ImageControl.CurrentPDFPageNumber, True)
                        Else
                            ImageControl.PrintImage(PrintRange.CurrentPage)
                        End If
                    End If
                ' These four items differ only in the hide code passed, and
                ' ApplyHideCodeToSelected decides whether the change is allowed.
                Case "btnhideimage", btnHideImage.Name.ToLower, cmsHideImageFromWeb.Name.ToLower
                    ApplyHideCodeToSelected(eHideCode.HiddenImage)
                Case "btnhidedocket", btnHideDocket.Name.ToLower, cmsHideEntireDocketFromWeb.Name.ToLower
                    ApplyHideCodeToSelected(eHideCode.HiddenDocket)
                Case "btnshowasnormal", btnShowAsNormal.Name.ToLower, cmsShowAsNormal.Name.ToLower
                    ApplyHideCodeToSelected(eHideCode.NotHidden)
                Case "btnAlwaysShowDocketAndImageOnWeb".ToLower, btnAlwaysShowDocketAndImageOnWeb.Name.ToLower, cmsAlwaysShowDocketAndImageOnWeb.Name.ToLower
                    ApplyHideCodeToSelected(eHideCode.AlwaysShowDocketAndImageOnWeb)
                Case "refresh"
                    ' The inner Catch logs a failed data refresh without rethrowing. The Finally
                    ' then always redraws the grid and clears the wait cursor.
                    Application.UseWaitCursor = True
                    Try
                        Try
                            Me.CaseDockets.Refresh()
                        Catch ex As Exception
                            LogMessage(ex.Message, ex, TraceEventType.Error, False)
                        End Try

                    Finally
                        Me.CaseDocketGrid.Refresh()
                        Application.UseWaitCursor = False
                    End Try

                Case "btncopyimages", btnCopyImages.Name.ToLower
                    CopyImagesToFrmMain()

                Case "btnpasteimages", btnPasteImages.Name.ToLower
                    If PreventChanges Then Exit Sub
                    PasteImagesFromfrmMain()
                Case "multiedit", Me.btnMultiEdit.Name.ToLower
                    If PreventChanges Then Exit Sub
                    MultiEditDockets()
                Case "View Note".ToLower, btnViewNote.Name.ToLower, cmsViewNote.Name.ToLower
                    ViewNote()
                Case "btnaddtoemail", btnAddImageToAttachments.Name.ToLower
                    AddToEmail()
                Case "btnclearattachments", btnClearAttachments.Name.ToLower
                    RaiseClearAttachments()

                Case "btnsendemail", btnSendEmail.Name.ToLower
                    RaiseSendEmail()

                Case "sendtojudgeforreview"
                    SendCaseDocketToJudge(1)

                Case "sendtojudgeforsignature"
                    SendToJudgeForSignature()
                Case "senttojudgeclear"
                    ClearSendToJudge()
                Case "resend"
                    ResendToJudge()
                Case "assignreferencenumber", btnAssignReferenceNumber.Name.ToLower
                    AssignRefNum()
                Case "unassignreferencenumber", btnUnAssignReferenceNumber.Name.ToLower
                    UnAssignRefNum()
                Case "senddocuments", btnSendDocuments.Name.ToLower
                    SendDocumentsToParty()
                Case "editreport", btnEditReport.Name.ToLower
                    EditReport()
                Case "editregistryflag", btnEditRegistryFlag.Name.ToLower
                    ' The registry and garnishment items share EditRegistryFlag, and the Boolean
                    ' selects the garnishment variant.
                    EditRegistryFlag(False)
                Case "assignPetition", btnAssignPetition.Name.ToLower
                    AssignPetition()
                Case "editgarnishmentflag", btnEditGarnishmentFlag.Name.ToLower
                    EditRegistryFlag(True)
                Case "recalldocument", cmsRecallDocument.Name.ToLower
                    RecallDocument()
                Case "getrecordeddocument", btnGetRecordedDocument.Name.ToLower
                    GetRecordedDocument()

                Case "btnsealdocket", btnSealDocket.Name.ToLower
                    SealDocket()

                Case "btnunsealdocket", btnUnSealDocket.Name.ToLower
                    UnsealDocket()

                ' These labels list only control names, so each VOR action answers to either of
                ' its two buttons.
                Case btnResetVOR.Name.ToLower, btnResetVOR2.Name.ToLower
                    ResetVOR()
                Case btnCompleteVOR.Name.ToLower, btnCompleteVOR2.Name.ToLower
                    CompleteVOR()
                Case btnSendToRedaction.Name.ToLower
                    SendToRedaction()
                Case btnAddCaseTask.Name.ToLower
                    AddCaseTask()

                Case btnSendPendingEmail.Name.ToLower
                    SendPendingEmail()
                Case btnCancelPendingEmail.Name.ToLower
                    CancelPendingEmail()
            End Select

        Catch ex As Exception
            ' Every failed action ends here, with the lowercased item name and the case text in
            ' the message and the original exception kept as inner exception.
            CourtGlobal.ShowError(New ApplicationException("Could not Run Docket Button " & StringUtils.GetString(name, "") & " For Case " & Me.ParentCase.ToString & ": " & ex.Message, ex), "")
        End Try

    End Sub
    ''' <summary>
    ''' Codes that make dockets visible are refused while any selected docket still has hidden
    ''' images. For example, two dockets with 1 and 2 hidden images give the message "3 hidden
    ''' image(s)", and no docket is changed. Hiding codes skip this check. An empty selection sums
    ''' to 0, and nothing is applied.
    ''' </summary>
    Private Sub ApplyHideCodeToSelected(ByVal code As eHideCode)
        Dim selected As List(Of cCaseDocket) = CaseDocketGrid.GetSelectedCaseDockets
        If code = eHideCode.NotHidden OrElse code = eHideCode.AlwaysShowDocketAndImageOnWeb Then
            Dim x As Integer = selected.Sum(Function(d) d.CountHiddenImages())
            If x > 0 Then
                MessageBox.Show("The selected docket(s) have " & CStr(x) & " hidden image(s).  Please unhide the images and try again.", "Unable to Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        ' The code is applied to each selected docket in turn, and only after the check above has
        ' passed for the whole selection.
        selected.ForEach(Sub(c) c.ApplyHideCode(code))
    End Sub
    ''' <summary>
    ''' Asks for confirmation before looking up the current docket, so a confirmed click with no
    ''' current docket does nothing. Each active email of that docket is sent, and then the grid row
    ''' is refreshed.
    ''' </summary>
    Private Sub SendPendingEmail()
        If MessageBox.Show("Are you sure you want to send the pending email?", "Send Pending Email", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        Dim c As cCaseDocket = CaseDocketGrid.GetCurrentDocket
        If c Is Nothing Then
            Exit Sub
        End If
        Dim emails As List(Of cCaseEmail) = GetActiveCaseEmails(c)
        emails.ForEach(Sub(email As cCaseEmail) email.SendEmail())

        _CaseDocketGrid.RefreshRow(_CaseDocketGrid.fgDockets.Row, False)

        ' Assumes the control sits on frmCaseInformation. Any other parent makes the cast throw,
        ' and the click handler's Catch reports the error. The email list refreshes only if that
        ' tab has been created.
        If CType(Me.ParentForm, frmCaseInformation)._ucCaseEmails IsNot Nothing Then
            CType(Me.ParentForm, frmCaseInformation)._ucCaseEmails.RefreshFgCaseEmails()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors SendPendingEmail, but deletes each active email of the current docket instead of
    ''' sending it, then refreshes the same row and email list.
    ''' </summary>
    Private Sub CancelPendingEmail()
        If MessageBox.Show("Are you sure you want to cancel the pending email?", "Cancel Pending Email", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        Dim c As cCaseDocket = CaseDocketGrid.GetCurrentDocket
        If c Is Nothing Then
            Exit Sub
        End If
        GetActiveCaseEmails(c).ForEach(Sub(email As cCaseEmail) email.Delete(True))

        _CaseDocketGrid.RefreshRow(_CaseDocketGrid.fgDockets.Row, False)

        If CType(Me.ParentForm, frmCaseInformation)._ucCaseEmails IsNot Nothing Then
            CType(Me.ParentForm, frmCaseInformation)._ucCaseEmails.RefreshFgCaseEmails()
        End If
    End Sub

    ''' <summary>
    ''' Passes the request to the grid, and does nothing when the grid is not set.
    ''' </summary>
    Private Sub SendToRedaction()
        If CaseDocketGrid IsNot Nothing Then
            CaseDocketGrid.SendToRedaction()
        End If

    End Sub

#End Region

End Class
