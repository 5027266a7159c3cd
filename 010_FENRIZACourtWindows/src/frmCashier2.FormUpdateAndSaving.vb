' Keeps the cashier window in step with the master financial object and handles saving, deleting
' and reopening transactions. Events from _MasterFinancial drive UpdateForm, Refactor and the
' removal of non-case fees. UpdateForm fills the summary labels from cMF and, in payment modes,
' restyles and refills the fgCases2 rows and their total labels. The save and delete paths change
' _transaction and its bond links in a set order, then start a new transaction or close the
' current one. SetControlsEnabled and SetAfterPostTransactionToolbar decide which inputs and
' toolbar items the cashier can use.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports GalsaLix

Partial Public Class frmCashier2
    Inherits FENRIZAForm

#Region "Private Methods"

    ''' <summary>
    ''' Each call swaps btnProblems between red text on black and black text on red, so repeated
    ''' calls make the button flash.
    ''' </summary>
    Private Sub FlashingButtons(ByVal sender As Object, ByVal e As EventArgs)
        If btnProblems.ForeColor = Color.Red Then
            btnProblems.ForeColor = Color.Black
            btnProblems.BackColor = Color.Red
        Else
            btnProblems.ForeColor = Color.Red
            btnProblems.BackColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' When the master financial raises Refactor, the whole receipt is rebuilt instead of only the
    ''' labels being refreshed.
    ''' </summary>
    Private Sub Refactor() Handles _MasterFinancial.Refactor
        UpdateReceipt()
    End Sub
    ''' <summary>A case's portion applied changed: once the case takes it, the payments are applied again and Post follows.</summary>
    Private Sub PortionAppliedChanged()
        ' BeginInvoke queues the totals and menu refresh to run on the UI thread after the current
        ' message finishes. It is skipped until the window handle exists, because BeginInvoke
        ' needs a handle.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub()
                                                                  UpdateTotals()
                                                                  UpdateMenu()
                                                              End Sub))
    End Sub
    ''' <summary>
    ''' Non-case fee controls in pnlNonCases are keyed by the CaseFeeID as text, so the removed
    ''' fee's control is found and dropped by that key; nothing happens if no such control exists.
    ''' </summary>
    Private Sub _MasterFinancial_NonCaseFeeRemoved(ByVal pcFeeThumb As FENRIZA.Court.Business.cFeeThumbnail, ByVal e As System.EventArgs) Handles _MasterFinancial.NonCaseFeeRemoved
        If pnlNonCases.Controls.ContainsKey(pcFeeThumb.CaseFeeID.ToString) Then
            pnlNonCases.Controls.RemoveByKey(pcFeeThumb.CaseFeeID.ToString)
        End If
    End Sub

    Private Sub UpdateForm() Handles _MasterFinancial.Update
        ' With no master financial there is nothing to show, and the labels keep their earlier
        ' values.
        If cMF Is Nothing Then Exit Sub

        lblTotalFees.Text = Format(cMF.TotalFees, "N")
        lblTotalPreviousPaid.Text = Format(cMF.TotalPreviousPaid, "N")
        lblAmountOutstanding.Text = Format(cMF.TotalAmountOutstanding(Globals), "N")

        lblPayTender.Text = Format(cMF.TotalTenderedPayments, "N")
        lblCasePayApplied.Text = Format(cMF.TotalCaseApplied, "N")

        Dim lOverage As Decimal = cMF.TotalOverage
        Dim lOverageFeeCode As String = String.Empty
        ' The overage fee code is added in parentheses only when there is a positive overage and
        ' at least one court type fee has the AppliedOverageFee special use; otherwise the label
        ' is cleared. For example, an overage of 5.00 with such a fee shows " (code)" next to
        ' 5.00.
        If lOverage > 0 Then
            If (From x As cCourtTypeFee In Globals.CourtTypeFees
                Where x.SpecialUseCode = SpecialUseCodes.AppliedOverageFee).ToList.Count > 0 Then
                lOverageFeeCode = String.Format(" ({0})", cMF.OverageFeeCode(Globals))
            End If
        End If
        lblOverageFee.Text = lOverageFeeCode
        lblOverage.Text = Format(lOverage, "N")
        ' The checkbox also stays visible when ApplyOverageAsRefund is already set, so a choice
        ' made earlier can still be seen and cleared after the overage falls to zero.
        If lOverage > 0 OrElse cMF.ApplyOverageAsRefund Then
            chkApplyOverageAsRefund.Visible = True
        Else
            chkApplyOverageAsRefund.Visible = False
        End If
        lblBalance.Text = Format(cMF.TotalBalance(Globals), "N")

        Dim lChangeDue As Decimal = cMF.TotalChange
        lblChangeDue.Text = Format(lChangeDue, "N")
        ' Positive change due is shown in red and offers the refund option; zero or negative
        ' change hides the option.
        If lChangeDue > 0 Then
            lblChangeDue.ForeColor = Color.Red
            chkApplyChangeAsRefund.Visible = True
        Else
            lblChangeDue.ForeColor = Color.Black
            chkApplyChangeAsRefund.Visible = False
        End If

        ' A ticked change-as-refund box is shown again even when no change is due, so the setting
        ' is never hidden while it is on.
        If chkApplyChangeAsRefund.Checked = True Then
            chkApplyChangeAsRefund.Visible = True
        End If
        Dim lRefund As Decimal = cMF.TotalRefund
        Dim lRefundFeeCode As String = String.Empty
        ' The refund fee code follows the same rule as the overage code: it needs a positive
        ' refund and a court type fee with the AppliedRefundFee special use.
        If lRefund > 0 Then
            If (From x As cCourtTypeFee In Globals.CourtTypeFees
                Where x.SpecialUseCode = SpecialUseCodes.AppliedRefundFee).ToList.Count > 0 Then
                lRefundFeeCode = String.Format(" ({0})", cMF.RefundFeeCode(Globals))
            End If
        End If
        lblRefundFee.Text = lRefundFeeCode
        lblRefundDue.Text = Format(cMF.TotalRefund, "N")
        If lRefund > 0 Then
            lblRefundDue.ForeColor = Color.Red
        Else
            lblRefundDue.ForeColor = Color.Black
        End If
        ' Key -1 of cMF holds the non-case part of the receipt. Total applied is the case-applied
        ' amount plus what was paid on that part; for example 150.00 applied to cases and 25.00
        ' non-case gives 175.00. Without that entry the three labels read 0.00.
        If cMF.ContainsKey(-1) Then
            lblNonCasePortion.Text = Format(cMF(-1).TotalPaidOnCase, "N")
            'Adding to account for items not on grid
            If pnlNonCases.Controls.ContainsKey("TOTAL") Then
                ' The TOTAL summary control in pnlNonCases has a child label lblFeeAmount, which
                ' is given the non-case fee total.
                Dim mlblFeeAmount As Control = pnlNonCases.Controls("TOTAL").Controls("lblFeeAmount")
                Dim lMF As cCaseMasterFinancial
                lMF = cMF(-1)
                CType(mlblFeeAmount, Label).Text = Format(lMF.TotalFees, "N")
            End If
            lblNonCaseFees.Text = Format(cMF(-1).TotalFees, "N")
            lblTotalApplied.Text = Format(cMF.TotalCaseApplied + cMF(-1).TotalPaidOnCase, "N")
        Else
            lblNonCasePortion.Text = "0.00"
            lblNonCaseFees.Text = "0.00"
            lblTotalApplied.Text = "0.00"
        End If
        ' The count is one less than the number of entries in cMF, so three entries show "Case
        ' Count:2".
        lblCaseCount.Text = String.Format("Case Count:{0}", cMF.Count - 1)

        ' Grid rows and their total labels are refreshed only while taking or posting a payment.
        If Mode = ReceiptMode.Payment OrElse Mode = ReceiptMode.PostingPayment Then
            'Update gridview data
            Try
                Dim llCaseRowID As Integer = -1

                Dim lCaseTotal As Decimal = 0
                Dim lNonCaseTotal As Decimal = 0
                Dim lNotAppliedTotal As Decimal = 0
                Dim lTotalAmount As Decimal = 0
                Dim lPaidOnCase As Decimal = 0

                ' The total labels are reset to $0.00 before the loop, so if the loop throws they
                ' show zero rather than old totals.
                lblCaseAmountTotal.Text = lCaseTotal.ToString("$#,##0.00")
                lblNonCaseTotal.Text = lNonCaseTotal.ToString("$#,##0.00")
                lblNotAppliedTotal.Text = lNotAppliedTotal.ToString("$#,##0.00")
                lblTotal.Text = lTotalAmount.ToString("$#,##0.00")

                ' Every entry in cMF is matched to its grid row by CaseID; only a row index above
                ' 0 is updated, so an entry with no row is skipped.
                For Each lMF As cCaseMasterFinancial In cMF
                    llCaseRowID = FindfgCases2RowIndex(lMF.CaseID)
                    If llCaseRowID > 0 Then
                        lPaidOnCase = lMF.TotalPaidOnCase
                        ' A case with global payments that has received less than the most it can
                        ' take is marked with the "Problem" style in columns 1 to 6. For example,
                        ' a maximum of 100.00 with 60.00 paid is flagged. Flagged rows leave their
                        ' amount cells unchanged and add nothing to the column totals.
                        If lPaidOnCase < lMF.MaxAmountCanPayOnCase AndAlso cMF.GlobalPayments.Count > 0 Then
                            fgCases2.SetCellStyle(llCaseRowID, 1, "Problem")
                            fgCases2.SetCellStyle(llCaseRowID, 2, "Problem")
                            fgCases2.SetCellStyle(llCaseRowID, 3, "Problem")
                            fgCases2.SetCellStyle(llCaseRowID, 4, "Problem")
                            fgCases2.SetCellStyle(llCaseRowID, 5, "Problem")
                            fgCases2.SetCellStyle(llCaseRowID, 6, "Problem")

                        Else
                            ' Rows that are not flagged go back to the alternating style by row
                            ' index: even rows use Alternate and odd rows use Normal.
                            If llCaseRowID Mod 2 = 0 Then
                                fgCases2.SetCellStyle(llCaseRowID, 1, fgCases2.Styles.Alternate)
                                fgCases2.SetCellStyle(llCaseRowID, 2, fgCases2.Styles.Alternate)
                                fgCases2.SetCellStyle(llCaseRowID, 3, fgCases2.Styles.Alternate)
                                fgCases2.SetCellStyle(llCaseRowID, 4, fgCases2.Styles.Alternate)
                                fgCases2.SetCellStyle(llCaseRowID, 5, fgCases2.Styles.Alternate)
                                fgCases2.SetCellStyle(llCaseRowID, 6, fgCases2.Styles.Alternate)
                            Else
                                fgCases2.SetCellStyle(llCaseRowID, 1, fgCases2.Styles.Normal)
                                fgCases2.SetCellStyle(llCaseRowID, 2, fgCases2.Styles.Normal)
                                fgCases2.SetCellStyle(llCaseRowID, 3, fgCases2.Styles.Normal)
                                fgCases2.SetCellStyle(llCaseRowID, 4, fgCases2.Styles.Normal)
                                fgCases2.SetCellStyle(llCaseRowID, 5, fgCases2.Styles.Normal)
                                fgCases2.SetCellStyle(llCaseRowID, 6, fgCases2.Styles.Normal)
                            End If
                            fgCases2.Rows(llCaseRowID).Item("NonCase") = Format(lMF.NonCase, "N2")
                            lNonCaseTotal = lNonCaseTotal + lMF.NonCase
                            fgCases2.Rows(llCaseRowID).Item("Amount") = Format(lMF.MaxAmountCanPayOnCase, "N2")
                            lCaseTotal = lCaseTotal + lMF.MaxAmountCanPayOnCase
                            ' NotApplied is the maximum less what was paid, and it is only worked
                            ' out once global payments exist. For example, 100.00 maximum and
                            ' 100.00 paid gives 0.00, while 120.00 paid gives -20.00. With no
                            ' global payments the cell shows 0.00 and adds nothing to the total.
                            If cMF.GlobalPayments.Count > 0 Then
                                fgCases2.Rows(llCaseRowID).Item("NotApplied") = Format(lMF.MaxAmountCanPayOnCase - lPaidOnCase, "N2")
                                lNotAppliedTotal = lNotAppliedTotal + (lMF.MaxAmountCanPayOnCase - lPaidOnCase)
                            Else
                                fgCases2.Rows(llCaseRowID).Item("NotApplied") = Format(0, "N2")
                            End If
                            ' The row total is the case maximum plus the non-case amount; for
                            ' example 100.00 plus 10.00 gives 110.00, and the same sum is added to
                            ' lTotalAmount.
                            fgCases2.Rows(llCaseRowID).Item("Total") = Format(lMF.MaxAmountCanPayOnCase + lMF.NonCase, "N2")
                            lTotalAmount = lTotalAmount + lMF.MaxAmountCanPayOnCase + lMF.NonCase
                        End If
                        'This is manually adding a fee only for partial pay
                        If lMF.ImportPartialPaymentFeeAdded Then
                            ' The PP fee marker is set for every matched row, flagged or not, and
                            ' is cleared when no partial-payment fee was added.
                            fgCases2.Rows(llCaseRowID).Item("PPFeeAdded") = "ADDED"
                        Else
                            fgCases2.Rows(llCaseRowID).Item("PPFeeAdded") = ""
                        End If

                    End If
                    ' The paid amount is reset before the next entry so one case's value cannot
                    ' carry into the next.
                    lPaidOnCase = 0
                Next
                lblCaseAmountTotal.Text = lCaseTotal.ToString("$#,##0.00")
                lblNonCaseTotal.Text = lNonCaseTotal.ToString("$#,##0.00")
                lblNotAppliedTotal.Text = lNotAppliedTotal.ToString("$#,##0.00")
                lblTotal.Text = lTotalAmount.ToString("$#,##0.00")

                Dim liWidthTally As Integer = 0
                Dim liSplitterTally As Integer = lblNonCaseFees.Top
                ' liWidthTally adds up the displayed width of each column from left to right, so
                ' each total label starts at the left edge of its column. For example, if the
                ' columns before NonCase are 50 and 80 wide, lblNonCaseTotal.Left becomes 130 and
                ' its width is the column's width plus 1.
                For i As Integer = 0 To fgCases2.Cols.Count - 1
                    Select Case fgCases2.Cols(i).Name
                        Case "NonCase"
                            lblNonCaseTotal.Left = liWidthTally
                            lblNonCaseTotal.Width = fgCases2.Cols(i).WidthDisplay + 1
                        Case "Amount"
                            lblCaseAmountTotal.Left = liWidthTally
                            lblCaseAmountTotal.Width = fgCases2.Cols(i).WidthDisplay + 1
                        Case "NotApplied"
                            lblNotAppliedTotal.Left = liWidthTally
                            lblNotAppliedTotal.Width = fgCases2.Cols(i).WidthDisplay + 1
                        Case "Total"
                            lblTotal.Left = liWidthTally
                            lblTotal.Width = fgCases2.Cols(i).WidthDisplay + 1
                    End Select
                    liWidthTally += fgCases2.Cols(i).WidthDisplay
                Next
                ' Invalidate followed by Update repaints the grid at once, so the new styles and
                ' values appear before control returns.
                fgCases2.Invalidate()
                fgCases2.Update()

            Finally
                ' The loading flag is cleared in Finally, so it ends up False whether or not the
                ' grid update throws.
                mbLoadingfgCases2 = False
            End Try
        End If
    End Sub
    Public Overrides Sub Refresh()
        ' The receipt is rebuilt and the payments are checked only when there is a master
        ' financial, at least one transaction case and the form is not in refund mode; the base
        ' Refresh always runs afterwards.
        If _MasterFinancial IsNot Nothing AndAlso _transactionCases IsNot Nothing AndAlso _transactionCases.Count > 0 AndAlso Mode <> ReceiptMode.Refund Then

            'Refresh Financial Summary to ensure current information as case may've been updated in case commands
            UpdateReceipt()

            'Validate transaction payments
            ValidateTransactionPayment()


        End If

        MyBase.Refresh()
    End Sub
    ''' <summary>Under Mono a dialog's enabling calls Refresh, which would show a posted receipt as new; the MDI child only repaints (as frmCaseInformation).</summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' For an MDI child the base handler is skipped, so the EnabledChanged event is not raised;
        ' Invalidate(True) repaints the form and all its child controls instead.
        If IsMdiChild Then Invalidate(True) Else MyBase.OnEnabledChanged(e)
    End Sub
    Private Sub OpenTransactionByNSFCheck()
        ' The search dialog returns either a case or a transaction. A positive CaseID starts a new
        ' transaction holding that case, and any other result opens the transaction by its
        ' TransactionID. Cancelling does nothing.
        Using lDialog As New frmSeacrhNSFCheck
            If lDialog.ShowDialog() = DialogResult.OK Then
                If lDialog.CaseID > 0 Then
                    StartNewTransaction(Nothing, True, True, 0)
                    AddCase(lDialog.CaseID, True)
                Else
                    OpenExistingTransactionByTransactionID(lDialog.TransactionID)
                End If
            End If
        End Using
    End Sub
    Private Sub AddFeeToCases()
        Dim mcCaseFee As cCaseFee

        Try
            Dim lCourtType As String = String.Empty
            ' The court type for the fee picker comes from entry 1 of _transactionCases and is
            ' left empty when there is no such entry.
            If _transactionCases.Count > 1 Then
                lCourtType = _transactionCases(1).CourtType.CourtType
            End If
            Using lForm As New frmAddFees(lCourtType)
                lForm.SelectionMode = frmAddFees.enumSelectionMode.Single
                If lForm.ShowDialog = DialogResult.OK Then
                    ' _addingfees stays True while fees are added and is cleared in Finally.
                    ' UpdateReceipt runs afterwards whether the dialog was cancelled, fees were
                    ' added or an error was shown.
                    _addingfees = True
                    For Each mcCaseFee In lForm.CaseFees
                        Dim I As Integer
                        Dim mcCaseFeeTarget As cCaseFee
                        ' Each chosen fee is added to every entry from index 1 up, and entry 0
                        ' gets none; with three entries, cases 1 and 2 each receive the fee. Each
                        ' new case fee is marked as assessed.
                        For I = 1 To _transactionCases.Count - 1
                            With _transactionCases(I)
                                mcCaseFeeTarget = .CaseFees.AddCaseFee(mcCaseFee.FeeID, Nothing)
                            End With
                            mcCaseFeeTarget.Assessed = True
                        Next

                    Next
                End If
            End Using

        Catch ex As Exception
            ShowError(ex)
        Finally
            _addingfees = False
            UpdateReceipt()
        End Try
    End Sub
    Private Sub DeleteSavedTransaction()
        Dim lResult As DialogResult

        If _transaction Is Nothing Then Exit Sub

        lResult = MessageBox.Show("Are you sure you wish to delete this transaction?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If lResult = DialogResult.No Then Exit Sub

        ' Only a transaction whose CashierDate is still Date.MinValue, meaning it has not been
        ' cashiered, may be deleted. A cashiered one gets a message and the method returns without
        ' closing anything.
        If _transaction.CashierDate = Date.MinValue Then
            'This has not yet been cashiered, so proceed with deleting it
            'Remove references to transaction to ensure users and other eligable to re-print
            cTransaction.RemoveReferencesFromtblCasebond(_transaction.TransactionID)
            ' Issued bonds are unassigned only when the NONCASE court type has a positive
            ' IssueBondsFeeID and this transaction has a detail with that fee. This mirrors the
            ' assignment made when the transaction is saved.
            If Globals.CourtTypes.GetByCourtType("NONCASE").IssueBondsFeeID > 0 AndAlso
                _transaction.TransactionDetails.GetByFeeID(Globals.CourtTypes.GetByCourtType("NONCASE").IssueBondsFeeID) IsNot Nothing Then
                cCaseBond.UnAssignTransactionIDForIssuedBonds(_transaction.TransactionID)
            End If
            _transaction.Delete(True)
        Else
            MessageBox.Show("This transaction has already been cashiered and cannot be deleted", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The transaction is closed only after a successful delete.
        CloseTransaction(True, False)
    End Sub
    Private Sub SaveTransactionForLaterUse()
        ' Saving needs a receipt name and the disposed-charges check to pass; either failure stops
        ' the method before anything is written.
        If txtReceiptName.Text.Length = 0 Then
            MessageBox.Show("Please enter the receipt name.", "Insufficient Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If CheckForDisposedCharges(True, "saved") = False Then Exit Sub
        Dim llstPendingTransactions As New List(Of Integer)
        Dim mcPendingTransactions As Text.StringBuilder
        'Check for this transaction being pending already
        mcPendingTransactions = CheckForExistingPendingTransactions(llstPendingTransactions)
        ' If other pending transactions hold these cases, the user may delete them all and go on,
        ' or answer No and stop the save.
        If mcPendingTransactions.Length > 0 Then
            mcPendingTransactions.AppendLine("Would you like to delete existing transaction(s)?")
            If MessageBox.Show(mcPendingTransactions.ToString, "Cannot Save Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Dim mcTransaction As cTransaction = Nothing
            ' One variable is reused: the previous transaction object is disposed before the next
            ' is created, and the last one is disposed after the loop. Each listed transaction is
            ' loaded by its id and then deleted.
            For i As Integer = 0 To llstPendingTransactions.Count - 1
                If mcTransaction IsNot Nothing Then mcTransaction.Dispose()
                mcTransaction = New cTransaction(Database, Globals)
                mcTransaction.Load(llstPendingTransactions(i))
                mcTransaction.Delete(True)
            Next
            If mcTransaction IsNot Nothing Then mcTransaction.Dispose()
        End If

        ' A transaction that exists only on screen gets a new object here, and its comment,
        ' payment location and refund reason are taken from the cTransaction held by the main
        ' container control.
        If _transaction Is Nothing Then
            'This was entered as a pending transaction, so we must now store it on the database
            _transaction = New cTransaction(Database, Globals)
            _transaction.Comment = _Comment
            _transaction.PaymentLocation = CType(CType(MainFenrizaContainerControl, FENRIZABaseSingleUC).ClassObject, cTransaction).PaymentLocation
            _transaction.RefundReason = CType(CType(MainFenrizaContainerControl, FENRIZABaseSingleUC).ClassObject, cTransaction).RefundReason

        End If
        ' The escrow account is set only when the picker's value converts to a positive integer;
        ' otherwise any existing value is kept.
        If CIntFromObj(pittEscrowAccount.Value) > 0 Then _transaction.EscrowAccountID = CIntFromObj(pittEscrowAccount.Value)
        'Next, load the base information about the transaction
        With _transaction
            .TransactionName = txtReceiptName.Text
            .Address1 = txtAddress1.Text
            .Address2 = txtAddress2.Text
            .City = txtCity.Text
            .State = txtState.Text
            .Zip = txtZip.Text
            'Now, assign the tally information
            _transaction.LoadFromMasterFinancial(cMF, False)
            ' The combo's party is used only when the transaction has no OBO party yet, so an
            ' existing one is never replaced.
            If _transaction.OBOCasePartyID = 0 AndAlso cboOBOCasePartyID.SelectedItem IsNot Nothing Then
                _transaction.OBOCasePartyID = CType(cboOBOCasePartyID.SelectedItem, cCashierParty).CasePartyID
            End If
            ' The transaction is saved with Saved status and Date.MinValue as its date;
            ' DeleteSavedTransaction treats a MinValue CashierDate as not cashiered.
            _transaction.SaveTransaction(False, eTransactionStatus.Saved, Date.MinValue)
            If Globals.CourtTypes.GetByCourtType("NONCASE").IssueBondsFeeID > 0 AndAlso
                _transaction.TransactionDetails.GetByFeeID(Globals.CourtTypes.GetByCourtType("NONCASE").IssueBondsFeeID) IsNot Nothing Then
                ' Bonds are linked after the save, under the same NONCASE IssueBondsFeeID test
                ' used in DeleteSavedTransaction.
                cCaseBond.AssignTransactionIDForIssuedBonds(_transaction.TransactionID)
            End If

            'Check to see if any case was disposed on this transaction
            If CurrentUser.Rights.CanAccess("AutoDisposeCase") = True Then
                For Each lCase As cCase In _transactionCases
                    ' With the AutoDisposeCase right, the user is asked about each saved case that
                    ' is still open and allowed to auto-dispose; only a Yes answer closes it.
                    If lCase.CaseID > 0 AndAlso lCase.IsClosed = False AndAlso lCase.CanAutoDispose = True Then
                        If MessageBox.Show("Do you want to close case " & lCase.ToString & "?", "Close Case?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            lCase.AutoDisposeCase(False, False, "", Nothing)
                        End If
                    End If
                Next
            End If
            If Globals.Settings.PromptForReceiptOnPendingTrans = True Then
                'Print Receipt
                If MessageBox.Show("Print Receipt?", "Print Receipt?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    _transaction.PrintReceipt()
                End If
            End If
            If Globals.Settings.DefaultPaymentLocation = True Then CreateOrUpdateCashierLocationPreference()

            Dim lcMsg As New System.Text.StringBuilder
            lcMsg.AppendLine("This transaction has been saved")
            lcMsg.AppendLine("Would you like to start a new transaction?")

            ' Yes starts a fresh transaction and moves focus to the party combo and the form; No
            ' closes the transaction and then the form.
            If MessageBox.Show(lcMsg.ToString(), "Action complete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                StartNewTransaction(Nothing, True, False, 0)
                cboFromCaseParty.Focus()
                Me.Focus()
            Else
                CloseTransaction(True, False)
                Me.Close()
            End If
        End With


    End Sub
    ''' <summary>
    ''' For each transaction case with a positive CaseID, this looks up a pending transaction that
    ''' already holds it. A match is reported unless it is the transaction now open. Each reported
    ''' case adds one line to the returned text, and each distinct transaction id is added to
    ''' plistTransactionIDs. For example, two cases pending on transaction 42 give two lines but one
    ''' id. The returned builder is empty when there are no conflicts.
    ''' </summary>
    Private Function CheckForExistingPendingTransactions(ByRef plistTransactionIDs As List(Of Integer)) As Text.StringBuilder
        Dim mcPendingCases As New Text.StringBuilder
        Dim llTransactionID As Integer = 0
        For i As Integer = 0 To _transactionCases.Count - 1
            If CType(_transactionCases(i), cCase).CaseID > 0 Then
                llTransactionID = cTransaction.CheckForExistingPendingTransaction(CType(_transactionCases(i), cCase).CaseID)
                If llTransactionID > 0 Then
                    If _transaction IsNot Nothing Then
                        If _transaction.TransactionID <> llTransactionID Then
                            mcPendingCases.AppendFormat("Case # {0} is already on a pending transaction (TransactionID = {1}).{2}",
                                                        CType(_transactionCases(i), cCase).CaseNumber, llTransactionID.ToString, ControlChars.Lf)
                            If Not plistTransactionIDs.Contains(llTransactionID) Then
                                plistTransactionIDs.Add(llTransactionID)
                            End If

                        Else
                            'We have the current transaction open, so don't throw an error message
                        End If
                    Else
                        'A new transaction is being added while the case is already pending, so report it
                        mcPendingCases.AppendFormat("Case # {0} is already on a pending transaction (TransactionID = {1}).{2}",
                                                        CType(_transactionCases(i), cCase).CaseNumber, llTransactionID.ToString, ControlChars.Lf)
                        If Not plistTransactionIDs.Contains(llTransactionID) Then
                            plistTransactionIDs.Add(llTransactionID)
                        End If

                    End If
                End If
                ' The found id is reset before the next case is checked.
                llTransactionID = 0
            End If

        Next


        Return mcPendingCases

    End Function
    Private Sub SetAfterPostTransactionToolbar()
        ' After a post, Edit depends on the ModifyTransaction right, and the viewing, printing and
        ' new-transaction commands are turned on.
        Me.btnEditTransaction.Enabled = Database.CurrentUser.Rights.CanAccess("ModifyTransaction")
        Me.btnPrintReceipt.Enabled = True
        Me.btnNew.Enabled = True
        Me.btnOpenExisting.Enabled = True
        Me.btnSearchNSF.Enabled = True
        Me.btnImages.Enabled = True
        Me.mnuInfo.Enabled = True
        Me.btnTransactionDetail.Enabled = True
        Me.btnPaymentImages.Enabled = True
        Me.btnOpenCase.Enabled = True
    End Sub
    Private Sub SetControlsEnabled(ByVal pEnabled As Boolean)
        ' The form takes focus before its input panels and case controls change state.
        Me.Focus()
        Me.pnlReceiptInfo.Enabled = pEnabled
        Me.ugbPayments.Enabled = pEnabled
        For Each lCaseDisplay As Control In pnlCases.Controls
            lCaseDisplay.Enabled = pEnabled
        Next
        For Each lCaseDisplay As Control In pnlNonCases.Controls
            lCaseDisplay.Enabled = pEnabled
        Next
        ' Disabling turns off every toolbar item, while enabling leaves each item to UpdateMenu
        ' instead of turning them all on.
        If pEnabled = False Then
            For Each lmenuItem As ToolStripItem In utmMain.Items
                lmenuItem.Enabled = pEnabled
            Next
        Else
            UpdateMenu()
        End If


    End Sub
#End Region

End Class
