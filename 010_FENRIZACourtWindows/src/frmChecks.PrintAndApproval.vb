' Runs the actions on the checks form: printing the selected checks, toggling or recording their
' print approval, disapproving them with a reason, running an export query, and handling the
' select-all box and header painting. These methods work on the ucCheckItem controls in
' pnlCheckItems, reading each item's Selected flag and its Check object, so the selection is the
' state shared between the user and every method here. The print and approval actions first check
' a named right through CourtGlobal and count the selected items. They then disable the form
' through ThisFormEnabled while they save, and re-enable it in a Finally block. Print and
' SetPrintApproval end by calling FilterResults, which reloads the list after the changes.
Imports System.Text
Imports System.Linq
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class frmChecks
    Inherits DradaNo.FENRIZAForm

#Region " Declarations "

#End Region


#Region " Methods "
    ''' <summary>
    ''' Validates the whole selection before anything prints: the user must be loaded, must hold
    ''' PrintChecks, and any account whose sequence requires a first number must have its starting
    ''' number set. Items with no check, an unknown check account or an unknown sequence are
    ''' deselected and skipped. An unapproved check on an account requiring approval, or a missing
    ''' starting number, aborts the print for every item.
    ''' </summary>
    Private Sub Print()
        If (CourtGlobal.DataLayer.CurrentUser Is Nothing OrElse CourtGlobal.DataLayer.CurrentUser.Rights Is Nothing) Then
            MessageBox.Show("Current user is not fully defined.  Please shut down the application completely and restart.", "User Undefined", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        'call this objectid routine instead of hardcoding the stored procedure name followed by "A"
        If Not CourtGlobal.Rights.CanAccess("PrintChecks") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to print checks")
            Exit Sub
        End If

        ' A value of 0, which SetPrintApproval assigns when the all-accounts entry is chosen,
        ' skips this up-front test; the loop below repeats the starting-number test per selected
        ' check.
        If _CheckAccountID > 0 Then
            If CourtGlobal.Globals.SequenceNumbers(CourtGlobal.Globals.CheckAccounts(_CheckAccountID).SequenceID).RequireFirstSequence Then
                If Not _StartingSeqNumSet Then
                    MessageBox.Show("Please set/validate the starting sequence number for this check account.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        ' Reassigned for each selected check; it only carries the account of the item being
        ' validated.
        Dim checkaccount As cCheckAccount = Nothing
        ' itemnumber counts every selected item, including ones deselected below, so messages
        ' refer to the item's position in the selection, while checkcounter counts only items that
        ' passed. Example: three selected, the second has no check, so the message names item 2
        ' and checkcounter ends at 2.
        Dim itemnumber As Integer = 0
        Dim checkcounter As Integer = 0
        For Each thisitem As ucCheckItem In pnlCheckItems.Controls
            If thisitem.Selected Then
                itemnumber += 1
                If thisitem.Check Is Nothing Then
                    MessageBox.Show(String.Format("Selected item number {0} does not have a check record and will be deselected.", itemnumber), "Cannot Print Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    thisitem.Selected = False
                    Continue For
                End If

                ' These Contains tests must come before the CheckAccounts(...) and
                ' SequenceNumbers(...) lookups on the lines below, so those indexers are only used
                ' with keys known to exist.
                If Not CourtGlobal.Globals.CheckAccounts.Contains(thisitem.Check.CheckAccountID) Then
                    MessageBox.Show(String.Format("Selected item number {0} does not have a valid checkaccount and will be deselected.", itemnumber), "Cannot Print Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    thisitem.Selected = False
                    Continue For
                End If

                If Not CourtGlobal.Globals.SequenceNumbers.Contains(CourtGlobal.Globals.CheckAccounts(thisitem.Check.CheckAccountID).SequenceID) Then
                    MessageBox.Show(String.Format("Selected item number {0}'s check account does not have a valid sequenceid and will be deselected.", itemnumber), "Cannot Print Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    thisitem.Selected = False
                    Continue For
                End If

                ' The account is loaded through the check's own GlobalClass; its
                ' RequirePrintApproval and SequenceID drive the two aborting tests that follow.
                checkaccount = thisitem.Check.GlobalClass.CheckAccounts.GetByCheckAccountID(thisitem.Check.CheckAccountID)
                ' Returns instead of deselecting, so a single unapproved check on such an account
                ' cancels printing of every selected check.
                If Not (thisitem.Check.PrintApproval) AndAlso checkaccount.RequirePrintApproval Then
                    MessageBox.Show("One of the checks you are trying to print requires print approval and has not yet been approved.", "Print Approval Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                ' Same rule as the account-level test above, but applied to each selected check's
                ' own account, which covers the case where all accounts are listed together.
                If CourtGlobal.Globals.SequenceNumbers(checkaccount.SequenceID).RequireFirstSequence Then
                    If Not _StartingSeqNumSet Then
                        Dim sbMessage As New StringBuilder
                        sbMessage.AppendLine("One of the checks you are trying to print requires the starting check number to be set.")
                        sbMessage.AppendLine(String.Format("Please select check account {0} and set the starting check number to print this check.", checkaccount.AccountName))

                        MessageBox.Show(sbMessage.ToString(), "Starting Check Number Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return
                    End If
                End If

                checkcounter += 1
            End If
        Next

        ' Zero both when nothing was selected and when every selected item was deselected by the
        ' tests above.
        If checkcounter = 0 Then
            MessageBox.Show("Please select check(s) to print", "0 Checks selected", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The count shown is checkcounter, so the confirmation reflects only the checks that
        ' passed validation; any answer other than Yes prints nothing.
        If (MessageBox.Show("Preparing to print " & checkcounter.ToString & " checks" & vbCrLf & "Continue?", "Print Checks", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes) Then
            ' Cleared so it holds only this run's checks: each selected check is added before
            ' PrintCheck and removed again if PrintCheck returns False, leaving the checks
            ' reported as printed.
            _printedchecks.Clear()
            Dim sb As New StringBuilder
            Using pdialog As New PrintDialog
                Try
                    ' The form stays disabled while checks print; the Finally block re-enables it
                    ' even when an exception reaches ShowError.
                    ThisFormEnabled = False
                    For Each thiscontrol As ucCheckItem In pnlCheckItems.Controls
                        If thiscontrol.Selected Then
                            _printedchecks.Add(thiscontrol.Check)
                            ' A False result is reported as the check possibly having been voided
                            ' or reissued since the screen was opened, and the loop moves on to
                            ' the next item.
                            If Not Printing.PrintCheck(thiscontrol.Check) Then
                                With sb
                                    ' Resetting Length clears the shared builder so one failed
                                    ' check's message does not carry the previous one's text.
                                    .Length = 0
                                    ' A numbered check is identified by its number alone; an
                                    ' unnumbered one by payee name and address, with Address2
                                    ' added only when it is not empty.
                                    If thiscontrol.Check.CheckNumber > 0 Then
                                        .AppendLine(String.Format("It is possible that check # {0}", thiscontrol.Check.CheckNumber))
                                    Else
                                        .AppendLine("It is possible that the check for:")
                                        .AppendLine(thiscontrol.Check.CheckName)
                                        .AppendLine(thiscontrol.Check.Address1)
                                        If thiscontrol.Check.Address2.Length > 0 Then .AppendLine(thiscontrol.Check.Address2)
                                        .AppendLine(String.Format("{0}, {1} {2}", thiscontrol.Check.City, thiscontrol.Check.State, thiscontrol.Check.Zip))
                                    End If
                                    .AppendLine(String.Format("with transactionid = {0}", thiscontrol.Check.CheckDetails.Items(0).TransactionID))
                                    .AppendLine("has been voided or reissued since you opened this screen.")
                                    .AppendLine("This check cannot be printed.")
                                    MessageBox.Show(sb.ToString, "Cannot Print Check", MessageBoxButtons.OK, MessageBoxIcon.Question)
                                End With
                                _printedchecks.Remove(thiscontrol.Check)
                            End If
                        End If
                    Next
                    ThisFormEnabled = True
                Catch ex As Exception
                    CourtGlobal.ShowError(ex, "")
                Finally
                    ThisFormEnabled = True
                End Try
            End Using

            'this will filter out the non printable checks from the display after the print.
            FilterResults(_LastSql)
        End If
    End Sub

    ''' <summary>
    ''' Flips PrintApproval on every selected check with no status checks at all, saving each one,
    ''' so an approved check becomes unapproved and an unapproved one approved.
    ''' </summary>
    Private Sub ApproveDisapprove()
        If Not CourtGlobal.Rights.CanAccess("ApproveChecks") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to Approve/Disapprove Checks")
            Exit Sub
        End If

        Dim checkcounter As Integer = 0

        For Each ctrl As ucCheckItem In pnlCheckItems.Controls
            If ctrl.Selected Then checkcounter += 1
        Next

        If checkcounter = 0 Then
            MessageBox.Show("Please select check(s) to approve/disapprove", "0 Checks Selected", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ThisFormEnabled = False
        Try
            For Each ctrl As ucCheckItem In pnlCheckItems.Controls
                If ctrl.Selected Then
                    ctrl.Check.PrintApproval = Not ctrl.Check.PrintApproval
                    ctrl.Check.Save()

                    ctrl.Selected = False
                    ' Invalidate followed by Update repaints the item immediately, so each changed
                    ' check shows its new state while the loop is still running on the disabled
                    ' form.
                    ctrl.Invalidate()
                    ctrl.Update()
                End If
            Next
        Finally
            ThisFormEnabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the right exists in CourtGlobal.Rights and the current user can access it. It
    ''' then looks up the query keyed "IFAS_AP_StartJob" of type "Export", confirms with the user
    ''' and runs it with Nothing for both arguments. "Export Cancelled!" appears both when the user
    ''' answers No and when no query is found.
    ''' </summary>
    Private Sub ExportIFAS()
        If (CourtGlobal.Rights.Exists("Run_IFAS_AP_Export") AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("Run_IFAS_AP_Export")) Then
            Dim q As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("IFAS_AP_StartJob", "Export")
            If (Not q Is Nothing) AndAlso MessageBox.Show(("Are you sure you want to run the IFAS AP export?"), "Run IFAS AP Export?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                q.RunQuery(Nothing, Nothing)
                q = Nothing
            Else
                MessageBox.Show("Export Cancelled!")
            End If
        Else
            MessageBox.Show("You do not have access to run this export!")
        End If
    End Sub

    ''' <summary>
    ''' Toggles PrintApproval between approved and pending, but only for selected checks with no
    ''' disapproval reason whose StatusWithPrintApproval does not contain "level" in any letter
    ''' case. Every other selected check gets its own explanatory message and is left unchanged.
    ''' </summary>
    Private Sub Approve()
        'call this objectid routine instead of hardcoding the stored procedure name followed by "A"
        If Not CourtGlobal.Rights.CanAccess("ApproveChecks") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to approve checks")
            Exit Sub
        End If

        Dim checkcounter As Integer = 0

        For Each ctrl As ucCheckItem In pnlCheckItems.Controls
            If ctrl.Selected Then checkcounter += 1
        Next

        If checkcounter = 0 Then
            MessageBox.Show("Please select check(s) to approve", "0 Checks Selected", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Dim statusMeetsCriteriaToApprove As String
        ' The extra confirmation is only asked for when more than one check is selected; with one
        ' check the toggle happens directly.
        If checkcounter > 1 Then
            Dim userdecision As DialogResult = MessageBox.Show(
                    "Are you sure you want to apply this operation to multiple checks? " &
                    "This will toggle check statuses between APPROVED and PENDING based on the current status of each.",
                    "Multiple Checks Selected for Approval Option!",
                    MessageBoxButtons.YesNo
            )
            If userdecision = DialogResult.No Then Exit Sub
        End If

        ThisFormEnabled = False
        Try
            For Each ctrl As ucCheckItem In pnlCheckItems.Controls
                ' Reset on every item so a message built for an earlier check is not shown again
                ' for an eligible or unselected one.
                statusMeetsCriteriaToApprove = Nothing

                ' Branch order matters: a check that has both a disapproval reason and a level
                ' status falls into the disapproved branch and gets that message.
                If ctrl.Selected AndAlso String.IsNullOrEmpty(ctrl.Check.DisapproveReason) AndAlso Not ctrl.Check.StatusWithPrintApproval.ToLower.Contains("level") Then

                    ctrl.Check.PrintApproval = Not ctrl.Check.PrintApproval
                    ctrl.Check.Save()

                    ctrl.Selected = False
                    ctrl.Invalidate()
                    ctrl.Update()
                ElseIf ctrl.Selected AndAlso Not String.IsNullOrEmpty(ctrl.Check.DisapproveReason) Then
                    statusMeetsCriteriaToApprove = String.Format("The selected check from {0} account to {1} for ${2} is DISAPPROVED and cannot be set to APPROVED at this time. Please set the check to PENDING before attempting to set to APPROVED.", ctrl.Check.CheckAccount.AccountName(), ctrl.Check.CheckName(), Math.Round(ctrl.Check.CheckAmount, 2))
                ElseIf ctrl.Selected AndAlso ctrl.Check.StatusWithPrintApproval.ToLower.Contains("level") Then
                    statusMeetsCriteriaToApprove = String.Format("The selected check from {0} account to {1} for ${2} is set to a status level and cannot be set to APPROVED at this time. Please decrease the approval level and set the check to PENDING before attempting to set to APPROVED.", ctrl.Check.CheckAccount.AccountName(), ctrl.Check.CheckName(), Math.Round(ctrl.Check.CheckAmount, 2))
                End If

                ' One message box per rejected check, so three ineligible selections produce three
                ' boxes in panel order.
                If Not String.IsNullOrEmpty(statusMeetsCriteriaToApprove) Then
                    MessageBox.Show(statusMeetsCriteriaToApprove, "Invalid Option Selected!", MessageBoxButtons.OK)
                End If
            Next
        Finally
            ThisFormEnabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Only selected checks that are not approved and have no level status are changed. If such a
    ''' check already has a disapproval reason, the user may return it to pending by clearing the
    ''' reason. Otherwise a reason is requested. Approved and level-status checks get a message
    ''' instead.
    ''' </summary>
    Private Sub Disapprove()
        'call this objectid routine instead of hardcoding the stored procedure name followed by "A"
        If Not CourtGlobal.Rights.CanAccess("DisapproveChecks") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to disapprove checks")
            Exit Sub
        End If

        Dim checkcounter As Integer = 0

        For Each ctrl As ucCheckItem In pnlCheckItems.Controls
            If ctrl.Selected Then checkcounter += 1
        Next

        If checkcounter = 0 Then
            MessageBox.Show("Please select check(s) to disapprove", "0 Checks Selected", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If checkcounter > 1 Then
            Dim userdecision As DialogResult = MessageBox.Show(
                    "Are you sure you want to apply this operation to multiple checks? " &
                    "This will toggle check statuses between DISAPPROVED and PENDING based on the current status of each.",
                    "Multiple Checks Selected for Disapproval Option!",
                    MessageBoxButtons.YesNo
            )

            If userdecision = DialogResult.No Then Exit Sub
        End If

        Dim reason As String = Nothing
        Dim statusMeetsCriteriaToDisapprove As String = Nothing
        ThisFormEnabled = False
        Try
            For Each ctrl As ucCheckItem In pnlCheckItems.Controls
                statusMeetsCriteriaToDisapprove = Nothing

                If ctrl.Selected AndAlso Not ctrl.Check.PrintApproval AndAlso Not ctrl.Check.StatusWithPrintApproval.ToLower.Contains("level") Then
                    If (Not String.IsNullOrEmpty(ctrl.Check.DisapproveReason)) Then
                        Dim toggleDisapprove As Integer = MessageBox.Show(
                            String.Format("Are you sure you want to set seleted 'DISAPPROVED' check from {0} account to {1} for ${2} to 'PENDING' status?",
                                          ctrl.Check.CheckAccount.AccountName(), ctrl.Check.CheckName(), Math.Round(ctrl.Check.CheckAmount, 2)),
                                          "Set Disapproved Check to Pending Status?", MessageBoxButtons.YesNo)

                        If (toggleDisapprove = DialogResult.Yes) Then
                            ' Clearing the reason is what returns the check to pending; answering
                            ' No keeps the reason, but the check is still saved and deselected
                            ' below.
                            ctrl.Check.DisapproveReason = String.Empty
                        End If
                    Else
                        reason = Nothing
                        Dim message = String.Format("Please enter a disapproval reason for seleted check from {0} account to {1} for ${2}.", ctrl.Check.CheckAccount.AccountName(), ctrl.Check.CheckName(), Math.Round(ctrl.Check.CheckAmount, 2))
                        ' An empty result from a cancelled prompt leaves DisapproveReason
                        ' untouched, yet the check is still saved and deselected below.
                        reason = GetDisapprovalReason(message)
                        If Not String.IsNullOrEmpty(reason) Then ctrl.Check.DisapproveReason = reason
                    End If

                    ' This branch is only entered when PrintApproval is already False, so the
                    ' assignment keeps it unchanged; Save persists any change to the reason.
                    ctrl.Check.PrintApproval = False
                    ctrl.Check.Save()

                    ctrl.Selected = False
                    ctrl.Invalidate()
                    ctrl.Update()
                ElseIf ctrl.Selected AndAlso ctrl.Check.PrintApproval Then
                    statusMeetsCriteriaToDisapprove = String.Format("The selected check from {0} account to {1} for ${2} is APPROVED and cannot be set to DISAPPROVED at this time. Please set the check to PENDING before attempting to set to DISAPPROVED.", ctrl.Check.CheckAccount.AccountName(), ctrl.Check.CheckName(), Math.Round(ctrl.Check.CheckAmount, 2))
                ElseIf ctrl.Selected AndAlso Not ctrl.Check.PrintApproval AndAlso ctrl.Check.StatusWithPrintApproval.ToLower.Contains("level") Then
                    statusMeetsCriteriaToDisapprove = String.Format("The selected check from {0} account to {1} for ${2} is set to a status level and cannot be set to DISAPPROVED at this time. Please decrease the approval level and set the check to PENDING before attempting to set to DISAPPROVED.", ctrl.Check.CheckAccount.AccountName(), ctrl.Check.CheckName(), Math.Round(ctrl.Check.CheckAmount, 2))
                End If

                If Not String.IsNullOrEmpty(statusMeetsCriteriaToDisapprove) Then
                    MessageBox.Show(statusMeetsCriteriaToDisapprove, "Invalid Option Selected!", MessageBoxButtons.OK)
                End If
            Next
        Finally
            ThisFormEnabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the InputBox until text is entered or the user picks Cancel on the follow-up box.
    ''' InputBox returns an empty string when cancelled, so cancelling it also leads to the
    ''' OK/Cancel prompt. OK reopens the input, and Cancel ends the loop with the empty value, which
    ''' Disapprove treats as no reason.
    ''' </summary>
    Private Function GetDisapprovalReason(ByVal sInput As String) As String
        GetDisapprovalReason = Nothing
        Dim validReason As Boolean = False
        Dim reasonRtn As String = Nothing

        While validReason = False
            reasonRtn = InputBox(sInput, "Disapproval Reason Required!")
            If String.IsNullOrEmpty(reasonRtn) Then
                Dim userRequestOption As Integer = MessageBox.Show("To continue with disapproval for this check, click 'OK' and enter a disapproval reason. Otherwise, click 'Cancel' to cancel disapproval of this check.", "Disapproval Reason not Entered!", MessageBoxButtons.OKCancel)
                If userRequestOption = DialogResult.Cancel Then validReason = True
            Else
                validReason = True
            End If
        End While

        Return reasonRtn
    End Function

    ''' <summary>
    ''' Shared guard for SetPrintApproval: status only feeds the lower-cased message text, e.g.
    ''' "Accept" gives "You are not allowed to accept check approvals." Returns False after showing
    ''' the message when the right is missing or nothing is selected.
    ''' </summary>
    Private Function CanSetPrintApproval(status As String) As Boolean

        If Not CourtGlobal.Rights.CanAccess("ApproveChecks") Then
            CourtGlobal.ShowAccessDeniedBox(String.Format("You are not allowed to {0} check approvals.", status.ToLower()))
            Return False
        End If

        Dim checkcounter As Integer = 0

        For Each ctrl As ucCheckItem In pnlCheckItems.Controls
            If ctrl.Selected Then checkcounter += 1
        Next

        If checkcounter = 0 Then
            MessageBox.Show(String.Format("Please select check(s) to {0}", status.ToLower()), "0 Checks Selected", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Saves one cCheckApproval record per selected check, with the comments and the upper-cased
    ''' status. The record goes at the check's next pending approval level or, if none is pending
    ''' but levels exist, at the first level of the descending list. ACCEPT at that first level sets
    ''' PrintApproval True; REJECT or HOLD sets it False.
    ''' </summary>
    Private Sub SetPrintApproval(status As String)

        If Not CanSetPrintApproval(status) Then
            Return
        End If

        ThisFormEnabled = False
        Try
            Dim sb As New StringBuilder
            Dim noAccessCount As Integer = 0
            Dim comments As String = ""

            ' The comment dialog is shown once and its text goes on every selected check. If the
            ' dialog is cancelled or closed, nothing is saved.
            Using f As New frmComments
                ' Returning inside the Try still runs the Finally, so the form is re-enabled when
                ' the comment dialog is cancelled.
                If f.ShowDialog() = DialogResult.Cancel Then Return
                comments = f.Comments
            End Using

            For Each ctrl As ucCheckItem In pnlCheckItems.Controls
                If ctrl.Selected Then
                    ' The "DESC" argument orders the required levels so that ElementAt(0) below is
                    ' the level treated as the highest one.
                    Dim currentCheckACAL As cCheckAccountApprovalLevel = ctrl.Check.LoadNextCheckAccountApprovalLevel() '(has optional sort order parameter - default ascending)
                    Dim checkACALs As cCheckAccountApprovalLevels = ctrl.Check.LoadRequiredCheckAccountApprovalLevels("DESC")

                    Dim hasLevels As Boolean = checkACALs IsNot Nothing AndAlso checkACALs.Count() > 0
                    ' An ID above zero is what distinguishes a real pending level from a returned
                    ' object with no level behind it.
                    Dim currentCheckACALExists As Boolean = currentCheckACAL IsNot Nothing AndAlso currentCheckACAL.CheckAccountApprovalLevelID() > 0
                    Dim noPendingLevelButHasLevels As Boolean = Not (currentCheckACALExists) And hasLevels

                    ' Example: with a pending level, its right and ID are used; with no pending
                    ' level but required levels, the first level in the descending list supplies
                    ' both; with no levels, rightName is "" and checkACALID is 0.
                    Dim rightName As String = If(currentCheckACALExists, currentCheckACAL.RightName(),
                                                If(noPendingLevelButHasLevels, checkACALs.ElementAt(0).RightName(), ""))
                    Dim checkACALID As Integer = If(currentCheckACALExists, currentCheckACAL.CheckAccountApprovalLevelID(),
                                                   If(noPendingLevelButHasLevels, checkACALs.ElementAt(0).CheckAccountApprovalLevelID(), 0))

                    ' Checks with no usable level are skipped silently, stay selected and are not
                    ' counted in noAccessCount.
                    If Not String.IsNullOrEmpty(rightName) And checkACALID > 0 Then

                        ' Checks whose level right the user fails under OnlyCanAccess are counted
                        ' rather than reported one by one, and they remain selected.
                        If CourtGlobal.CurrentUser.Rights.OnlyCanAccess(rightName) Then

                            Dim checkApproval As New cCheckApproval(CourtGlobal.Database, CourtGlobal.Globals)
                            checkApproval.CheckID = ctrl.Check.CheckID()
                            checkApproval.CheckAccountApprovalLevelID = checkACALID  'CouldAlso set CheckAccountApprovalLevel = checkACAL, but that would be unnecessary resources
                            checkApproval.Status = status.ToUpper()
                            checkApproval.Comment = comments
                            checkApproval.Save()

                            ' The history is reloaded after the save so the item shows the record
                            ' just written.
                            ctrl.LoadPrintApprovalHistory(True)  'force reload from database instead of using the cached version

                            If currentCheckACALExists AndAlso hasLevels AndAlso currentCheckACAL.CheckAccountApprovalLevelID() = checkACALs.ElementAt(0).CheckAccountApprovalLevelID() AndAlso status.ToUpper().Equals("ACCEPT") Then
                                ctrl.Check.PrintApproval = True 'when the user approves at the highest level, set PrintApproval to True.  In all other cases, leave the original value alone.
                                ctrl.Check.Save()
                            End If

                            ' REJECT and HOLD clear PrintApproval at any level, so a check
                            ' approved earlier loses its approval.
                            If status.ToUpper().Equals("REJECT") Or status.ToUpper().Equals("HOLD") Then
                                ctrl.Check.PrintApproval = False
                                ctrl.Check.Save()
                            End If

                            ctrl.Selected = False
                            ctrl.Invalidate()
                            ctrl.Update()
                        Else
                            noAccessCount += 1
                        End If
                    End If
                End If
            Next

            ' One summary box for all refused checks, e.g. "...to accept 2 check approval(s)."
            If noAccessCount > 0 Then
                CourtGlobal.ShowAccessDeniedBox(String.Format("You did not have sufficient permissions to {0} {1} check approval(s).", status.ToLower, noAccessCount.ToString))
            End If

            ' With select-all accounts enabled and the first combo entry chosen, _CheckAccountID
            ' is set back to 0 before SQL() builds the query used to reload the list.
            If CourtGlobal.Globals.Settings.EnableSelectAllCheckAccounts AndAlso
               cbCheckAccount.SelectedIndex = 0 Then
                _CheckAccountID = 0
            End If

            FilterResults(SQL())
        Finally
            ThisFormEnabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Copies the header box state onto every item, selecting or clearing all checks in the panel
    ''' at once.
    ''' </summary>
    Private Sub chkSelect_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelect.CheckedChanged
        For Each ctrl As ucCheckItem In pnlCheckItems.Controls
            ctrl.Selected = chkSelect.Checked
        Next
    End Sub

    ''' <summary>
    ''' Draws the header from the field defaults stored for "frmChecks" when there are any;
    ''' otherwise it falls back to the classic layout.
    ''' </summary>
    Private Sub pnlHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlHeader.Paint
        Dim fields As cFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename("frmChecks")
        If Not fields Is Nothing AndAlso fields.Count > 0 Then
            pnlHeader_Paint_WithFieldDefaults(fields, e)
        Else
            pnlHeader_Paint_Classic(e)
        End If
    End Sub

#End Region
End Class
