' Declares the event delegate signatures for this receipt-case control and handles its
' fine-adjustment checkboxes, which rewrite the current case's fees and save them as they go.
' Checking Reduce Fine, Dismiss or School Dismiss walks every charge's current phase statute fees,
' deletes or waives the matching unpaid assessed fee, then adds and saves a replacement fee and
' sets a CMF flag. Unchecking deletes replacement fees nobody has paid on, undoes the first waive
' on the original fee and has each charge recompute its fees. Each handler ignores events while
' loading, disposing or with no case, and holds mbReducing or mbDismissing until its Finally block
' clears it.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business

Partial Public Class ucRecieptCase
    Inherits FENRIZAUserControl

    ''' <summary>
    ''' Fee add/remove delegates carry the affected case fee or the case plus a code string; the
    ''' traffic-school delegates carry a case ID and the first defendant's ID.
    ''' </summary>
    Public Delegate Sub AffidavitFeeRemovedEventHandler(ByVal pCase As cCase, ByVal code As String)
    Public Delegate Sub AffidavitPaymentFeeAddedEventHandler(ByVal pCaseFee As cCaseFee, ByVal pCase As cCase)
    Public Delegate Sub ExtensionFeeAddedEventHandler(ByVal caseFee As cCaseFee)
    Public Delegate Sub ExtensionFeeRemovedEventHandler(ByVal pCase As cCase, ByVal code As String)
    Public Delegate Sub HideTrafficSchoolCheckBoxEventHandler(ByVal pCaseID As Integer, ByVal pFirstDefendantID As Integer)
    Public Delegate Sub PartialPaymentFeeAddedEventHandler(ByVal pCaseFee As cCaseFee)
    Public Delegate Sub PartialPaymentFeeRemovedEventHandler(ByVal pCase As cCase, ByVal code As String)
    Public Delegate Sub PortionAppliedChangedEventHandler()
    Public Delegate Sub RemoveCaseEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Delegate Sub UnHideTrafficSchoolCheckBoxEventHandler(ByVal pCaseID As Integer, ByVal pFirstDefendantID As Integer)

#Region "Helpers"


    ''' <summary>
    ''' Applies or reverses the statute-defined fine reduction for every charge on _Case; the two
    ''' branches mirror each other so that unchecking undoes what checking added.
    ''' </summary>
    Private Sub chkReduceFine_CheckedChanged(sender As Object, e As EventArgs) Handles chkReduceFine.CheckedChanged

        ' Returning early during load keeps programmatic check changes from adding or deleting
        ' fees.
        If IsDisposed OrElse Disposing OrElse mbLoading OrElse _Case Is Nothing Then Return

        Try
            ' Stays True for the whole run and is cleared in Finally, so it reads True only while
            ' this handler is working, even if a save throws.
            mbReducing = True

            SuspendLayout()

            Dim lCharge As cCaseCharge = Nothing
            Dim lCaseFee As cCaseFee = Nothing

            If chkReduceFine.Checked Then
                ' Setting this fires chkDismiss_CheckedChanged right away, so its undo path
                ' removes dismissal fees before the reduction fees are applied.
                If chkDismiss.Checked Then chkDismiss.Checked = False
                ' Indexes run backward so that, if Delete drops items from the case's collections,
                ' the lower indexes still reach items not yet visited.
                For lChargeIndex As Integer = _Case.CaseCharges.Count - 1 To 0 Step -1

                    lCharge = _Case.CaseCharges.Items(lChargeIndex)
                    If lCharge.CurrentPhaseStatute Is Nothing Then Continue For
                    If lCharge.CurrentPhaseStatute.StatuteFees.Count <= 0 Then Continue For

                    For Each lStatuteFee As cStatuteFee In lCharge.CurrentPhaseStatute.StatuteFees

                        ' When ReducedFeeID equals FeeID, every branch below is skipped for that
                        ' statute fee: nothing is deleted, waived or added. With FeeID 12 and
                        ' ReducedFeeID 12, the fee stays as it is.
                        Dim mbReducedFeeIsRemovingFee As Boolean = (lStatuteFee.ReducedFeeID = lStatuteFee.FeeID)

                        ' A blank reason means deletion, and only when the statute fee is flagged
                        ' AddToCase; a non-blank reason waives the fee instead of deleting it.
                        If lStatuteFee.ReducedWaivedReason.Trim.Length = 0 AndAlso Not mbReducedFeeIsRemovingFee Then
                            If lStatuteFee.AddToCase Then
                                For lCFIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1

                                    lCaseFee = _Case.CaseFees.Items(lCFIndex)

                                    ' The fee must belong to this charge, be this statute fee, be
                                    ' assessed and have nothing paid; any fee with a payment is
                                    ' left alone.
                                    If lCaseFee.CaseChargeID <> lCharge.CaseChargeID Then Continue For
                                    If lCaseFee.FeeID <> lStatuteFee.FeeID Then Continue For
                                    If lCaseFee.Assessed = False Then Continue For
                                    If lCaseFee.AmountPaid <> 0 Then Continue For
                                    lCaseFee.Delete(True)
                                Next
                            End If
                        ElseIf mbReducedFeeIsRemovingFee = False Then
                            For lCFIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1

                                lCaseFee = _Case.CaseFees.Items(lCFIndex)

                                If lCaseFee.CaseChargeID <> lCharge.CaseChargeID Then Continue For
                                If lCaseFee.FeeID <> lStatuteFee.FeeID Then Continue For
                                If lCaseFee.Assessed = False Then Continue For
                                If lCaseFee.AmountPaid <> 0 Then Continue For
                                ' The statute's reduction reason becomes the waive reason on every
                                ' disbursement of the fee.
                                lCaseFee.WaiveAllDisbursements(lStatuteFee.ReducedWaivedReason, False, True)
                            Next
                        End If

                        ' A replacement is added whenever the reduced fee ID is positive and known
                        ' to Globals.Fees, whether or not an original fee was found above.
                        If lStatuteFee.ReducedFeeID > 0 AndAlso Globals.Fees.Contains(lStatuteFee.ReducedFeeID) AndAlso mbReducedFeeIsRemovingFee = False Then
                            With _Case.CaseFees
                                ' Order matters here: the new fee gets its CaseID and the
                                ' collection is saved before Assessed and CaseChargeID are set and
                                ' the fee and its disbursements are saved on their own.
                                lCaseFee = .AddCaseFee(lStatuteFee.ReducedFeeID, Nothing)
                                lCaseFee.CaseID = _Case.CaseID
                                _Case.CaseFees.Save()
                                lCaseFee.Assessed = True
                                lCaseFee.CaseChargeID = lCharge.CaseChargeID
                                lCaseFee.Save()
                                ' save disbursements
                                lCaseFee.CaseFeeDisbursements.Save()
                                ' Set to True once any replacement fee is added; the uncheck path
                                ' sets it back to False only when it deletes one.
                                CMF.ReduceFine = True
                            End With
                        End If

                    Next

                Next
            Else

                ' Reverses the reduction charge by charge, comparing every case fee against every
                ' statute fee of that charge.
                For lChargeIndex As Integer = _Case.CaseCharges.Count - 1 To 0 Step -1

                    lCharge = _Case.CaseCharges.Items(lChargeIndex)

                    If lCharge.CurrentPhaseStatute IsNot Nothing Then

                        For lFeeIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1

                            lCaseFee = _Case.CaseFees.Items(lFeeIndex)

                            If lCharge.CaseChargeID = lCaseFee.CaseChargeID Then
                                For Each lStatuteFee As cStatuteFee In lCharge.CurrentPhaseStatute.StatuteFees

                                    Dim mbIsReducedFee As Boolean = (lStatuteFee.FeeID = lStatuteFee.ReducedFeeID)

                                    ' A replacement fee is deleted only while untouched: a total
                                    ' of 50 with 50 outstanding is deleted, but with 30
                                    ' outstanding it is kept and CMF.ReduceFine is not changed.
                                    If lCaseFee.FeeID = lStatuteFee.ReducedFeeID AndAlso mbIsReducedFee = False Then
                                        If lCaseFee.AmountOutstanding = lCaseFee.TotalFee Then
                                            lCaseFee.Delete(True)
                                            CMF.ReduceFine = False
                                        End If
                                    ElseIf lCaseFee.FeeID = lStatuteFee.FeeID AndAlso mbIsReducedFee = False Then
                                        ' Undoes only the first waive record, and only when the
                                        ' statute has a reduction reason and
                                        ' CaseFeeWaives.Count(False) is above zero.
                                        If lStatuteFee.ReducedWaivedReason <> String.Empty AndAlso lCaseFee.CaseFeeWaives.Count(False) > 0 Then
                                            lCaseFee.UndoWaiveRecord(lCaseFee.CaseFeeWaives.Items(0), True)
                                        End If
                                    End If

                                Next
                            End If

                        Next

                        ' Runs for each charge with a current phase statute, even if no fee of
                        ' that charge matched above.
                        lCharge.UpdateCaseFees(False, "")

                    End If

                Next lChargeIndex
            End If

        Finally

            ' Layout was suspended at the start, so it is resumed and the control repainted before
            ' the flag is cleared, on success or failure.
            ResumeLayout()

            Update()

            mbReducing = False

        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the reduce handler, but driven by DismissedWaivedReason and DismissalFeeID, and
    ''' setting CMF.Dismiss. There is no rule here that skips a statute fee whose dismissal fee
    ''' equals its own fee.
    ''' </summary>
    Private Sub chkDismiss_CheckedChanged(sender As Object, e As EventArgs) Handles chkDismiss.CheckedChanged

        If IsDisposed OrElse Disposing OrElse mbLoading OrElse _Case Is Nothing Then Return

        Try
            ' Shared with chkSchoolDismiss_CheckedChanged, so it does not show which of the two
            ' checkboxes is working.
            mbDismissing = True
            SuspendLayout()

            Dim lCharge As cCaseCharge = Nothing
            Dim lCaseFee As cCaseFee = Nothing

            If chkDismiss.Checked Then
                ' Unchecking Reduce Fine runs its handler first, which deletes unpaid reduction
                ' fees and undoes their waives before the dismissal is applied.
                If chkReduceFine.Checked Then chkReduceFine.Checked = False

                For lChargeIndex As Integer = _Case.CaseCharges.Count - 1 To 0 Step -1

                    lCharge = _Case.CaseCharges.Items(lChargeIndex)

                    If lCharge.CurrentPhaseStatute Is Nothing Then Continue For
                    If lCharge.CurrentPhaseStatute.StatuteFees.Count <= 0 Then Continue For

                    For Each lStatuteFee As cStatuteFee In lCharge.CurrentPhaseStatute.StatuteFees
                        ' A blank dismissal reason deletes the unpaid assessed fee when AddToCase
                        ' is set; any other reason waives its disbursements.
                        If lStatuteFee.DismissedWaivedReason.Trim.Length = 0 Then
                            If lStatuteFee.AddToCase Then
                                For lCFIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1
                                    lCaseFee = _Case.CaseFees.Items(lCFIndex)

                                    If lCaseFee.CaseChargeID <> lCharge.CaseChargeID Then Continue For
                                    If lCaseFee.FeeID <> lStatuteFee.FeeID Then Continue For
                                    If lCaseFee.Assessed = False Then Continue For
                                    If lCaseFee.AmountPaid <> 0 Then Continue For
                                    lCaseFee.Delete(True)
                                Next
                            End If
                        Else
                            For lCFIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1
                                lCaseFee = _Case.CaseFees.Items(lCFIndex)

                                If lCaseFee.CaseChargeID <> lCharge.CaseChargeID Then Continue For
                                If lCaseFee.FeeID <> lStatuteFee.FeeID Then Continue For
                                If lCaseFee.Assessed = False Then Continue For
                                If lCaseFee.AmountPaid <> 0 Then Continue For
                                lCaseFee.WaiveAllDisbursements(lStatuteFee.DismissedWaivedReason, False, True)
                            Next
                        End If

                        ' The dismissal fee is added and saved in the same order as the reduction
                        ' fee above, once for each statute fee with a valid DismissalFeeID.
                        If lStatuteFee.DismissalFeeID > 0 AndAlso Globals.Fees.Contains(lStatuteFee.DismissalFeeID) Then
                            With _Case.CaseFees
                                lCaseFee = .AddCaseFee(lStatuteFee.DismissalFeeID, Nothing)
                                lCaseFee.CaseID = _Case.CaseID
                                _Case.CaseFees.Save()
                                lCaseFee.Assessed = True
                                lCaseFee.CaseChargeID = lCharge.CaseChargeID
                                lCaseFee.Save()
                                ' save disbursements
                                lCaseFee.CaseFeeDisbursements.Save()
                                CMF.Dismiss = True
                            End With
                        End If

                    Next

                Next lChargeIndex
            Else
                ' Reversal works the same way as in the reduce handler; a case fee matching
                ' DismissalFeeID is tested before the fee-ID match.
                For lChargeIndex As Integer = _Case.CaseCharges.Count - 1 To 0 Step -1

                    lCharge = _Case.CaseCharges.Items(lChargeIndex)

                    If lCharge.CurrentPhaseStatute IsNot Nothing Then

                        For lFeeIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1

                            lCaseFee = _Case.CaseFees.Items(lFeeIndex)

                            If lCharge.CaseChargeID = lCaseFee.CaseChargeID Then
                                For Each lStatuteFee As cStatuteFee In lCharge.CurrentPhaseStatute.StatuteFees
                                    ' Any unpaid fee with a dismissal fee ID is deleted here,
                                    ' including one added by the School Dismiss checkbox.
                                    If lCaseFee.FeeID = lStatuteFee.DismissalFeeID Then
                                        If lCaseFee.AmountOutstanding = lCaseFee.TotalFee Then
                                            lCaseFee.Delete(True)
                                            CMF.Dismiss = False

                                        End If
                                    ElseIf lCaseFee.FeeID = lStatuteFee.FeeID Then
                                        ' Only the first waive record is undone, and only when a
                                        ' dismissal reason exists and a waive is counted.
                                        If lStatuteFee.DismissedWaivedReason <> String.Empty AndAlso lCaseFee.CaseFeeWaives.Count(False) > 0 Then
                                            lCaseFee.UndoWaiveRecord(lCaseFee.CaseFeeWaives.Items(0), True)
                                        End If
                                    End If

                                Next
                            End If

                        Next

                        ' Each charge recomputes its fees after its dismissal fees are removed and
                        ' its waives are undone.
                        lCharge.UpdateCaseFees(False, "")

                    End If

                Next lChargeIndex
            End If

        Finally

            ' Runs even when an exception is thrown, so layout is always resumed and mbDismissing
            ' is always cleared.
            ResumeLayout()
            Update()
            mbDismissing = False

        End Try

    End Sub

    ''' <summary>
    ''' Traffic school can only stay enabled or be disabled here, never enabled: with access it
    ''' keeps its current state, and without access it is turned off. The other controls follow
    ''' pHasAccess directly.
    ''' </summary>
    Public Sub SetControlsReadOnly(pHasAccess As Boolean)
        chkTrafficSchool.Enabled = pHasAccess AndAlso chkTrafficSchool.Enabled
        chkReduceFine.Enabled = pHasAccess
        chkBond.Enabled = pHasAccess
        chkDismiss.Enabled = pHasAccess
        chkPartialPaymentFee.Enabled = pHasAccess
        btnRemoveCase.Enabled = pHasAccess
        chkExtend.Enabled = pHasAccess
        ' The amount box stays enabled but becomes read-only when access is denied.
        txtAmountToPay.ReadOnly = (pHasAccess = False)
    End Sub
    ''' <summary>
    ''' Opens the alerts dialog modally for the current case, then reloads the case's alerts and
    ''' stores the count of active ones.
    ''' </summary>
    Private Sub lblCaseAlerts_Click(sender As Object, e As EventArgs) Handles lblCaseAlerts.Click
        If IsDisposed OrElse Disposing Then Exit Sub
        Using frmalerts As New frmCaseAlerts(_Case)
            frmalerts.StartPosition = FormStartPosition.CenterScreen
            frmalerts.ShowDialog()
        End Using
        ' Alerts are refreshed after the dialog closes, so edits made in it are included in the
        ' count.
        _Case.CaseAlerts.Refresh()
        ' Only alerts with Active set are counted; three alerts with two active gives 2.
        CaseAlerts = _Case.CaseAlerts.Where(Function(alert) alert.Active).Count
    End Sub


    ''' <summary>
    ''' Same as the Dismiss handler, except that it does not uncheck Reduce Fine. It uses the same
    ''' mbDismissing flag and CMF.Dismiss, so either checkbox can remove unpaid dismissal fees added
    ''' by the other.
    ''' </summary>
    Private Sub chkSchoolDismiss_CheckedChanged(sender As Object, e As EventArgs) Handles chkSchoolDismiss.CheckedChanged

        If IsDisposed OrElse Disposing OrElse mbLoading OrElse _Case Is Nothing Then Return

        Try
            mbDismissing = True
            SuspendLayout()

            Dim lCharge As cCaseCharge = Nothing
            Dim lCaseFee As cCaseFee = Nothing

            ' Applies the dismissal for each charge: original fees are deleted or waived, and a
            ' dismissal fee is added when the statute names one.
            If chkSchoolDismiss.Checked Then

                For lChargeIndex As Integer = _Case.CaseCharges.Count - 1 To 0 Step -1

                    lCharge = _Case.CaseCharges.Items(lChargeIndex)

                    If lCharge.CurrentPhaseStatute Is Nothing Then Continue For
                    If lCharge.CurrentPhaseStatute.StatuteFees.Count <= 0 Then Continue For

                    For Each lStatuteFee As cStatuteFee In lCharge.CurrentPhaseStatute.StatuteFees
                        ' A blank dismissal reason leads to deletion, but only for AddToCase fees;
                        ' otherwise the fee's disbursements are waived with that reason.
                        If lStatuteFee.DismissedWaivedReason.Trim.Length = 0 Then
                            If lStatuteFee.AddToCase Then
                                For lCFIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1
                                    lCaseFee = _Case.CaseFees.Items(lCFIndex)

                                    If lCaseFee.CaseChargeID <> lCharge.CaseChargeID Then Continue For
                                    If lCaseFee.FeeID <> lStatuteFee.FeeID Then Continue For
                                    If lCaseFee.Assessed = False Then Continue For
                                    If lCaseFee.AmountPaid <> 0 Then Continue For
                                    lCaseFee.Delete(True)
                                Next
                            End If
                        Else
                            For lCFIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1
                                lCaseFee = _Case.CaseFees.Items(lCFIndex)

                                If lCaseFee.CaseChargeID <> lCharge.CaseChargeID Then Continue For
                                If lCaseFee.FeeID <> lStatuteFee.FeeID Then Continue For
                                If lCaseFee.Assessed = False Then Continue For
                                If lCaseFee.AmountPaid <> 0 Then Continue For
                                lCaseFee.WaiveAllDisbursements(lStatuteFee.DismissedWaivedReason, False, True)
                            Next
                        End If

                        ' A dismissal fee is added and saved for each statute fee whose
                        ' DismissalFeeID is positive and found in Globals.Fees.
                        If lStatuteFee.DismissalFeeID > 0 AndAlso Globals.Fees.Contains(lStatuteFee.DismissalFeeID) Then
                            With _Case.CaseFees
                                lCaseFee = .AddCaseFee(lStatuteFee.DismissalFeeID, Nothing)
                                lCaseFee.CaseID = _Case.CaseID
                                _Case.CaseFees.Save()
                                lCaseFee.Assessed = True
                                lCaseFee.CaseChargeID = lCharge.CaseChargeID
                                lCaseFee.Save()
                                ' save disbursements
                                lCaseFee.CaseFeeDisbursements.Save()
                                CMF.Dismiss = True
                            End With
                        End If

                    Next

                Next lChargeIndex
            Else
                ' Undoes the dismissal: unpaid dismissal fees are deleted, the first waive on each
                ' original fee is reversed, and each charge is recomputed.
                For lChargeIndex As Integer = _Case.CaseCharges.Count - 1 To 0 Step -1

                    lCharge = _Case.CaseCharges.Items(lChargeIndex)

                    If lCharge.CurrentPhaseStatute IsNot Nothing Then

                        For lFeeIndex As Integer = _Case.CaseFees.Count - 1 To 0 Step -1

                            lCaseFee = _Case.CaseFees.Items(lFeeIndex)

                            If lCharge.CaseChargeID = lCaseFee.CaseChargeID Then
                                For Each lStatuteFee As cStatuteFee In lCharge.CurrentPhaseStatute.StatuteFees
                                    If lCaseFee.FeeID = lStatuteFee.DismissalFeeID Then
                                        ' An equal outstanding amount and total means no payment
                                        ' has been applied, so the dismissal fee can be removed.
                                        If lCaseFee.AmountOutstanding = lCaseFee.TotalFee Then
                                            lCaseFee.Delete(True)
                                            CMF.Dismiss = False
                                        End If
                                    ElseIf lCaseFee.FeeID = lStatuteFee.FeeID Then
                                        If lStatuteFee.DismissedWaivedReason <> String.Empty AndAlso lCaseFee.CaseFeeWaives.Count(False) > 0 Then
                                            lCaseFee.UndoWaiveRecord(lCaseFee.CaseFeeWaives.Items(0), True)
                                        End If
                                    End If

                                Next
                            End If

                        Next

                        ' Called for every charge that has a current phase statute, after its fees
                        ' have been processed.
                        lCharge.UpdateCaseFees(False, "")

                    End If

                Next lChargeIndex
            End If
        Finally

            ' Layout resumes and the control repaints before mbDismissing is cleared, whether or
            ' not an error occurred.
            ResumeLayout()
            Update()
            mbDismissing = False

        End Try

    End Sub

#End Region

End Class
