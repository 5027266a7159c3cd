' Manages what goes onto a cashier receipt: adding cases, adding non-case fees, removing cases and
' fees, and opening an existing receipt or payment plan. Cases on the receipt live in
' _transactionCases. Their money lives in the master financial collection (_MasterFinancial /
' cMF), keyed by case ID, with key -1 holding fees not tied to a case. Their on-screen controls
' sit in pnlCases and pnlNonCases, keyed by the ID as a string. Most paths that change the receipt
' finish by calling UpdateReceipt. Default parties are read from the case at index 1, and a count
' of one is treated as having no case to take a party from.
Imports System.Text
Imports CourtControls
Imports FENRIZALib
Imports GalsaLix
Imports FENRIZA
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports CourtGlobal

Partial Public Class frmCashier2


    Inherits FENRIZAForm



    ''' <summary>
    ''' Returns True only when the case passed the active-process check and was appended to
    ''' _transactionCases. It returns False when the case is already on the receipt, cannot be
    ''' opened, or is sent to a payment-plan transaction instead. Cases rejected here are closed
    ''' without saving. With bUpdate set, UpdateReceipt runs on every path that reaches the end,
    ''' including the duplicate path.
    ''' </summary>
    Public Function AddCase(ByVal pCaseID As Integer, Optional ByVal bUpdate As Boolean = False) As Boolean
        Dim cfx As cCase = Nothing
        Dim valid As Boolean = False

        ' A case already on the receipt skips all checks and leaves valid False.
        If TransactionCasesContains(pCaseID) = False Then
            cfx = Globals.OpenGlobalCase(pCaseID)
            If cfx IsNot Nothing Then
                If cfx.CaseID > 0 Then
                    ' A pending case is accepted only if the user holds the right; without it the
                    ' case stays pending but is still added.
                    If cfx.CaseStatus = "PEND" Then
                        If CheckRights(cfx.ToBaseItem, "Accept Pending Case", "AcceptPendingCase") = True Then
                            cfx.AcceptPendingCase()
                        End If
                    End If
                    cfx.CaseHoldingAccounts.Refresh()
                End If
            End If
            If cfx IsNot Nothing Then
                ' The flags are OR-ed so that one case enabling hold or R/G money keeps it enabled
                ' for the whole receipt.
                HoldAccountsEnabled = HoldAccountsEnabled OrElse cfx.HoldAccountMoneyEnabled 'Dont want to set it to false.
                RGAccountsEnabled = RGAccountsEnabled OrElse cfx.RorGAccountMoneyEnabled 'Dont want to set it to false.
            Else
                Return False
            End If
            ' Payment-plan routing applies only to cashier, batch cashier and group receipts;
            ' other modes go straight to the active-process check.
            If Mode = ReceiptMode.Cashier OrElse Mode = ReceiptMode.BatchCashier OrElse Mode = ReceiptMode.Group Then
                If cfx.PaymentPlans.Count > 0 AndAlso cfx.PaymentPlans.TotalOutstandingOnAllPlans > 0 Then
                    ' The case owes money on plans, but the plan now on the receipt (if any) is
                    ' not one of them.
                    If cfx.PaymentPlans.Contains(PaymentPlanID) = False Then
                        ' With no plan open, the cashier is offered the case's plan. With a
                        ' different plan open, the case is refused further down.
                        If PaymentPlanID = 0 Then
                            If _OpenPaymentPlan Then 'if false then add the case without asking
                                Dim sMessage As New StringBuilder
                                If cfx.PaymentPlans.Count = 1 Then
                                    sMessage.AppendLine(String.Format("Case # {0} is part of payment plan # {1}", cfx.CaseNumber, cfx.PaymentPlans.Items(0).PaymentPlanID))
                                    sMessage.AppendLine("Would you like to open this payment plan?")
                                Else
                                    sMessage.AppendLine(String.Format("Case # {0} has payment plans", cfx.CaseNumber))
                                    sMessage.AppendLine("Would you like to open one of these payment plans?")
                                End If
                                ' The wording "payment plan" is swapped for the configurable label
                                ' text, lower-cased in the body and as-is in the caption.
                                sMessage.Replace("payment plan", lblReplacePaymentPlanWithThisText.Text.ToLower)
                                Dim sCaption As String = "Payment Plan Found"
                                sCaption = sCaption.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)

                                Dim bOpenPaymentPlan As DialogResult
                                ' PaymentPlanID is 0 in this branch, so in silent mode no dialog
                                ' is shown. The result keeps its default value and takes the "No"
                                ' path below.
                                If _PostSilent AndAlso PaymentPlanID > 0 Then
                                    bOpenPaymentPlan = DialogResult.Yes
                                ElseIf _PostSilent = False Then
                                    bOpenPaymentPlan = MessageBox.Show(sMessage.ToString, sCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                End If

                                ' A single plan is opened directly. The case itself is not added,
                                ' because StartNewTransactionForPaymentPlan takes over the
                                ' receipt.
                                If bOpenPaymentPlan = DialogResult.Yes Then
                                    If cfx.PaymentPlans.Count = 1 Then
                                        StartNewTransactionForPaymentPlan(cfx.PaymentPlans.Items(0), False)

                                        'This will close the case without saving.
                                        Globals.CloseGlobalCase(cfx, False)
                                        Return False
                                    End If
                                    ' With several plans the cashier picks one. Cancelling falls
                                    ' through and adds the case to the current receipt normally.
                                    If PaymentPlanID = 0 Then
                                        Dim fSelect As New frmSelectPaymentPlan(cfx.PaymentPlans)
                                        If fSelect.ShowDialog = DialogResult.OK Then
                                            StartNewTransactionForPaymentPlan(fSelect.SelectedPlan, False)
                                            'This will close the case without saving.
                                            Globals.CloseGlobalCase(cfx, False)
                                            Return False
                                        Else
                                            ' Clearing _OpenPaymentPlan stops the question for
                                            ' every later case added on this form.
                                            _OpenPaymentPlan = False
                                        End If
                                    End If

                                Else
                                    _OpenPaymentPlan = False
                                End If

                            End If
                        Else
                            ' The case belongs only to plans other than the open one, so it cannot
                            ' join this receipt.
                            Globals.CloseGlobalCase(cfx, False)
                            Return False
                        End If

                    ElseIf _PostSilent Then
                        Dim planCase As cCase = Nothing
                        cMF.PaymentPlan = cfx.PaymentPlans(PaymentPlanID)
                        For i As Integer = cMF.PaymentPlan.PaymentPlanCases.Count - 1 To 0 Step -1
                            If Not TransactionCasesContains(cMF.PaymentPlan.PaymentPlanCases.Items(i).CaseID) AndAlso cMF.PaymentPlan.PaymentPlanCases.Items(i).CaseID <> cfx.CaseID Then
                                planCase = Globals.OpenGlobalCase(cMF.PaymentPlan.PaymentPlanCases.Items(i).CaseID)
                                _transactionCases.Add(planCase)
                            End If
                        Next
                    ElseIf PaymentPlanID > 0 Then
                        'Can we check the amount the case holds and set the transaction amount.
                        Dim amount As Decimal = 0D

                        ' The amount owed comes from the plan's own fee list when it has one.
                        ' Otherwise it is the sum of this case's fees tagged with the plan; for
                        ' example, fees outstanding 30 and 20 on the plan give 50. If
                        ' cMF.PaymentPlan is Nothing, the amount stays 0 and the case is refused.
                        If cMF.PaymentPlan IsNot Nothing Then
                            If cMF.PaymentPlan.PaymentPlanCaseFees IsNot Nothing AndAlso cMF.PaymentPlan.PaymentPlanCaseFees.Count > 0 Then
                                amount = cMF.PaymentPlan.PaymentPlanCaseFees.TotalAmountOutstanding
                            Else
                                Dim feesOnPlan = From x As cCaseFee In cfx.CaseFees Where x.PaymentPlanID = PaymentPlanID
                                amount = feesOnPlan.Sum(Function(x) x.AmountOutstanding)
                            End If
                        End If

                        If amount > 0 Then
                            ' The owed amount is stored on the plan's entry for this case, if that
                            ' entry exists.
                            Dim pmfc As cPaymentPlanCase = (From x As cPaymentPlanCase In cMF.PaymentPlan.PaymentPlanCases Where x.CaseID = cfx.CaseID).FirstOrDefault

                            If pmfc IsNot Nothing Then
                                pmfc.MemoryAmountOwedOnPlan = amount
                            End If
                        Else
                            'The case does not contain enough Payment Plan money to add the case to this receipt.
                            Globals.CloseGlobalCase(cfx, False)
                            Return False
                        End If
                    End If

                Else
                    ' The case owes nothing on any plan, so it cannot be paid under the plan this
                    ' receipt was opened for.
                    If PaymentPlanID > 0 Then
                        'The case does not contain enough Payment Plan money to add the case to this receipt.
                        Globals.CloseGlobalCase(cfx, False)
                        Return False
                    End If
                End If

            End If
            ' An active process needs confirmation only on paying modes. Reversal, ReverseNPost
            ' and NPost add the case without asking, and silent posting always adds it.
            If cfx.ActiveProcess Then
                If Mode <> ReceiptMode.Reversal AndAlso Mode <> ReceiptMode.ReverseNPost AndAlso Mode <> ReceiptMode.NPost Then
                    If _PostSilent Then
                        'this will always add if the mode is silent
                        valid = True
                        _transactionCases.Add(cfx)
                    Else
                        Dim response As DialogResult = MessageBox.Show("There is an Active Process on this case, are you sure you want to pay?", "Active Process - Case # " & cfx.CaseNumber, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If response = DialogResult.Yes Then
                            valid = True
                            _transactionCases.Add(cfx)
                        Else
                            ' A declined case is closed and valid becomes False. Execution still
                            ' continues to the party check below.
                            Globals.CloseGlobalCase(cfx, False)
                            valid = False
                        End If
                    End If
                Else
                    valid = True
                    _transactionCases.Add(cfx)
                End If
            Else
                valid = True
                _transactionCases.Add(cfx)
            End If
            If valid Then
                ' These counts only drive the warnings shown below. By this point the case is
                ' already on the receipt whatever they find.
                Dim NoDisbursementsCount As Integer = 0
                Dim badRestitutionCount As Integer = 0
                For Each CaseFee As cCaseFee In cfx.CaseFees
                    ' A fee counts as lacking disbursements only if it is assessed, still owes
                    ' money, has never been paid, and has an empty disbursement list.
                    If CaseFee.Assessed AndAlso CaseFee.AmountOutstanding > 0 AndAlso CaseFee.AmountPaid = 0 AndAlso CaseFee.CaseFeeDisbursements.Count = 0 Then
                        NoDisbursementsCount = NoDisbursementsCount + 1
                    End If
                    ' An assessed, outstanding restitution fee missing either its restitution or
                    ' its restitution detail counts as badly set up.
                    If CaseFee.Assessed AndAlso CaseFee.AmountOutstanding > 0 AndAlso Globals.CourtTypes.IsRestitutionFee(CaseFee.FeeID) Then
                        If CaseFee.Restitution Is Nothing OrElse CaseFee.RestitutionDetail Is Nothing Then
                            'This casefee is not set up correctly, do not allow it to be posted.
                            badRestitutionCount = badRestitutionCount + 1
                        End If
                    End If
                Next

                Dim sMessage As StringBuilder
                ' Neither warning is shown for reversal, ReverseNPost or NPost receipts.
                If NoDisbursementsCount > 0 AndAlso Mode <> ReceiptMode.Reversal AndAlso Mode <> ReceiptMode.ReverseNPost AndAlso Mode <> ReceiptMode.NPost Then
                    sMessage = New StringBuilder
                    If NoDisbursementsCount > 1 Then
                        sMessage.AppendLine(String.Format("Case # {0} has casefees that do not have disbursements.", cfx.CaseNumber))
                        sMessage.AppendLine("Please recalulate these casefees.")
                    Else
                        sMessage.AppendLine(String.Format("Case # {0} has a casefee that does not have disbursements.", cfx.CaseNumber))
                        sMessage.AppendLine("Please recalulate this casefee.")
                    End If

                    MessageBox.Show(sMessage.ToString, "No Disbursements Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If badRestitutionCount > 0 AndAlso Mode <> ReceiptMode.Reversal AndAlso Mode <> ReceiptMode.ReverseNPost AndAlso Mode <> ReceiptMode.NPost Then
                    sMessage = New StringBuilder
                    sMessage.AppendLine(String.Format("Case# {0} has a restitution fee that is not set up properly.", cfx.CaseNumber))
                    sMessage.AppendLine("Please un-assess the restitution fee and delete it, then correct the restitution from the charges screen.")
                    sMessage.AppendLine("Make sure the restitution has a victim set up and a restitution amount owed to the victim.")
                    sMessage.AppendLine("When the restitution is corrected it will add the restitution fee back to the fees screen then it must be re-assessed.")

                    MessageBox.Show(sMessage.ToString, "Restitution Assessed Incorrectly", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
            ' Once the receipt holds two or more entries and no party is chosen, the party and
            ' on-behalf-of party default from the case just added. This is skipped for
            ' ReverseNPost, Debit, Credit and NPost.
            If _transactionCases.Count >= 2 Then
                If _transactionParty Is Nothing Then
                    If Mode <> ReceiptMode.ReverseNPost AndAlso Mode <> ReceiptMode.Debit AndAlso Mode <> ReceiptMode.Credit AndAlso Mode <> ReceiptMode.NPost Then
                        Call LoadPartyCombos()
                        _transactionParty = cfx.DefaultTransactionParty
                        cboOBOCasePartyID.SelectedItem = FindOBOCashierParty(cfx.DefaultTransactionOnBehalfOfParty)
                        Call UpdateReceiptParty(False)
                    End If
                End If
            End If

        End If
        If bUpdate Then
            Call UpdateReceipt()
        End If
        Return valid
    End Function

    ''' <summary>
    ''' Opens the case search in list mode with multi-select. Each selected case goes through
    ''' AddCase with update on, so the receipt is recalculated once per case. On a municipal system
    ''' with a case already at index 1, the search is pre-run by that case's first defendant.
    ''' ReturnOnOne is off, so the list still shows when there is a single match.
    ''' </summary>
    Private Sub OpenSearchCaseForm()
        Dim cCase As New frmSearchCase(Nothing)
        AddHandler cCase.ShowCases, AddressOf AddCasesToList
        If Globals.Settings.MuniSystem AndAlso Not _transactionCases Is Nothing AndAlso _transactionCases.Count > 1 Then
            Dim cp As cCaseParty = _transactionCases(1).FirstDefendant
            If Not cp Is Nothing AndAlso Not cp.Party Is Nothing Then
                cCase.AutoSearch = True
                cCase.AutoSearchType = frmSearchCase.CaseSearchType.Party
                cCase.PartyPIN = cp.PartyID
                cCase.ReturnOnOne = False
            End If
        End If
        cCase.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
        cCase.ListMode = True
        Using cCase
            If cCase.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                For Each i As Integer In cCase.SelectedCases
                    AddCase(i, True)
                Next
            End If
            ' The ShowCases handler is detached before the form is disposed at the end of the
            ' Using block.
            RemoveHandler cCase.ShowCases, AddressOf AddCasesToList
        End Using
    End Sub
    ''' <summary>
    ''' Adds fees not tied to a case to the -1 entry. UpdateReceipt is called once at the end, and
    ''' only if at least one fee was actually added.
    ''' </summary>
    Private Sub OpenFeesForm()
        Dim cf As cFeeThumbnail = Nothing
        Dim AddedFee As Boolean = False

        Using fNewFees As New frmAddFees("NONCASE")
            If fNewFees.ShowDialog = DialogResult.OK AndAlso fNewFees.CaseFees.Count > 0 Then
                For Each ccf As cCaseFee In fNewFees.CaseFees
                    ' Each fee is recalculated at quantity 1 and its total becomes the temporary
                    ' base amount before the thumbnail is built. The temporaries are reset again
                    ' after the fee is handled.
                    ccf.Fee.ResetTemps()
                    ccf.Fee.TempQuantity = 1
                    ccf.Recalculate(Nothing, "")
                    ccf.Fee.TempFeeBaseAmount = ccf.TotalFee
                    ccf.Fee.ReCalculateTemps(0)
                    cf = New cFeeThumbnail(ccf.Fee, -1D, False)
                    ' An escrow deposit fee needs an escrow account chosen on the form; without
                    ' one, this fee is skipped and the loop moves to the next.
                    If Globals.CourtTypes.IsEscrowDepositFee(cf.FeeID) Then 'only set escrow account on escrow fee increases.
                        Dim lEscrowAccountID As Integer = FENRIZALib.Conversion.CIntFromObj(pittEscrowAccount.Value)
                        If lEscrowAccountID > 0 Then
                            cf.EscrowAccountID = lEscrowAccountID
                        Else
                            MessageBox.Show("Please select an escrow account before adding this fee.", "No Escrow Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Continue For
                        End If
                    End If
                    ' A fee with AllowMultiple False is always appended. One with AllowMultiple
                    ' True is appended only if the -1 entry lacks that fee ID; otherwise the
                    ' cashier is told to raise the existing quantity. After each append,
                    ' MaxAmountCanPayOnCase is reset to the entry's total outstanding.
                    If cf.AllowMultiple = False Then
                        _MasterFinancial(-1).Fees.AddItem(cf)
                        _MasterFinancial(-1).MaxAmountCanPayOnCase = _MasterFinancial(-1).Fees.TotalAmountOustanding
                        AddedFee = True
                    Else
                        If _MasterFinancial(-1).ContainsFee(cf.FeeID) = False Then
                            _MasterFinancial(-1).Fees.AddItem(cf)
                            _MasterFinancial(-1).MaxAmountCanPayOnCase = _MasterFinancial(-1).Fees.TotalAmountOustanding
                            AddedFee = True
                        Else
                            Dim sMessage As New StringBuilder
                            sMessage.Append("Fee " & ccf.Fee.FeeCode & " is marked as allow multiple." & vbLf)
                            sMessage.Append("Please increase the quantity on the existing fee by the desired amount." & vbLf)
                            sMessage.Append("This fee will not be duplicated.")
                            MessageBox.Show(sMessage.ToString, "Fee Already Present " & ccf.Fee.FeeCode, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End If
                    ccf.Fee.ResetTemps()
                Next

                If AddedFee Then Call UpdateReceipt()
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Raised by a case control, with the case's financial object as sender. Tears down the
    ''' control, the case's fees, the saved transaction rows and the party defaults, then
    ''' recalculates the receipt.
    ''' </summary>
    Private Sub RemoveCase(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lCaseID As Integer = CType(sender, cCaseMasterFinancial).CaseID
        Dim ctl As ucRecieptCase = CType(pnlCases.Controls(lCaseID.ToString), ucRecieptCase)
        ' Every handler attached to the control is detached before disposal, so the disposed
        ' control no longer calls back into this form.
        RemoveHandler ctl.RemoveCase, AddressOf RemoveCase
        RemoveHandler ctl.PartialPaymentFeeAdded, AddressOf PrintPartialPaymentAgreementIfNecessary
        RemoveHandler ctl.AffidavitPaymentFeeAdded, AddressOf PrintAffidavitAgreementIfNecessary
        RemoveHandler ctl.ExtensionFeeAdded, AddressOf PrintExtensionAgreementIfNecessary
        RemoveHandler ctl.PartialPaymentFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
        RemoveHandler ctl.AffidavitFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
        RemoveHandler ctl.ExtensionFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
        ctl.Dispose()
        pnlCases.Controls.RemoveByKey(lCaseID.ToString)
        pnlCases.Invalidate()

        Dim reloadOBO As Boolean = False

        If cMF.ContainsKey(lCaseID) Then

            ' Controls for the case's own fees and for non-case fees linked to it are removed from
            ' pnlNonCases. A linked fee is one whose CaseID or RelatedParentObjectCaseID matches.
            For Each ci As cFeeThumbnail In cMF(lCaseID).Fees
                pnlNonCases.Controls.RemoveByKey(ci.CaseFeeID.ToString)
            Next

            ' Matches are collected first and removed afterwards, so the Fees collection is not
            ' changed while it is being enumerated.
            Dim rl As New List(Of cFeeThumbnail)
            For Each i As cFeeThumbnail In cMF(-1).Fees
                If i.RelatedParentObjectCaseID = lCaseID Then
                    pnlNonCases.Controls.RemoveByKey(i.CaseFeeID.ToString)
                    rl.Add(i)
                ElseIf i.CaseID = lCaseID Then
                    pnlNonCases.Controls.RemoveByKey(i.CaseFeeID.ToString)
                    rl.Add(i)
                End If
            Next
            For Each i As cFeeThumbnail In rl
                cMF(-1).Fees.Remove(i.CaseFeeID)
            Next

            _MasterFinancial.RemoveCase(lCaseID)

            Dim c As cCase = Nothing
            ' The loop runs backwards so RemoveAt does not shift entries still to be visited. Fees
            ' are saved explicitly before the case is closed without saving. Removing the entry at
            ' index 1 means the default party came from this case, so it must be reloaded.
            For i As Integer = _transactionCases.Count - 1 To 0 Step -1
                c = _transactionCases(i)
                If c.CaseID = lCaseID Then
                    If i = 1 Then reloadOBO = True
                    c.CaseFees.Save()
                    Globals.CloseGlobalCase(c, False)
                    _transactionCases.RemoveAt(i)
                End If
            Next
            c = Nothing
        End If

        ' On an already saved receipt, the history is kept rather than deleted. Transaction-case
        ' rows have their case ID negated (1234 becomes -1234). Detail rows are stamped with the
        ' database time and the current user as removed from the receipt.
        If _transaction IsNot Nothing AndAlso _transaction.eStatus = eTransactionStatus.Saved Then
            For Each ctc As cTransactionCase In _transaction.TransactionCases
                If ctc.CaseID = lCaseID Then
                    ctc.CaseID = lCaseID * -1
                    ctc.Save()
                End If
            Next
            _transaction.TransactionCases.Refresh()
            Dim dt As Date = Database.GetCurrentDateTime
            For Each td As cTransactionDetail In _transaction.TransactionDetails
                If td.CaseID = lCaseID Then
                    td.RemovedFromReceiptDate = dt
                    td.RemovedFromReceiptPartyID = CurrentUser.PartyID
                    td.Save()
                End If
            Next
            _transaction.TransactionDetails.Refresh()
        End If

        ' With one entry left there is no case to take a party from, so the party is cleared. If
        ' the case at index 1 was removed and others remain, defaults come from the new index 1.
        If _transactionCases.Count = 1 Then
            _transactionParty = Nothing
            Call LoadPartyCombos()
        ElseIf reloadOBO AndAlso _transactionCases.Count > 1 Then
            Call LoadPartyCombos()
            _transactionParty = _transactionCases(1).DefaultTransactionParty
            cboOBOCasePartyID.SelectedItem = FindOBOCashierParty(_transactionCases(1).DefaultTransactionOnBehalfOfParty)
        End If
        Call UpdateReceiptParty(False)
        Call UpdateReceipt()
    End Sub
    ''' <summary>
    ''' Acts only when the thumbnail is in the -1 entry. In Debit mode the fee, and any saved detail
    ''' row behind it, is voided and marked removed using the edit date and edit party.
    ''' </summary>
    Private Sub RemoveFee(ByVal sender As cFeeThumbnail, ByVal pbSilent As Boolean)

        If cMF.ContainsKey(-1) AndAlso cMF(-1).Fees.Contains(sender) Then
            If Mode = ReceiptMode.Debit Then
                sender.VoidDate = EditTransactionDate

                If sender.TransactionDetailID > 0 Then
                    With _transaction.TransactionDetails(sender.TransactionDetailID)
                        .VoidDate = EditTransactionDate
                        .VoidByUserID = EditTransactionPartyID
                        .RemovedFromReceiptDate = EditTransactionDate
                        .RemovedFromReceiptPartyID = EditTransactionPartyID
                        .Save()
                    End With
                End If

            End If
            _MasterFinancial(-1).RemoveNonCaseFee(sender)

            If pnlNonCases.Controls.ContainsKey(sender.CaseFeeID.ToString) Then
                pnlNonCases.Controls.RemoveByKey(sender.CaseFeeID.ToString)
                pnlNonCases.Invalidate()
            End If
            ' Silent removal only refreshes the form. UpdateReceipt is left for the caller.
            If pbSilent = False Then
                'pbSilent is true when we are reversing the whole receipt and we do not want to update the receipt below
                'because we will need it in order to reverse the transaction in NULL balancing and goodfaith.
                Call UpdateReceipt()
            Else
                UpdateForm()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks backwards because each RemoveFee call deletes from the same collection. Removal is
    ''' silent, so the receipt totals are not recalculated here.
    ''' </summary>
    Public Sub RemoveAllNonCaseFees()
        Dim sf As cFeeThumbnail = Nothing
        For i As Integer = cMF(-1).Fees.Count - 1 To 0 Step -1
            sf = cMF(-1).Fees.ItemByIndex(i)
            RemoveFee(sf, True)
        Next
    End Sub
    ''' <summary>
    ''' The open dialog yields either a transaction ID or a payment-plan ID. A transaction ID wins;
    ''' a plan is loaded and started as a new transaction. If neither is chosen, including on
    ''' cancel, the current transaction is closed.
    ''' </summary>
    Private Sub OpenReceipt()

        Try
            Dim lTransactionID As Integer = 0
            Dim lPaymentPlanID As Integer = 0
            Using oOpenTransaction As New frmOpenReceipt
                If oOpenTransaction.ShowDialog = DialogResult.OK Then
                    If oOpenTransaction.RecordType = frmOpenReceipt.eRecordType.Transaction Then
                        lTransactionID = oOpenTransaction.TransactionID
                    Else
                        lPaymentPlanID = oOpenTransaction.PaymentPlanID
                    End If
                End If
            End Using
            If lTransactionID > 0 Then
                Call OpenExistingTransactionByTransactionID(lTransactionID)
            Else
                If lPaymentPlanID > 0 Then
                    Dim ppx As New cPaymentPlan(CourtGlobal.Database, Globals)
                    ppx.Load(lPaymentPlanID)

                    StartNewTransactionForPaymentPlan(ppx, True)
                Else
                    Call CloseTransaction(True, True)
                End If
            End If
            ' The button is re-enabled at the end of the Try block, so an exception skips this and
            ' goes to the error display.
            btnOpenExisting.Enabled = True
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class
