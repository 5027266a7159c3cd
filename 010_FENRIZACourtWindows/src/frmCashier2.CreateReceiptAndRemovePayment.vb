' Finishes a cashier receipt and removes, voids or un-voids payments on the open transaction.
' CreateReceipt loads the transaction by the displayed receipt number when none is passed. It has
' credit-card payers sign in an HTML preview, then fills the shared "Receipt" query, optionally
' prints it and keeps a PDF export in _reportStream. NotifyUserComplete moves the form into its
' completed mode. A click in column 0 of the payments grid, after a rights check, sends the row's
' cPayment to RemovePayment. RemovePayment reverses linked bond, escrow and holding-account
' entries, may offer to undispose affected cases, and refreshes the view through cMF,
' UpdatePayments, Refactor and UpdateReceipt.
Imports CrystalDecisions.CrystalReports.Engine
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Windows.Forms
Imports System.Text
Imports System.IO
Imports System.Linq
Imports Infragistics.Win.UltraWinGrid


Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Events "
#End Region


#Region " Create Receipt "
   ''' <summary>
   ''' Modes move as follows: NewReceipt, OtherPayor (a modified receipt posted again), ViewBondReceipt
   ''' and RefundForOverage become ViewReceipt;
   ''' AddToCase and AddBondToCase become AddToCaseComplete; any other mode stays. Editing is locked
   ''' while print, open and new stay available.
   ''' </summary>
   Private Sub NotifyUserComplete(ByVal receiptNumber As Long, ByVal pTransactionID As Integer)
      ' Refresh repaints the new number at once instead of waiting for the message loop.
      Me.lblReceiptNumber.Text = receiptNumber.ToString
      Me.lblReceiptNumber.Refresh()
      ' Locks every control first; the button settings below then re-enable only open, new and
      ' print and reveal images and edit, so this call must stay ahead of them.
      SetControlsEnabled(False)
      If Me.Mode = ReceiptMode.NewReceipt OrElse Me.Mode = ReceiptMode.OtherPayor OrElse Me.Mode = ReceiptMode.ViewBondReceipt OrElse Me.Mode = ReceiptMode.RefundForOverage Then
         Me.Mode = ReceiptMode.ViewReceipt
      ElseIf Me.Mode = ReceiptMode.AddToCase OrElse Me.Mode = ReceiptMode.AddBondToCase Then
         Me.Mode = ReceiptMode.AddToCaseComplete
      End If

      lblTransactionID.Text = ("TransactionID: " & pTransactionID.ToString)
      ' Reads the form-level _transaction rather than the ID passed in, so that field must already
      ' hold the posted transaction.
      lblStatus.Text = $"Status: {_transaction.Status}"

      Me.btnOpenExisting.Enabled = True
      Me.btnNew.Enabled = True
      Me.btnPostTransaction.Enabled = False
      Me.btnPrintReceipt.Enabled = True
      Me.btnAddCase.Enabled = False
      Me.btnAddFee.Enabled = False
      Me.btnAddPayment.Enabled = False
      Me.btnAddPaymentFromHoldingAccount.Enabled = False
      Me.btnAddPaymentFromRorG.Enabled = False
      Me.btnImages.Visible = True
      Me.btnEditTransaction.Visible = True

      ' With _PostSilent set, completion is silent and only the labels and buttons change.
      If Not _PostSilent Then
         MessageBox.Show($"Receipt Complete. Receipt Number {receiptNumber.ToString}", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

   End Sub
   ''' <summary>
   ''' With pbPrint False the report is still built and exported to _reportStream, just not sent to
   ''' the printer.
   ''' </summary>
   Private Sub CreateReceipt(ByVal pTransaction As Business.cTransaction, Optional pbPrint As Boolean = True)

      ' With no transaction passed, the number is parsed from the label; a non-numeric label
      ' leaves 0, so the query looks for ReceiptNumber = 0. A label of 1042 gives WHERE
      ' ReceiptNumber = 1042, and the newest CreateDate wins when rows share the number.
      If pTransaction Is Nothing Then
         pTransaction = New Business.cTransaction(Globals.Database, Globals)
         Dim nReceiptNumber As Long = 0
         Long.TryParse(Me.lblReceiptNumber.Text, nReceiptNumber)
         pTransaction.Load($"SELECT TOP 1 * FROM tblTransaction WITH (NOLOCK) WHERE ReceiptNumber = {nReceiptNumber} ORDER BY CreateDate DESC")
      End If

      Dim qryReceipt As Business.cQuery = Globals.Queries.GetQueryByKey("Receipt")
      Dim lstSigObject As New List(Of ISignatureObject)

      ' Each CREDIT-category payment gets a placeholder signature image, a prompt naming the card
      ' and the expected signer, and is shown for signing before the real receipt is made. The
      ' category match ignores case, and payments whose type is missing from Globals.PaymentTypes
      ' are skipped.
      If pTransaction.HasCreditCardPayment Then
         Dim lstItem As New List(Of FENRIZABaseClassItem)
         lstItem.Add(pTransaction.ToBaseItem)

         For Each payment As cTransactionPayment In pTransaction.TransactionPayments
            If Globals.PaymentTypes(payment.PaymentTypeID) IsNot Nothing AndAlso String.Compare(Globals.PaymentTypes(payment.PaymentTypeID).PaymentCategory, "CREDIT", True) = 0 Then
               payment.ImportSignature(My.Resources.your_signature_here)
               payment.SignatureDescription = $"{payment.CardName}, please sign to authorize payment from {payment.CardType} card# {payment.CardNumberLast4}."
               payment.ExpectedSignature = payment.CardName
               lstSigObject.Add(payment)
            End If
         Next
         ' The signing preview is rendered as HTML from the same Receipt query, using only the
         ' transaction item.
         Dim sOutputFile = Printing.PrintPreview(qryReceipt, lstItem.ToArray, IReport.ExportFormatType.HTML40)
         Using frm As New frmDocumentPreview(sOutputFile, lstSigObject.ToArray)
            frm.ShowDialog()
         End Using
      End If

      ' Query fields come from the transaction's base item. If the report is not ready, nothing
      ' prints and _reportStream keeps its previous value.
      With qryReceipt
         Dim tTrans As FENRIZABaseClassItem = pTransaction.ToBaseItem
         .LoadQueryFieldsFromItem(tTrans, "", True)
         Using rpt As IReport = bReport.CreateReport(qryReceipt)
            If rpt.IsReady Then
               If pbPrint Then
                  rpt.PrintOptions.PrinterName = GetDefaultPrinter()
                  rpt.NumberCopies = 1
                  rpt.Collate = True
                  rpt.FromPage = 0
                  rpt.ToPage = 0
                  rpt.PrintReport()
               End If
               ' The PDF export is taken after any printing and kept on the form whether or not
               ' pbPrint was set.
               _reportStream = rpt.ExportToStream(IReport.ExportFormatType.PortableDocFormat)
            End If
         End Using

         ' The query object comes from the shared Globals.Queries collection, so its field values
         ' are cleared here before another receipt reuses it.
         .ClearQueryFieldValues(False)

         ' Collected signature objects are reset to the blank signature image after the report is
         ' produced, and the list is emptied.
         For Each oObject In lstSigObject
            oObject.ImportSignature(My.Resources.party_signature_blank)
         Next
         lstSigObject.Clear()

      End With

   End Sub

#End Region

#Region " Helper Functions "
   ''' <summary>
   ''' Only direct TextBox children of pnlReceiptInfo are touched. False restores white background,
   ''' regular font and Enabled; True only sets ReadOnly, leaving colour, font and Enabled as they
   ''' are.
   ''' </summary>
   Private Sub EnableTextBoxes(ByVal pbReadOnly As Boolean)
      For Each oControl As Control In Me.pnlReceiptInfo.Controls
         If TypeOf oControl Is TextBox Then
            Dim txB As TextBox = TryCast(oControl, TextBox)
            If Not pbReadOnly Then
               txB.BackColor = Color.White
               txB.Font = New Font(txB.Font, FontStyle.Regular)
               txB.Enabled = True

            Else
               txB.ReadOnly = ((pbReadOnly OrElse MyBase.ReadOnly))
            End If
         End If
      Next
   End Sub

   ''' <summary>
   ''' Counterpart styling: AliceBlue, bold and disabled, again only for direct TextBox children of
   ''' pnlReceiptInfo.
   ''' </summary>
   Private Sub DisableTextBoxes()
      For Each oControl As Control In Me.pnlReceiptInfo.Controls
         If TypeOf oControl Is TextBox Then
            oControl.BackColor = Color.AliceBlue
            oControl.Font = New Font(oControl.Font, FontStyle.Bold)
            oControl.Enabled = False
         End If
      Next
   End Sub

   ''' <summary>
   ''' The name is always required. Address, city, state and zip are required only when
   ''' cMF.TotalRefund() is above zero; for example, a 5.00 refund with an empty zip returns False.
   ''' Only the name is trimmed, and Or/And evaluate every operand.
   ''' </summary>
   Private Function ValidateParty() As Boolean
      If (Me.txtReceiptName.Text.Trim.Length = 0 Or (cMF.TotalRefund() > 0 And (Me.txtAddress1.Text.Length = 0 Or Me.txtCity.Text.Length = 0 Or Me.txtState.Text.Length = 0 Or Me.txtZip.Text.Length = 0))) Then
	      Return False
      Else
	      Return True
      End If
   End Function

   Public Sub WaiveRelatedFees()
      ' Acts only on the first control in pnlCases, so the panel must hold at least one control;
      ' if that control is not a ucRecieptCase, nothing happens.
      Dim ctrl As ucRecieptCase = TryCast(Me.pnlCases.Controls(0), ucRecieptCase)
      If ctrl IsNot Nothing Then
         ctrl.WaiveRelatedFees()
      End If
   End Sub

   ''' <summary>
   ''' Three branches on the payment: CheckID above zero does nothing, VoidOnly payments are voided
   ''' or un-voided, and all others are deleted after confirmation. Every path that does not return
   ''' early ends in UpdateReceipt.
   ''' </summary>
   Private Sub RemovePayment(p As cPayment)
      Dim sbMessage As New StringBuilder
      ' INTEREST payments (any case) and DoNotApply payments are refused before any other check.
      If String.Compare(p.PaymentType, "INTEREST", True) = 0 OrElse p.DoNotApply Then
         MessageBox.Show("This payment cannot be removed or voided.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Return
      End If

      ' A credit payment counts as already charged when it has a reference number and a non-empty
      ' Processed text without "ERROR:". A failed charge can still be removed.
      If String.Equals(p.PaymentCategory, "CREDIT", StringComparison.CurrentCultureIgnoreCase) AndAlso p.ReferenceNumber.Trim.Length > 0 AndAlso p.Processed.Length > 0 AndAlso Not p.Processed.ToUpper().Contains("ERROR:") Then
         MessageBox.Show("This payment cannot be removed. Credit Card already processed.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If
      Dim bDoNotApply = p.DoNotApply

      If p.CheckID > 0 Then
         'this should never happen because that portion of the payment is disabled in this version of the program
      ElseIf p.VoidOnly Then
         Dim tpayment As cTransactionPayment = Nothing
         ' A set VoidDate means the payment is already voided, so this is the undo path. BOND
         ' voids are never undone, and others only while the accounting date of their CashierDate
         ' is open.
         If p.VoidDate <> Nothing Then
            If "BOND" = p.PaymentType Then
               MessageBox.Show("This payment cannot be unvoided", "Cannot Undo Void", MessageBoxButtons.OK, MessageBoxIcon.Information)
               Return
            ElseIf Globals.AccountingDateIsOpen(p.CashierDate) Then
               If MessageBox.Show("Are you sure you wish to undo this void?", "Confirm Undo Void", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                  ' Clearing VoidDate and re-adding the payment's related fees mirrors
                  ' RemoveRelatedFeesByPayment on the void path.
                  p.VoidDate = Nothing
                  cMF.AddRelatedFeesPerPayment(p, Globals)

                  tpayment = Me._transaction.TransactionPayments.GetByID(p.RealPaymentID)
                  If tpayment IsNot Nothing Then
                     tpayment.UNDOVoid()
                     UpdatePayments()
                     Refactor()
                  End If
                  ' Escrow debit details are matched by account, debit type and a TotalFee equal
                  ' to the payment amount. A 50.00 escrow payment restores every 50.00 debit on
                  ' that account, not just one.
                  If tpayment.EscrowAccountID > 0 Then
                     For Each td As cTransactionDetail In _transaction.TransactionDetails
                        If td.TotalFee = tpayment.PaymentAmount AndAlso
                           td.EscrowAccountID = tpayment.EscrowAccountID AndAlso
                           td.eEntryType = eEntryType.Debit Then
                           td.VoidDate = Nothing
                           td.VoidByUserID = 0
                           td.Save()
                        End If
                     Next
                  End If
                  ' The holding-account detail is found through the payment's RAR_DetailID and its
                  ' void fields are cleared.
                  If String.Compare(p.PaymentType, "HOLDACCOUNT", True) = 0 Then
                     Dim tdetail = _transaction.TransactionDetails.FirstOrDefault(Function(td)
                                                                                     Return td.RAR_DetailID = p.RAR_DetailID
                                                                                  End Function)
                     If tdetail IsNot Nothing Then
                        tdetail.VoidByUserID = 0
                        tdetail.VoidDate = Nothing
                        tdetail.Save()
                     End If
                  End If
               End If
            Else
               MessageBox.Show("The cashier date on this payment is for an accountingdate that is already closed." & vbLf & "This payment cannot be unvoided.", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
               Return
            End If

         Else
            ' tpayment is filled only when the transaction holds this payment. The refresh at the
            ' end of this branch runs only then.
            If Me._transaction.TransactionPayments.ContainsItem(p.RealPaymentID) Then
               tpayment = Me._transaction.TransactionPayments.GetByID(p.RealPaymentID)
            End If
            ' Types with EnableNSF show a dialog to choose VOID or NSF. The last VoidPayment
            ' argument is True only for NSF. Closing the dialog without OK, or choosing CANCELED,
            ' leaves everything unchanged.
            If Globals.PaymentTypes.GetByPaymentType(p.PaymentType).EnableNSF Then
               Using frm As New frmVoidPayment
                  If frm.ShowDialog = DialogResult.OK Then
                     Select Case frm.VoidType
                        Case eVoidType.CANCELED
                           Exit Sub
                        Case eVoidType.NSF, eVoidType.VOID
                           tpayment.VoidPayment(Me.EditTransactionDate, Globals.Database.CurrentUser.PartyID, frm.VoidType = eVoidType.NSF)
                           UndisposeCaseIfApplicable(tpayment)
                     End Select
                  Else
                     Exit Sub
                  End If
               End Using
            Else
               ' Other types need a Yes; a CREDIT CARD payment in a view mode also gets a reminder
               ' about the card refund.
               sbMessage = New StringBuilder
               sbMessage.AppendLine("Are you sure you want to void this payment?")
               If String.Compare(p.PaymentType, "CREDIT CARD", True) = 0 Then
                  If Me.Mode = ReceiptMode.ViewReceipt OrElse Me.Mode = ReceiptMode.ViewBondReceipt Then
                     sbMessage.AppendLine("Please note that you will need to refund this credit card payment.")
                  End If
               End If
               If MessageBox.Show(sbMessage.ToString, "Confirm Void", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                  Exit Sub
               End If
               ' Bond voids reverse the bond payment entries and return the amount to the bond's
               ' available balance. A 200.00 detail raises BondAmountAvailable by 200.00. The
               ' balance lives on the detail's own CaseBond, or on the in-memory open case, or on
               ' a freshly loaded and saved cCaseBond.
               If String.Compare(p.PaymentType, "BOND", True) = 0 Then
                  Dim detail As cTransactionDetail = _transaction.TransactionDetails.GetReverseBondPaymentDetail(p)
                  detail.ReverseEntries(EditTransactionDate, Globals.Database.CurrentUser.PartyID, _transaction.CashierDate, Nothing)
                  If detail.CaseBond IsNot Nothing Then
                     detail.CaseBond.BondAmountAvailable += detail.TotalFee
                  Else
                     Dim nCaseID = Business.cCaseBond.CaseIDFromCaseBondID(tpayment.CaseBondID)
                     ' An open case keeps its own bond objects, so it is updated in memory to stay
                     ' in step; otherwise the bond is changed directly in storage.
                     If Globals.OpenCases.Contains(nCaseID) Then
                        CType(Globals.OpenCases(nCaseID), cGlobal.OpenCaseInfo).CaseObject.CaseBonds(tpayment.CaseBondID).BondAmountAvailable += detail.TotalFee
                     Else
                        Dim tCaseBond As New cCaseBond(Globals.Database, Globals)
                        tCaseBond.Load(tpayment.CaseBondID)
                        tCaseBond.BondAmountAvailable += detail.TotalFee
                        tCaseBond.Save()
                        tCaseBond.Dispose()
                     End If
                  End If
               End If
               ' The matching holding-account detail is voided with the current user and database
               ' time.
               If String.Compare(p.PaymentType, "HOLDACCOUNT", True) = 0 Then
                  Dim tDetail = _transaction.TransactionDetails.FirstOrDefault(Function(d)
                                                                                  Return d.RAR_DetailID = p.RAR_DetailID
                                                                               End Function)
                  If tDetail IsNot Nothing Then
                     tDetail.VoidByUserID = CurrentUser.PartyID
                     tDetail.VoidDate = Globals.Database.GetCurrentDateTime()
                     tDetail.Save()
                  End If
               End If
               tpayment.VoidPayment(Me.EditTransactionDate, CurrentUser.PartyID, False)
               ' Escrow debits are voided with the same matching rule the undo path uses to
               ' restore them.
               If tpayment.EscrowAccountID > 0 Then
                  For Each td As cTransactionDetail In _transaction.TransactionDetails
                     If td.TotalFee = tpayment.PaymentAmount AndAlso
                 td.EscrowAccountID = tpayment.EscrowAccountID AndAlso
                 td.eEntryType = eEntryType.Debit Then
                        td.VoidDate = Globals.Database.GetCurrentDateTime()
                        td.VoidByUserID = Globals.Database.CurrentUser.PartyID
                        td.Save()
                     End If
                  Next
               End If
               UndisposeCaseIfApplicable(tpayment)
            End If
            If tpayment IsNot Nothing Then
               ' The grid's cPayment is marked void with the edit date, and its related fees come
               ' off before the payment grid and totals are rebuilt.
               p.VoidDate = Me.EditTransactionDate
               cMF.RemoveRelatedFeesByPayment(p)
               UpdatePayments()
               Refactor()
            End If
         End If


      Else
         ' Delete path, for payments that are neither check-linked nor void-only.
         sbMessage = New StringBuilder
         sbMessage.AppendLine("Are you sure you want to delete this payment?")
         If String.Compare(p.PaymentType, "CREDIT CARD", True) = 0 Then
            If Me.Mode = ReceiptMode.ViewReceipt OrElse Me.Mode = ReceiptMode.ViewBondReceipt Then
               sbMessage.AppendLine("Please note that you will need to refund this credit card payment.")
            End If
         End If
         If MessageBox.Show(sbMessage.ToString, "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
         End If

         Dim x As Business.cPayment = p
         If x IsNot Nothing Then
            ' A stored payment is loaded by RealPaymentID when set, else PaymentID. Documents in
            ' set 0 are deleted and saved first, then the payment row itself.
            If x.RealPaymentID > 0 OrElse x.PaymentID > 0 Then
               Dim tpayment As New Business.cTransactionPayment(Globals.Database, Globals)
               tpayment.Load(If(x.RealPaymentID > 0, x.RealPaymentID, x.PaymentID))
               For Each d In tpayment.Documents(0)
                  d.Delete(False)
               Next
               tpayment.Documents(0).Save()
               tpayment.Documents(0).Dispose()
               tpayment.Delete(True)
               tpayment.Dispose()
               tpayment = Nothing
            End If
            ' For a bond payment, bond use is switched off on its case instead of removing the
            ' payment from GlobalPayments; the final UpdateReceipt redraws the result.
            If String.Compare(p.PaymentType, "BOND", True) = 0 Then
               cMF(p.CaseBond.CaseID).UseBonds = False
            Else
               cMF.RemoveRelatedFeesByPayment(p)
               cMF.GlobalPayments.Remove(x)
               UpdateReceipt()
               UpdatePayments()
               Refactor()
            End If
         End If
      End If
      ' Runs for every path that does not return early, including the empty CheckID branch.
      UpdateReceipt()
   End Sub
   ''' <summary>
   ''' Each case that GetCaseIDsAffectedByVoidPayment returns and GetCaseFromTransactionCases finds
   ''' is offered for undisposal. The offer appears only when the case can auto-dispose and has a
   ''' non-blank AutoDispositionType; Yes calls DoAutoDisposition.
   ''' </summary>
   Private Sub UndisposeCaseIfApplicable(tpayment As cTransactionPayment)
      If _transaction IsNot Nothing AndAlso tpayment IsNot Nothing Then
         Dim CaseIDs = _transaction.GetCaseIDsAffectedByVoidPayment(tpayment)
         Dim tCase As cCase = Nothing
         For Each CaseID In CaseIDs
            tCase = GetCaseFromTransactionCases(CaseID)
            If tCase IsNot Nothing Then
               If tCase.CanAutoDispose AndAlso tCase.AutoDispositionType.Trim.Length > 0 Then
                  If MessageBox.Show($"Would you like to undispose case # {tCase.CaseNumber}?", "Undispose Case?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                     tCase.DoAutoDisposition()
                  End If
               End If
            End If
         Next
      End If
   End Sub
#End Region


#Region " Events "
   Private Sub fgPayments_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fgPayments.MouseClick
      ' Rows above Rows.Fixed are header rows, so clicks there are ignored.
      If Me.fgPayments.Row < Me.fgPayments.Rows.Fixed Then Exit Sub
      ' A click in column 0 removes the row's payment, gated by the TransactionAddRemovePayment
      ' right. A click in column 4 opens the scan view with no rights check, and p may be Nothing
      ' there.
      If Me.fgPayments.GetCellRect(Me.fgPayments.Row, 0).Contains(e.Location) Then
         If CurrentUser.Rights.CanAccess("TransactionAddRemovePayment") = False Then
            MessageBox.Show("You do not have permission to perform this operation.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
         End If
         Dim p As cPayment = TryCast(Me.fgPayments.Rows(Me.fgPayments.Row).UserData, cPayment)
         If p IsNot Nothing Then
            RemovePayment(p)
         End If
      ElseIf Me.fgPayments.GetCellRect(Me.fgPayments.Row, 4).Contains(e.Location) Then
         Dim p As cPayment = TryCast(Me.fgPayments.Rows(Me.fgPayments.Row).UserData, cPayment)
         ShowScanPayment(p)
      End If
   End Sub
   Private Sub btnProblems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProblems.Click
      ' Shows cMF's list of problems that block posting.
      MessageBox.Show(cMF.ProblemMessage(Globals).ToString, "Cannot Post", MessageBoxButtons.OK, MessageBoxIcon.Information)
   End Sub

   Private Sub chkApplyOverageAsRefund_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkApplyOverageAsRefund.CheckedChanged
      ' Each checkbox pushes its flag into cMF, then Refactor recalculates with the new setting.
      cMF.ApplyOverageAsRefund = chkApplyOverageAsRefund.Checked
      Me.Refactor()
   End Sub

   Private Sub chkApplyChangeAsRefund_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkApplyChangeAsRefund.CheckedChanged
      cMF.ApplyChangeAsRefund = chkApplyChangeAsRefund.Checked
      Me.Refactor()
   End Sub

#End Region

End Class
