' Manages the cashier form's transaction lifecycle: it resets the screen and the shared financial
' state, starts a fresh transaction (empty, seeded with one case, or built from a payment plan),
' and resolves a receipt number to an existing transaction. CloseTransaction is the gate for
' everything else, because the start routines rebuild state only when it returns True. The
' routines share the form's cMF, _transactionCases, _transaction, Mode and PaymentPlanID, and Mode
' decides whether a close prompts the user, refuses, or resets directly.
Imports System.IO
Imports FENRIZA.Court.Windows.SharedClasses

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Methods "

    ''' <summary>
    ''' Closes existing transaction and starts a new one for the payment plans parties
    ''' </summary>
    Private Sub StartNewTransactionForPaymentPlan(ByVal pPaymentPlan As FENRIZA.Court.Business.cPaymentPlan, Optional ByVal pbShowCloseMessage As Boolean = True)
        ' Passes True so the open transaction is disposed; pbShowCloseMessage only controls
        ' whether the in-progress prompt can appear.
        If CloseTransaction(True, pbShowCloseMessage) Then
            ' A plan with no current status is not blocked here; only a status whose AllowPayment
            ' is False stops it.
            If pPaymentPlan IsNot Nothing AndAlso pPaymentPlan.CurrentStatus IsNot Nothing AndAlso pPaymentPlan.CurrentStatus.AllowPayment = False Then
                'dont allow the payment plan to be cashiered because the status does not allow a payment.
                Dim message As New System.Text.StringBuilder
                message.AppendFormat("Payment Plan# {0} has a status of {1} and cannot accept a payment.", pPaymentPlan.PaymentPlanID, pPaymentPlan.CurrentStatus.Status)
                MessageBox.Show(message.ToString(), "Cannot Cashier Payment Plan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The transaction has already been closed by the call above, so returning here
                ' leaves the screen in its cleared state with this flag set.
                _immediateClose = True
                Return
            End If

            ' This calls CloseTransaction a second time, but Mode is now Close, so that call skips
            ' every prompt and goes straight to the reset before re-initializing the screen in
            ' Init mode. It also sets PaymentPlanID to 0, which the next line overwrites.
            StartNewTransaction()
            PaymentPlanID = pPaymentPlan.PaymentPlanID

            ' Assigned after StartNewTransaction because the close inside it sets cMF.PaymentPlan
            ' to Nothing.
            cMF.PaymentPlan = pPaymentPlan

            'Go Backwards so the first one at the top will have focus, so that listener works
            For planCaseIndex As Integer = cMF.PaymentPlan.PaymentPlanCases.Count() - 1 To 0 Step -1
                ' Walks the cases from last to first. With three plan cases the indices are 2, 1,
                ' 0, so the first case is added last.
                AddCase(cMF.PaymentPlan.PaymentPlanCases.Items(planCaseIndex).CaseID, False)
            Next

            ' The receipt is refreshed once, after all plan cases are on the form.
            UpdateReceipt()

            'this will get recalculated when we apply payment
            pittEscrowAccount.Value = 0

            'apply payments
            cMF.ApplyPayments(Globals, True, False, False)

        End If
    End Sub
    ''' <summary>
    ''' ElementData is expected as two pipe-separated parts, and the second part is the lookup code.
    ''' "X|MAIN" gives the code "MAIN", looked up in the CashierPaymentLocations group. "A|B|C" or a
    ''' value with no pipe does not give exactly two parts and changes nothing. If the code is not
    ''' found, the field keeps its previous value.
    ''' </summary>
    Private Sub PrePopulateDefaultPaymentLocation()
        Dim pref As FENRIZA.Court.Business.cUserPreference = Globals.UserPreferences.GetCurrentDefaultCashierLocation()
        If pref IsNot Nothing AndAlso pref.ElementData IsNot Nothing Then

            Dim parts() As String = pref.ElementData.Split(CChar("|"))
            If parts IsNot Nothing AndAlso parts.Length = 2 Then
                Dim lookupCode As String = parts(1)

                Dim paymentlocs As FENRIZA.Court.Business.cLookup = Globals.Lookups.GetByCodeLookupGroup(lookupCode, "CashierPaymentLocations")
                If paymentlocs IsNot Nothing Then
                    ' The text box shows the description, while PaymentLocation holds the code
                    ' that goes with it.
                    PaymentLocFenrizaTranslatedTextBox.Text = paymentlocs.Description
                    Me.PaymentLocation = paymentlocs.Code
                    paymentlocs = Nothing
                End If
                For Each part As String In parts
                Next
                parts = Nothing
            End If
            pref = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Clears Transaction Data creating a window of opportunity
    ''' </summary>
    ''' <remarks>Can be called internally or from cashier.</remarks>
    Private Sub StartNewTransaction(Optional ByVal pcCase As FENRIZA.Court.Business.cCase = Nothing, Optional ByVal pbDisposeTransaction As Boolean = True, Optional ByVal pbShowMessage As Boolean = True, Optional ByVal OpenPaymentPlanID As Integer = 0)
        ' Focus moves before the close is attempted, so it moves even if the close is refused.
        cboFromCaseParty.Focus()
        'this will close the current opened transaction, delete its parties and zero it out so it's ready for another transaction 
        If CloseTransaction(pbDisposeTransaction, pbShowMessage) Then
            ' OpenPaymentPlanID defaults to 0, so a plain start clears any plan link left by the
            ' close.
            Me.PaymentPlanID = OpenPaymentPlanID
            ' Layout is suspended so the visibility changes below are laid out once, at
            ' ResumeLayout.
            Call Me.SuspendLayout()
            ' Init mode means a later close counts the transaction as in progress only when it has
            ' more than one case or has non-case fees.
            Mode = FENRIZA.Court.Business.ReceiptMode.Init
            SplitContainer1.Visible = True
            Me.UgbImport.Visible = False
            EnableTextBoxes(False)
            Me.ugbReceiptInfo.Visible = True
            Me.ugbCaseFees.Visible = True
            Me.ugbNonCaseFees.Visible = True
            Me.ugbPayments.Visible = True
            UpdateTotals()
            UpdateMenu()
            If pcCase IsNot Nothing Then
                AddCase(pcCase.CaseID, True)
            End If
            ' Without a seed case, both party combo boxes lose their data sources.
            If pcCase Is Nothing Then
                cboFromCaseParty.DataSource = Nothing
                cboOBOCasePartyID.DataSource = Nothing
            End If
            SetControlsEnabled(True)
            Call Me.ResumeLayout()

            If Globals.Settings.DefaultPaymentLocation Then
                PrePopulateDefaultPaymentLocation()
            End If
        End If

        ' These two steps run whether or not the close succeeded, so a refused close still zeroes
        ' escrow and reapplies payments to the transaction that stays open.
        pittEscrowAccount.Value = 0
        cMF.ApplyPayments(Globals, True, False, False)
    End Sub
    ''' <summary>
    ''' Checks to see if there is a Transaction open and if it should be terminated early.
    ''' </summary>
    ''' <returns>is it ok to remove the data</returns>
    ''' <remarks>Must be called in a reasonable location.</remarks>
    Private Function CloseTransaction(Optional ByVal pbDisposeTransaction As Boolean = True, Optional ByVal pbShowCloseMessage As Boolean = True) As Boolean
        ' Starts True, so modes other than Init, Pending, Norm and Hosp (such as Close) reset
        ' without a prompt.
        Dim CloseOK As Boolean = True
        If (Me.Mode = FENRIZA.Court.Business.ReceiptMode.Init) OrElse (Me.Mode = FENRIZA.Court.Business.ReceiptMode.Pending) Then
            ' Index 0 of _transactionCases survives every close, because removal stops at index 1.
            ' A single case with no fees in the -1 non-case entry is therefore not "in progress"
            ' and closes silently.
            If (_transactionCases IsNot Nothing AndAlso _transactionCases.Count > 1) OrElse
                (_MasterFinancial IsNot Nothing AndAlso _MasterFinancial.ContainsKey(-1) AndAlso _MasterFinancial(-1).Fees IsNot Nothing AndAlso _MasterFinancial(-1).Fees.Count > 0) Then
                'active transaction in process, issue warning that things will be lost
                If _PostSilent OrElse Not pbShowCloseMessage OrElse MessageBox.Show("Transaction in progress, Are you sure?", "Transaction in progress", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    CloseOK = True
                    ' Only payments with a RealPaymentID above 0 exist in storage. If a stored
                    ' payment is not yet tied to a transaction (TransactionID 0 or less), it is
                    ' deleted together with its attached documents. Payments that exist only in
                    ' memory are discarded later with GlobalPayments.
                    For Each lPayment As FENRIZA.Court.Business.cPayment In cMF.GlobalPayments
                        If lPayment.RealPaymentID > 0 Then
                            Dim lTransactionPayment As New FENRIZA.Court.Business.cTransactionPayment(Database, Globals)
                            lTransactionPayment.Load(lPayment.RealPaymentID)
                            If lTransactionPayment.TransactionID <= 0 Then
                                If lTransactionPayment.Documents(0).Count() > 0 Then
                                    ' make sure we delete any attached files
                                    For Each lDoc As FENRIZA.Court.Business.cDocument In lTransactionPayment.Documents(0)
                                        lDoc.Delete(False)
                                    Next
                                    ' Saving the collection persists the Delete(False) marks set
                                    ' on each document.
                                    lTransactionPayment.Documents(0).Save()
                                End If
                                lTransactionPayment.Delete(False)
                                ' Save after Delete(False) is what writes the removal.
                                lTransactionPayment.Save()
                            End If
                            lTransactionPayment.Dispose()

                        End If

                    Next

                Else
                    ' The user answered No, so nothing below runs and the caller keeps the current
                    ' transaction.
                    CloseOK = False
                End If
            End If
        ElseIf (Me.Mode = FENRIZA.Court.Business.ReceiptMode.Norm) OrElse (Me.Mode = FENRIZA.Court.Business.ReceiptMode.Hosp) Then
            ' In Norm or Hosp mode, only _PostSilent allows a close without posting. In that case
            ' CloseOK stays True.
            If Not _PostSilent Then
                MessageBox.Show("You must post this transaction before you can close this screen or move to a different/new transaction.")
                CloseOK = False
            End If
        End If

        If CloseOK Then
            Call SuspendLayout()

            HoldAccountsEnabled = False
            _CreateBySet = False
            Me.btnPendingTransactionCreatedBy.Text = String.Empty
            Me.PaymentPlanID = 0
            ' The form's open-payment-plan flag is set back to True at every reset.
            _OpenPaymentPlan = True
            Me.UgbImport.Visible = False
            Me.ugbReceiptInfo.Visible = False
            Me.ugbCaseFees.Visible = False
            Me.ugbNonCaseFees.Visible = False
            Me.ugbPayments.Visible = False


            ' Errors in the cMF cleanup are only logged, and the rest of the reset continues.
            Try
                If cMF IsNot Nothing Then
                    ' Key -1 holds the non-case fees. It is either emptied or created from a
                    ' placeholder case with CaseID -1. That placeholder is made once and kept in
                    ' _NonCase, so later code finds a -1 entry.
                    If cMF.Contains(-1) Then
                        ' The fees are disposed before they are removed from the collection.
                        cMF(-1).Fees.Dispose()
                        cMF(-1).Fees.Clear()
                    Else
                        If _NonCase Is Nothing Then
                            _NonCase = New FENRIZA.Court.Business.cCase(Database, Globals)
                            _NonCase.CaseID = -1
                        End If
                        cMF.AddCase(_NonCase)
                    End If

                    If cMF.GlobalPayments IsNot Nothing Then
                        ' Payments are disposed before being cleared; a missing collection is
                        ' replaced with a new empty one.
                        cMF.GlobalPayments.DisposePayments()
                        cMF.GlobalPayments.Clear()
                    Else
                        cMF.GlobalPayments = New FENRIZA.Court.Business.cPayments(Globals, 0)
                    End If

                    If cMF.PaymentPlan IsNot Nothing Then
                        cMF.PaymentPlan = Nothing
                    End If
                    cMF.CloseCases()
                End If
                _Comment = String.Empty
            Catch ex As Exception
                LogMessage(ex.Message, ex, TraceEventType.Error, False)
            End Try

            ' Mode still holds the pre-close value here, because it is set to Close only after the
            ' cases are closed.
            If Mode = FENRIZA.Court.Business.ReceiptMode.Pending OrElse Mode = FENRIZA.Court.Business.ReceiptMode.DocImport Then
                Using lProgress As New frmProgress
                    ' The form's progress events are wired to the progress window only for this
                    ' loop and are unhooked before the window is disposed.
                    AddHandler UpdateMessage, AddressOf lProgress.ChangeMessage
                    AddHandler UpdateProgress, AddressOf lProgress.Increment
                    AddHandler RestartProgress, AddressOf lProgress.StartProgress
                    lProgress.Show()
                    Dim total As Integer = _transactionCases.Count - 1
                    Dim current As Integer = 0
                    RaiseEvent RestartProgress("Closing Cases.....", total, 0)
                    For Each lCase As FENRIZA.Court.Business.cCase In _transactionCases
                        current += 1
                        RaiseEvent UpdateProgress(1)
                        RaiseEvent UpdateMessage(String.Format("Now Closing {0} of {1} cases...", current, _transactionCases.Count))
                        Globals.CloseGlobalCase(lCase, False)
                    Next
                    lProgress.Close()
                    RemoveHandler UpdateProgress, AddressOf lProgress.Increment
                    RemoveHandler RestartProgress, AddressOf lProgress.StartProgress
                    RemoveHandler UpdateMessage, AddressOf lProgress.ChangeMessage
                End Using

                ' The case grid is cut back to one row.
                fgCases2.Rows.Count = 1
            Else

                If _transactionCases IsNot Nothing Then
                    For Each lCase As FENRIZA.Court.Business.cCase In _transactionCases  ' This removes any Hold Accounts if any were added
                        Globals.CloseGlobalCase(lCase, False)
                    Next

                End If

            End If
            ' Setting Close makes a repeat call to CloseTransaction skip the prompts and the
            ' posting check.
            Mode = FENRIZA.Court.Business.ReceiptMode.Close

            ' Remove any cases that were added
            If _transactionCases IsNot Nothing Then
                ' Runs down to index 1 and saves each case before removing it. With three cases it
                ' saves and removes index 2, then index 1, and keeps index 0.
                For RemArrayIdx As Integer = _transactionCases.Count - 1 To 1 Step -1
                    _transactionCases(RemArrayIdx).Save()
                    _transactionCases.RemoveAt(RemArrayIdx)
                Next
            End If

            _transactionParty = Nothing
            ' The transaction is kept when pbDisposeTransaction is False. It is unlocked only if
            ' the current user holds the lock, and it is disposed either way.
            If pbDisposeTransaction Then
                If _transaction IsNot Nothing Then
                    If _transaction.LockByUserID = CourtGlobal.CurrentUser.PartyID Then
                        _transaction.UnLockTransaction()
                    End If
                    _transaction.Dispose()
                    _transaction = Nothing
                End If
            End If


            If _reportStream IsNot Nothing Then
                _reportStream.Dispose()
            End If
            _reportStream = Nothing

            Clear_pnlCases()

            ' Removes every non-case panel control except the one named pnlnoncasefooter, compared
            ' without regard to case. Walking backwards keeps the remaining indices valid during
            ' removal.
            For RemIdx As Integer = pnlNonCases.Controls.Count - 1 To 0 Step -1
                If String.Compare(pnlNonCases.Controls(RemIdx).Name, "pnlnoncasefooter", True) <> 0 Then
                    pnlNonCases.Controls.RemoveAt(RemIdx)
                End If
            Next
            ' Each bond case is closed globally before it is removed from the list.
            For x As Integer = listCaseBondCases.Count - 1 To 0 Step -1
                Globals.CloseGlobalCase(listCaseBondCases(x), False)
                listCaseBondCases.RemoveAt(x)
            Next
            listCaseBondCases.Clear()

            ImportDocument = Nothing
            ImportFile = Nothing
            ' The display refreshes run after all the state is cleared, so they draw an empty
            ' transaction.
            UpdatePayments()
            UpdateReceipt()
            UpdateReceiptParty(True)
            UpdateForm()
            chkApplyChangeAsRefund.Checked = False
            chkApplyChangeAsRefund.Visible = False
            chkApplyOverageAsRefund.Checked = False
            chkApplyOverageAsRefund.Visible = False
            SplitContainer1.Visible = False ' hiding split panels when user hits btnclose
            Call Me.ResumeLayout()

        End If

        ' False only when the user declined the prompt, or when a Norm or Hosp transaction was not
        ' posted and _PostSilent was off.
        Return CloseOK
    End Function

    ''' <summary>
    ''' Attempts to open an existing Transaction
    ''' </summary>
    Private Sub OpenExistingTransaction(ByVal pReceiptNumber As Integer)

        Dim Transactionid As Integer

        ' A result above 0 means the receipt resolved to a transaction. Anything else shows an
        ' error, and no transaction is opened.
        Transactionid = FENRIZA.Court.Business.cTransaction.GetTransactionIDFromReceiptNumber(pReceiptNumber)

        If Transactionid > 0 Then
            OpenExistingTransactionByTransactionID(Transactionid)
        Else
            MessageBox.Show("Could not find receipt number " & pReceiptNumber, "Transaction Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

#End Region

End Class
