' Handles the payment side of the cashier form: it works out the default payment amount, opens the
' dialogs that add payments, checks each new payment against those already on the receipt, fills
' the payments grid and checks a transaction before it is saved or posted. Payments from the
' dialogs or from the public AddPayment overload all go through the private AddPayment. That
' method applies the cashier-alone and duplicate rules, wraps the payment in a cPayment and may
' attach a case bond. It then passes the payment to cMF.AddPayment and calls UpdateReceipt. The
' grid keeps each cPayment in its row UserData, so GetPayments, and with it the duplicate checks,
' only sees what UpdatePayments last drew.
Imports System.Text
Imports FENRIZA.Court.Business

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Properties"


#End Region

#Region "Transaction Creation"


    ''' <summary>
    ''' Prints the affidavit report for a case, or queues it to print after posting. It uses pCase
    ''' when one is given and otherwise looks up the fee's CaseID among the transaction cases. It
    ''' returns quietly when no case is found.
    ''' </summary>
    Private Sub PrintAffidavitAgreementIfNecessary(ByVal pCaseFee As cCaseFee, ByVal pCase As cCase)
        Try
            ' The cursor is reset in Finally, so the early Return and Exit Sub paths also restore
            ' it.
            Cursor = Cursors.WaitCursor
            Dim lCase As cCase = Nothing
            If pCase Is Nothing Then
                lCase = GetCaseFromTransactionCases(pCaseFee.CaseID)
            Else
                lCase = pCase
            End If
            If lCase Is Nothing Then
                Return
            End If
            ' When AFFIDAVIT resolves to a positive special-use code, the query is chosen for the
            ' case's court type. Otherwise a report query looked up by a fixed key is used.
            Dim affidavitCode As Int16 = FENRIZALib.Conversion.CInt16FromObj(Globals.Lookups.GetCodeFromDescription("AFFIDAVIT", "QuerySpecialUseCodes"))

            Dim q As cQuery = Nothing
            If affidavitCode > 0 Then
                q = Globals.Queries.GetByCourtTypeSpecialUseCode(lCase.CourtTypeID, affidavitCode)
            Else
                q = Globals.Queries.GetByQueryKeyQueryType("DrivingSchoolAffidavit", "Report")
            End If
            If Not q Is Nothing Then
                ' While afterPost is False, a delayed query only records the key "AA|<CaseID>"
                ' (for example "AA|1234") in _delayedPrints and prints nothing. The Contains check
                ' queues each case only once, however often this is called.
                If q.DelayPrintingUntilAfterPost AndAlso afterPost = False Then
                    Dim delayKey As String = String.Format("{0}|{1}", "AA", lCase.CaseID)
                    If Not _delayedPrints.Contains(delayKey) Then

                        _delayedPrints.Add(delayKey)
                    End If
                    lCase = Nothing
                    q = Nothing
                    Exit Sub
                End If
                Dim lReport As IReport = bReport.CreateReport(q)
                Dim lDefendant As cCaseParty = Nothing
                ' The defendant is looked up only when the first defendant's party ID is among the
                ' case parties. Otherwise Nothing is passed as the second base item.
                If lCase.CaseParties.ContainsPartyID(lCase.FirstDefendantID) Then
                    lDefendant = lCase.CaseParties.GetByPartyIDCasePartyType(lCase.FirstDefendantID, "DEF")
                End If
                ' The current user's party is loaded as the third base item, the only one added
                ' with True.
                Dim lUserParty = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                lUserParty.Load(CourtGlobal.Database.CurrentUser.PartyID)
                lReport.AddBaseItem(lCase, False)
                lReport.AddBaseItem(lDefendant, False)
                lReport.AddBaseItem(lUserParty, True)
                Printing.Print(lReport, lCase, Nothing, True, Nothing, False)

                q = Nothing
                lCase = Nothing
                lUserParty = Nothing
            End If
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Works only in case mode. A new transaction for the given case starts only if the current one
    ''' closes; if closing fails, the current transaction stays open.
    ''' </summary>
    Private Sub CashierCasefromInfo(ByVal pcCase As cCase)
        If Mode = ReceiptMode.Case Then
            If CloseTransaction(True, True) Then
                StartNewTransaction(pcCase, True, True, 0)
                Me.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the default amount for the payment dialogs, in order of precedence. First, the
    ''' zero-default setting gives 0. Next, with a payment plan, it sums the plan amount due for
    ''' each case with a positive CaseID and adds the plan's service fee: cases owing 50 and 25 with
    ''' a 5 fee give 80. Otherwise it uses the amount due under the pending-receipt payment rule.
    ''' </summary>
    Private Function GetInitialPaymentAmount() As Decimal
        Dim dInitialPayment As Decimal = 0.0@
        If Globals.Settings.DefaultPaymentAmountToZero Then
            dInitialPayment = 0.0@

        ElseIf _PaymentPlanID > 0 Then
            dInitialPayment = (From lCase In _transactionCases Where lCase.CaseID > 0 Select lCase.CaseID).Sum(Function(x) cMF.PaymentPlan.AmountToPay(x, 0.0@, Nothing))
            dInitialPayment += cMF.PaymentPlan.ServiceFeeAmount
        Else
            dInitialPayment = cMF.AmountToPay(Globals.Settings.ePendingReceiptPaymentRequirement, Globals)
        End If
        Return dInitialPayment
    End Function

    ''' <summary>
    ''' While the dialog is open it can raise AddPayment events, and each one goes through
    ''' AddPayment here. An OK result also adds the dialog's Payment. Validation runs whatever the
    ''' result, and the handler is removed before the dialog is disposed.
    ''' </summary>
    Private Sub ShowAddPayment()
        Dim dInitialPayment As Decimal = GetInitialPaymentAmount()

        Dim pEscrowAccount As Integer = 0
        Dim lpartyId As Integer = 0
        If _transactionParty IsNot Nothing Then lpartyId = _transactionParty.PartyID
        ' The escrow account ID passed to the dialog comes from the pittEscrowAccount value,
        ' converted to an integer.
        pEscrowAccount = FENRIZALib.Conversion.CIntFromObj(pittEscrowAccount.Value)

        Using frmAddPayment = New frmAddPayment(dInitialPayment, _MasterFinancial, _transactionParty, pEscrowAccount, Me.txtReceiptName.Text)
            AddHandler frmAddPayment.AddPayment, AddressOf Me.AddPayment
            If frmAddPayment.ShowDialog() = DialogResult.OK Then
                AddPayment(frmAddPayment.Payment)
            End If
            ValidateTransactionPayment()
            RemoveHandler frmAddPayment.AddPayment, AddressOf Me.AddPayment
        End Using
    End Sub

    ''' <summary>
    ''' The dialog works on cMF directly; on OK this form only refreshes the receipt.
    ''' </summary>
    Private Sub ShowAddHoldAccountPayment()
        Dim dInitialPayment As Decimal = GetInitialPaymentAmount()

        Using frmAddPayment = New frmAddHoldingAccountPayment(cMF, dInitialPayment)
            If frmAddPayment.ShowDialog() = DialogResult.OK Then
                UpdateReceipt()
            End If
        End Using
    End Sub

    Private Sub ShowAddRorGPayment()
        Dim dInitialPayment As Decimal = GetInitialPaymentAmount()

        ' The registry or garnishment dialog gets cMF and the transaction cases, and an OK result
        ' refreshes the receipt.
        Using frmAddPayment = New frmAddRegistryOrGarnishmentPayment(cMF, _transactionCases)
            frmAddPayment.StartPosition = FormStartPosition.CenterScreen
            If frmAddPayment.ShowDialog() = DialogResult.OK Then
                UpdateReceipt()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reads payments back from the grid. It skips row 0, which holds the headers, and any row
    ''' whose UserData is not a cPayment.
    ''' </summary>
    Private Function GetPayments() As IEnumerable(Of cPayment)
        Dim pl As List(Of cPayment) = New List(Of cPayment)
        For Each row As C1.Win.C1FlexGrid.Row In Me.fgPayments.Rows
            If row.Index > 0 AndAlso TypeOf row.UserData Is cPayment Then
                pl.Add(DirectCast(row.UserData, cPayment))
            End If
        Next
        Return pl
    End Function

    ''' <summary>
    ''' Checks for a receipt that already has payments: the payment is refused if an existing
    ''' payment is cashier-alone, or if the new one is. The user is asked to confirm when an
    ''' unvoided payment matches it. An empty receipt accepts any payment, cashier-alone ones
    ''' included.
    ''' </summary>
    Private Sub AddPayment(ByVal pcTransactionPayment As cTransactionPayment)
        Dim x As cTransactionPayment = pcTransactionPayment
        Dim lPayments As IEnumerable(Of cPayment) = GetPayments()
        If lPayments.Count > 0 Then
            Dim lMatchingCashierAlonePayments = From p As cPayment In lPayments
                                                Where p IsNot Nothing AndAlso p.PaymentTypeClass IsNot Nothing AndAlso p.PaymentTypeClass.CashierAlone = True
            If lMatchingCashierAlonePayments.Count > 0 Then
                MessageBox.Show("The " & lMatchingCashierAlonePayments(0).PaymentTypeClass.PaymentType & " payment is already set to be cashiered alone, no other payments can be added to this receipt.", "Cashier Alone")
                Exit Sub
            End If
            If x.PaymentType.CashierAlone Then
                MessageBox.Show("The payment " & x.PaymentType.PaymentType & " is set to be cashiered alone and there are already payments in this receipt.", "Cashier Alone")
                Exit Sub
            End If
            ' A match needs an unvoided payment (VoidDate still Date.MinValue) with the same type
            ' ID, amount and reference. Two payments of the same type for 100.00 with reference
            ' 5512 trigger the prompt; a different reference does not.
            Dim lMatchingPayments = From p As cPayment In lPayments
                                    Where p IsNot Nothing AndAlso p.VoidDate = Date.MinValue AndAlso p.PaymentTypeID = x.PaymentTypeID AndAlso p.PaymentAmount = x.PaymentAmount AndAlso p.ReferenceNumber = x.ReferenceNumber
            If lMatchingPayments.Count > 0 Then
                If MessageBox.Show("This appears to be a duplicate payment, are you sure you want to add this payment?", "Add Duplicate Payment?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Exit Sub
                End If
            End If
        End If
        Dim pt As cPayment = New cPayment(x, False)
        ' The receipt name and address are filled from the escrow account only while the receipt
        ' name is blank, so a name already typed is never overwritten.
        If pt.EscrowAccountID > 0 AndAlso Me.txtReceiptName.Text.Trim.Length = 0 Then
            Dim lEscrowAccount As cEscrowAccount = Globals.EscrowAccounts.GetByEscrowAccountID(pt.EscrowAccountID)
            If lEscrowAccount IsNot Nothing Then
                With lEscrowAccount
                    Me.txtReceiptName.Text = .AccountName
                    Me.txtAddress1.Text = .Address1
                    Me.txtAddress2.Text = .Address2
                    Me.txtCity.Text = .City
                    Me.txtState.Text = .State
                    Me.txtZip.Text = .Zip
                End With
            End If
        End If

        ' A bond is linked only in non-case mode, when cMF has exactly one entry and the first
        ' transaction detail carries a case bond. If an equal case is already held in
        ' listCaseBondCases, the newly opened copy is closed and the held one is reused, so one
        ' instance per case stays open.
        If Mode = ReceiptMode.NonCase AndAlso cMF.Count = 1 AndAlso _transaction.TransactionDetails.Items(0).CaseBondID > 0 Then

            Dim CaseIDbond As Integer = cCaseBond.CaseIDFromCaseBondID(_transaction.TransactionDetails.Items(0).CaseBondID)
            Dim lCase As cCase = Globals.OpenGlobalCase(CaseIDbond)
            If Not listCaseBondCases.Contains(lCase) Then
                listCaseBondCases.Add(lCase)
            Else
                Dim index As Integer = listCaseBondCases.IndexOf(lCase)
                Globals.CloseGlobalCase(lCase, False)
                lCase = listCaseBondCases(index)
            End If

            If lCase IsNot Nothing Then

                Dim thisBond As cCaseBond = lCase.CaseBonds.GetByCaseBondID(_transaction.TransactionDetails.Items(0).CaseBondID)
                If thisBond IsNot Nothing Then
                    ' The bond is attached to the payment only when the -1 entry holds the bond
                    ' payment fee for it. If it does not, or the bond is not on the case, the case
                    ' is dropped from the list and closed.
                    If cMF(-1).ContainsBondPaymentFee(Globals, thisBond) Then
                        pt.CaseBondID = _transaction.TransactionDetails.Items(0).CaseBondID
                        _transaction.TransactionDetails.Items(0).CaseBond = thisBond
                    Else
                        listCaseBondCases.Remove(lCase)
                        Globals.CloseGlobalCase(lCase, False)

                    End If
                Else
                    listCaseBondCases.Remove(lCase)
                    Globals.CloseGlobalCase(lCase, False)

                End If

            End If
        End If
        ' Only after all checks pass is the payment added to cMF and the receipt redrawn; each
        ' rejected path above exits before this.
        cMF.AddPayment(pt, Globals)
        UpdateReceipt()
    End Sub

    ''' <summary>
    ''' Builds a transaction payment from the type, amount and reference, then sends it through the
    ''' same checks as payments from the dialogs.
    ''' </summary>
    Public Sub AddPayment(ByVal PaymentTypeID As Integer, ByVal PaymentAmount As Decimal, ByVal ReferenceNumber As String)

        Dim lPay As New cTransactionPayment(CourtGlobal.Database, CourtGlobal.Globals)
        lPay.ReferenceNumber = ReferenceNumber
        lPay.PaymentTypeID = PaymentTypeID
        lPay.PaymentAmount = PaymentAmount
        AddPayment(lPay)

    End Sub

    Public Sub AddNonCaseFee(ByVal FeeID As Integer, Optional ByVal FeeAmount As Decimal = 0.0@, Optional ByVal FeeQuantity As Integer = 1)
        ' this adds a Non Case Fee to the Holding Account.
        Dim lFee As cFeeThumbnail = Nothing
        Dim added As Boolean = False
        Dim lssfFee As cCaseFee = New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals)
        ' A temporary case fee is built for FeeID. A positive FeeAmount overrides the total fee,
        ' while zero or a negative amount leaves the fee's own calculation in place.
        lssfFee.FeeID = FeeID

        lssfFee.Fee.ResetTemps()
        If FeeAmount > 0.0@ Then
            lssfFee.TotalFee = FeeAmount
        End If
        lssfFee.Fee.TempQuantity = FeeQuantity
        lssfFee.Recalculate(Nothing, "")
        ' After Recalculate, the computed total is set as the temp base amount before the temps
        ' are recalculated, so the thumbnail takes the final amount for the given quantity.
        lssfFee.Fee.TempFeeBaseAmount = lssfFee.TotalFee
        lssfFee.Fee.ReCalculateTemps(0)
        lFee = New cFeeThumbnail(lssfFee.Fee, -1D, False)

        ' A fee with AllowMultiple False is added on every call. A fee with AllowMultiple True is
        ' added only when the -1 entry does not already contain its FeeID.
        If Not lFee.AllowMultiple Then
            _MasterFinancial(-1).Fees.AddItem(lFee)
            ' After each add, the payable cap is reset to the total outstanding on the -1 entry's
            ' fees, so it includes the new fee.
            _MasterFinancial(-1).MaxAmountCanPayOnCase = _MasterFinancial(-1).Fees.TotalAmountOustanding
            added = True
        Else
            If Not _MasterFinancial(-1).ContainsFee(lFee.FeeID) Then
                _MasterFinancial(-1).Fees.AddItem(lFee)
                _MasterFinancial(-1).MaxAmountCanPayOnCase = _MasterFinancial(-1).Fees.TotalAmountOustanding
                added = True
            End If
        End If
        ' The temps are reset so their values do not carry into later calculations. The receipt is
        ' refreshed only when a fee was actually added.
        lssfFee.Fee.ResetTemps()
        If added = True Then
            UpdateReceipt()
        End If

    End Sub

    ''' <summary>
    ''' The party changes only when PartyID is positive and resolves to a party with a positive ID;
    ''' otherwise the current party stays.
    ''' </summary>
    Public Sub SetTransactionParty(ByVal PartyID As Integer)
        If PartyID > 0 Then
            Dim cp As cCaseParty = New cCaseParty(CourtGlobal.Database, CourtGlobal.Globals)
            cp.PartyID = PartyID
            If cp.Party IsNot Nothing AndAlso cp.Party.PartyID > 0 Then
                _transactionParty = cp
                UpdateReceiptParty(False)
            End If
        End If
    End Sub

    Public Sub SetTransactionName(ByVal TransactionName As String)
        ' A blank or whitespace-only name is ignored and the current receipt name is kept.
        If TransactionName.Trim.Length > 0 Then
            Me.txtReceiptName.Text = TransactionName
        End If
    End Sub
    ''' <summary>
    ''' All five fields are overwritten on every call, empty strings included, unlike
    ''' SetTransactionName.
    ''' </summary>
    Public Sub SetTransactionAddress(ByVal Address1 As String, ByVal Address2 As String, ByVal City As String, ByVal State As String, ByVal Zip As String)
        Me.txtAddress1.Text = Address1
        Me.txtAddress2.Text = Address2
        Me.txtCity.Text = City
        Me.txtState.Text = State
        Me.txtZip.Text = Zip

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from cMF.GlobalPayments. Setting Rows.Count to 1 leaves only the header
    ''' row. Each payment then gets a row, with the payment in UserData, a delete image in column 0
    ''' and a document image in column 4.
    ''' </summary>
    Private Sub UpdatePayments()
        If Not Me.fgPayments.IsDisposed Then
            If cMF Is Nothing Then Exit Sub
            If cMF.GlobalPayments Is Nothing Then Exit Sub
            Me.fgPayments.Rows.Count = 1
            Dim z As Integer = 0
            For Each f As cPayment In cMF.GlobalPayments
                z = z + 1
                Dim x As C1.Win.C1FlexGrid.Row = Me.fgPayments.Rows.Add
                x.UserData = f
                Me.fgPayments.SetCellImage(x.Index, 4, My.Resources.Document_16)
                Me.fgPayments.SetCellImage(x.Index, 0, My.Resources.Delete_16)
                ' A positive CheckAmount shows the row as an outgoing check. A negative
                ' CheckNumber replaces the reference with the check number and its void date.
                If f.CheckAmount > 0 Then 'This is an outgoing check, so reverse the funds...
                    x(1) = "OUTGOING CHECK"
                    x(2) = Format(f.CheckAmount, "N")
                    If f.CheckNumber >= 0 Then
                        x(3) = f.ReferenceNumber
                    ElseIf f.CheckNumber < 0 Then
                        x(3) = "Check# " & f.CheckNumber & " Voided: " & f.VoidDate.ToShortDateString
                    End If
                Else
                    ' The description comes from the payment-type lookup when it knows the ID;
                    ' otherwise the payment's own PaymentType text is shown.
                    If Globals.PaymentTypes.Contains(f.PaymentTypeID) Then
                        x(1) = Globals.PaymentTypes(f.PaymentTypeID).PaymentTypeDescription
                    Else
                        x(1) = f.PaymentType
                    End If
                    ' BOND payments show the amount used, not the full payment amount.
                    If f.PaymentType = "BOND" Then
                        x(2) = Format(f.AmountUsed, "N")
                    Else
                        x(2) = Format(f.PaymentAmount, "N")
                    End If
                    ' Comparing with Nothing tests for the default date, so any set void date adds
                    ' the VOIDED prefix.
                    If f.VoidDate <> Nothing Then
                        x(3) = "VOIDED " & f.VoidDate.ToShortDateString & ": " & f.ReferenceNumber
                    Else
                        x(3) = f.ReferenceNumber
                    End If
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Images must attach to a stored transaction payment. It loads by PaymentID, then by
    ''' RealPaymentID. Failing both, it saves a new record, stores its ID in RealPaymentID and
    ''' reassigns the payment to cMF, so a later call loads that record instead of saving another.
    ''' </summary>
    Private Sub ShowScanPayment(ByVal pPayment As cPayment)
        Dim lPayment As cTransactionPayment = New cTransactionPayment(CourtGlobal.Database, CourtGlobal.Globals)
        If pPayment.PaymentID > 0 Then
            lPayment.Load(pPayment.PaymentID)
        ElseIf pPayment.RealPaymentID > 0 Then
            lPayment.Load(pPayment.RealPaymentID)
        Else
            lPayment.Save()
            pPayment.RealPaymentID = lPayment.TransactionPaymentID
            cMF.AssignPayment(pPayment)
        End If
        Dim pImages As Collections.Specialized.ListDictionary = New Collections.Specialized.ListDictionary
        ' Each image entry is keyed as table name, a pipe and the record ID.
        pImages.Add(lPayment.GetTableName & "|" & lPayment.ID.ToString, lPayment)
        Using lImageControl As New frmImageControl(pImages, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
            lImageControl.btnSearch.Visible = False
            lImageControl.txtCaseNumber.Visible = False
            lImageControl.lblUCN.Visible = False
            lImageControl.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the images of all the transaction's payments in one dialog, and does nothing when
    ''' there is no transaction.
    ''' </summary>
    Private Sub ShowPaymentImages()
        If _transaction IsNot Nothing Then
            Dim lImageList As Collections.Specialized.ListDictionary = New Collections.Specialized.ListDictionary
            For Each pmt As cTransactionPayment In _transaction.TransactionPayments
                lImageList.Add(pmt.GetTableName & "|" & pmt.ID.ToString, pmt)
            Next
            Using lImageControl As New frmImageControl(lImageList, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
                lImageControl.btnSearch.Visible = False
                lImageControl.txtCaseNumber.Visible = False
                lImageControl.lblUCN.Visible = False
                lImageControl.btnSearch.Visible = False
                lImageControl.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Checks only in saved mode. With AtLeastAmountDue, 120 paid against 100 due passes. With
    ''' MustEqualAmountDue the same figures fail and show "must be equal to $100.00". NoPayments and
    ''' any other value always pass.
    ''' </summary>
    Private Function CheckPaymentAmountForSavedTransaction() As Boolean
        Dim pOK As Boolean = True
        If Mode = ReceiptMode.Saved Then
            Dim pTotalPayment As Decimal = cMF.TotalPayment
            Dim pAmountPayable As Decimal = cMF.AmountToPay(Globals.Settings.ePendingReceiptPaymentRequirement, Globals)
            Dim pMatch As String = String.Empty
            Select Case Globals.Settings.ePendingReceiptPaymentRequirement
                Case cSettings.enumPendingTransactionPaymentRequirement._1_NoPayments
                    pOK = True
                Case cSettings.enumPendingTransactionPaymentRequirement._2_AtLeastAmountDue
                    pOK = pTotalPayment >= pAmountPayable
                    pMatch = "greater than or equal to"
                Case cSettings.enumPendingTransactionPaymentRequirement._4_MustEqualAmountDue
                    pOK = pTotalPayment = pAmountPayable
                    pMatch = "equal to"
                Case Else
                    pOK = True
            End Select
            If pOK = False Then
                MessageBox.Show(String.Format("The payment total must be {0} ${1}.", pMatch, Format(pAmountPayable, "N")), "Cannot Post Transaction", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Return pOK
    End Function

    ''' <summary>
    ''' Returns False when any case that has applied payments has undisposed charges and is not
    ''' exempt. When pmessage is "saved" (any case), every case in cMF is checked. lResult starts
    ''' True and is cleared when all charges are disposed.
    ''' </summary>
    Private Function CheckForDisposedCharges(ByVal pShowMessage As Boolean, pmessage As String) As Boolean
        Dim pOK As Boolean = True
        Dim sb As StringBuilder = New StringBuilder()
        For Each c As cCase In _transactionCases
            If cMF.ContainsKey(c.CaseID) Then
                If cMF(c.CaseID).TotalApplied > 0 OrElse String.Compare(pmessage, "saved", True) = 0 Then ' then we must check for disposed charges
                    Dim lResult As Boolean = True

                    If (Not c.CaseCharges.AllChargesDisposed) Then
                        ' A case is exempt when its court type allows payments before disposition
                        ' and it has an assessed, unpaid fee that allows payment before
                        ' disposition.
                        If c.CourtType.AllowPaymentsPriorToDisposition Then
                            'at this pt, all charges are not disposed.
                            'see if the case has any fees applied to this transaction that must be paid before disposition.
                            'if so, let them finish the transaction, but warn that all their charges are not disposed

                            For Each cf As cCaseFee In c.CaseFees
                                If cf.Assessed AndAlso cf.AmountOutstanding > 0 Then
                                    'yep, the base fee ("Paid Before Disposition") must be paid before case can be disposed

                                    If cf.Fee.AllowPaymentPriorToDisposition Then
                                        lResult = False
                                    End If
                                End If
                            Next
                        End If
                    Else
                        lResult = False
                    End If
                    If lResult Then
                        pOK = False
                        If pShowMessage = True Then
                            ' The buffer is cleared for each case, so each prompt names one case.
                            ' pmessage fills the verb, as in "cannot be saved".
                            sb.Length = 0
                            sb.AppendLine("Case # " & c.CaseNumber & " has undisposed charges.")
                            sb.AppendLine("This transaction cannot be " & pmessage & " until all the charges are disposed.")

                            sb.AppendLine("Would you like to dispose the charges now?")
                            If _PostSilent = False Then
                                If MessageBox.Show(sb.ToString, "Cannot Perform Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    ' Walks up the parent chain to frmMain to open the case's
                                    ' charges screen. If none is found nothing opens, and the
                                    ' result is still False.
                                    Dim pParent As Control = Me.Parent
                                    Do While pParent IsNot Nothing AndAlso Not TypeOf pParent Is frmMain
                                        pParent = pParent.Parent
                                    Loop
                                    If pParent IsNot Nothing AndAlso TypeOf pParent Is frmMain Then
                                        CType(pParent, frmMain).OpenSingleCase(c.CaseID, "ucCharges")
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return pOK
    End Function

    ''' <summary>
    ''' Returns False when any case with applied payments has an assessed, unpaid restitution fee
    ''' that lacks Restitution or RestitutionDetail.
    ''' </summary>
    Private Function CheckForInvalidRestitution() As Boolean
        Dim pOK As Boolean = True
        Dim sb As StringBuilder = New StringBuilder
        Dim invalidRestitutionFeeCount As Integer = 0
        For Each c As cCase In _transactionCases
            If cMF.ContainsKey(c.CaseID) Then
                If cMF(c.CaseID).TotalApplied > 0 Then 'then we must check for invalid restitution

                    For Each cf As cCaseFee In c.CaseFees
                        If cf.Assessed AndAlso cf.AmountOutstanding > 0 Then 'yep, the restitution fee is assessed, but not paid

                            If Globals.CourtTypes.IsRestitutionFee(cf.FeeID) Then 'is it restitution?
                                If cf.Restitution Is Nothing OrElse cf.RestitutionDetail Is Nothing Then
                                    invalidRestitutionFeeCount += 1
                                    pOK = False
                                    ' Text is gathered for each faulty fee and shown in one
                                    ' message after the loop, so several cases appear together.
                                    sb.AppendLine(String.Format("Case# {0} has a restitution fee that is not set up properly.", c.CaseNumber))
                                    sb.AppendLine("Please un-assess the restitution fee and delete it, then correct the restitution from the charges screen.")
                                    sb.AppendLine("Make sure the restitution has a victim set up and a restitution amount owed to the victim.")
                                    sb.AppendLine("When the restitution is corrected it will add the restitution fee back to the fees screen then it must be re-assessed.")
                                End If
                            End If
                        End If
                    Next

                End If


            End If
        Next
        ' In silent mode no message is shown, but the False result is still returned to the
        ' caller.
        If invalidRestitutionFeeCount > 0 AndAlso Not _PostSilent Then
            MessageBox.Show(sb.ToString, "Restitution Assessed Incorrectly", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return pOK
    End Function

#End Region

End Class
