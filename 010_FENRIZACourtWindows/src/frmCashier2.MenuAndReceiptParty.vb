' Keeps the cashier form's controls in step with the current transaction. UpdateMenu shows each
' action button by the user's rights and enables it by the receipt mode. It also refreshes the
' amount-to-pay label and the "Created By" caption. UpdateReceiptParty fills the receipt name and
' address fields from the transaction party, and SetPartyCombos uses it to set both party combos.
' UpdateNonCaseFees builds one panel item per fee that is not tied to a case, plus a total line.
' AddCasesToList adds cases chosen in a search and redraws the receipt once.
Imports FENRIZA.DradaNo
Imports FENRIZA.Common
Imports GotPromptTextControl
Imports TXTextControl

Imports FENRIZA.FENRIZALib.BaseEvents
Imports CourtConstants
Imports FENRIZA.Court.Business

Partial Public Class frmCashier2
    Inherits FENRIZAForm

#Region "Private Variables"

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Visibility comes from the user's rights and is set before the mode switch below, which only
    ''' changes Enabled, so a button hidden for lack of a right stays hidden in every mode.
    ''' </summary>
    Private Sub UpdateMenu()
        Me.btnOpenExisting.Visible = CurrentUser.Rights.CanAccess("TransactionOpen")
        Me.btnNew.Visible = CurrentUser.Rights.CanAccess("TransactionCreate")

        Me.btnAddCase.Visible = CurrentUser.Rights.CanAccess("TransactionAddRemoveCase")
        Me.btnAddFee.Visible = CurrentUser.Rights.CanAccess("TransactionAddRemoveNonCaseFee")
        Me.btnAddPayment.Visible = CurrentUser.Rights.CanAccess("TransactionAddRemovePayment")
        SetAddHoldAccountPaymentVisibility()
        Me.btnPostTransaction.Visible = CurrentUser.Rights.CanAccess("TransactionPost")
        Me.btnSaveTransaction.Visible = CurrentUser.Rights.CanAccess("TransactionSaveUnposted")
        Me.btnDeleteSavedTransaction.Visible = CurrentUser.Rights.CanAccess("TransactionDeleteUnposted")

        Me.btnPrintReceipt.Visible = True
        Me.btnPrintReceipt.Enabled = True

        Me.btnEditTransaction.Visible = CurrentUser.Rights.CanAccess("ModifyTransaction")

        Me.menuImportExport.Visible = CurrentUser.Rights.CanAccess("ImportExportPayments")
        Me.mnuInfo.Visible = True

        Me.btnCreatePaymentPlan.Visible = CurrentUser.Rights.CanAccess("CreatePaymentPlan")

        ' Adding one fee to all cases is offered only when more than one transaction case is
        ' loaded and HomogenousCourtType agrees, on top of the right itself.
        Me.btnAddFeeToAllCases.Visible = (CurrentUser.Rights.CanAccess("AddFeeToAllCases") _
            AndAlso _transactionCases.Count > 1 AndAlso HomogenousCourtType())

        btnSearchNSF.Visible = Globals.PaymentTypes.IsNSFEnabled

        ' With global payments present, the label sums what each case control will apply; for
        ' example, cases applying 50.00 and 25.50 show "Amount To Pay: 75.50". Without them, the
        ' total comes from cMF using the pending-receipt payment setting.
        If cMF IsNot Nothing Then
            If cMF.GlobalPayments.Count > 0 Then
                Dim dTotal As Decimal = 0
                ' Only ucRecieptCase controls are counted, so headers or other controls in
                ' pnlCases add nothing to the total.
                For Each ctl As Control In pnlCases.Controls
                    If TypeOf ctl Is ucRecieptCase Then
                        Dim ucCase As ucRecieptCase = DirectCast(ctl, ucRecieptCase)
                        dTotal += ucCase.PortionAppliedToPay
                    End If
                Next
                lblPortionTotal.Text = $"Amount To Pay: {Format(dTotal, "N")}"
            Else
                lblPortionTotal.Text =
                    $"Amount To Pay: {Format(cMF.AmountToPay(Globals.Settings.ePendingReceiptPaymentRequirement, Globals), "N")}"
            End If
        Else
            lblPortionTotal.Text = ""
        End If

        ' Set "Created By" button
        If Not _CreateBySet Then
            If _transaction IsNot Nothing Then
                ' The cParty is loaded only to read its login and is disposed right after the
                ' caption is set.
                Dim createdBy As New cParty(Database, Globals)
                createdBy.Load(_transaction.CreateByUserID)
                btnPendingTransactionCreatedBy.Text = $"Created By: {createdBy.UserLogin}"
                _CreateBySet = True

                createdBy.Dispose()
            Else
                btnPendingTransactionCreatedBy.Text = String.Empty
            End If
        End If

        ' Each mode sets Enabled on the same group of buttons, so a new mode must set all of them.
        ' Otherwise a button keeps whatever state the previous mode left.
        Select Case Mode
            Case ReceiptMode.Viewing
                btnOpenExisting.Enabled = True
                btnNew.Enabled = True
                btnSearchNSF.Enabled = True
                btnAddCase.Enabled = True
                btnAddFee.Enabled = True
                btnAddPayment.Enabled = True
                btnAddPaymentFromHoldingAccount.Enabled = True
                btnAddPaymentFromRorG.Enabled = True

                ' A non-empty problem message blocks posting. The Problems button appears only
                ' when there are payments and either more than one entry in cMF or fees under the
                ' -1 entry.
                If cMF.ProblemMessage(Globals).Length > 0 Then
                    btnPostTransaction.Enabled = False
                    btnProblems.Visible = (cMF.Count > 1 Or cMF.Item(-1).Fees.Count > 0) And (cMF.GlobalPayments.Count > 0)
                Else
                    btnPostTransaction.Enabled = True
                    btnProblems.Visible = False
                End If
                ' This check comes after the problem check, so a transaction with no global
                ' payments can never be posted, even when it has no problems.
                If cMF.GlobalPayments.Count = 0 Then
                    btnPostTransaction.Enabled = False
                End If
                btnSaveTransaction.Enabled = True
                btnDeleteSavedTransaction.Enabled = True

                ' While editing is possible the Edit button is hidden as well as disabled, and
                ' printing and the info menu stay off until the transaction is in a viewing state.
                btnEditTransaction.Visible = False
                btnEditTransaction.Enabled = False

                btnPrintReceipt.Enabled = False
                mnuInfo.Enabled = False

                btnCreatePaymentPlan.Enabled = True
            ' Read-only mode keeps only navigation (open, new, NSF search) and turns off every
            ' change, post, save, print and edit action.
            Case ReceiptMode.ReadOnlyNoChanges
                btnOpenExisting.Enabled = True
                btnNew.Enabled = True
                btnSearchNSF.Enabled = True
                btnAddCase.Enabled = False
                btnAddFee.Enabled = False
                btnAddPayment.Enabled = False
                btnAddPaymentFromHoldingAccount.Enabled = False
                btnAddPaymentFromRorG.Enabled = False
                btnPostTransaction.Enabled = False
                btnSaveTransaction.Enabled = False
                btnDeleteSavedTransaction.Enabled = False

                btnEditTransaction.Enabled = False

                btnPrintReceipt.Enabled = False
                mnuInfo.Enabled = False

                btnCreatePaymentPlan.Enabled = False
            Case ReceiptMode.NewTransaction, ReceiptMode.NewTransactionFromRavOrGav, ReceiptMode.PaymentFile
                btnOpenExisting.Enabled = True
                btnNew.Enabled = True
                btnSearchNSF.Enabled = True
                btnAddCase.Enabled = True
                btnAddFee.Enabled = True
                btnAddPayment.Enabled = True
                btnAddPaymentFromHoldingAccount.Enabled = True
                btnAddPaymentFromRorG.Enabled = True
                If cMF.ProblemMessage(Globals).Length > 0 Then
                    btnPostTransaction.Enabled = False
                    btnProblems.Visible = (cMF.Count > 1 Or cMF.Item(-1).Fees.Count > 0) And (cMF.GlobalPayments.Count > 0)
                Else
                    btnPostTransaction.Enabled = True
                    btnProblems.Visible = False
                End If
                If cMF.GlobalPayments.Count = 0 Then
                    btnPostTransaction.Enabled = False
                End If
                btnSaveTransaction.Enabled = True
                btnDeleteSavedTransaction.Enabled = True

                btnEditTransaction.Visible = False

                btnPrintReceipt.Enabled = False
                mnuInfo.Enabled = False

                btnCreatePaymentPlan.Enabled = True

            Case ReceiptMode.PresavedUnsavedChangesToViewing, ReceiptMode.PostedUnsavedChangesToViewing
                ' SetControlsEnabled runs first, so any of the buttons below that it touches end
                ' up with the values set here. Only Edit differs between this case and the
                ' prompt-saved case.
                SetControlsEnabled(False)
                btnOpenExisting.Enabled = True
                btnNew.Enabled = True
                btnSearchNSF.Enabled = True
                btnAddCase.Enabled = False
                btnAddFee.Enabled = False
                btnAddPayment.Enabled = False
                btnAddPaymentFromHoldingAccount.Enabled = False
                btnAddPaymentFromRorG.Enabled = False
                btnPostTransaction.Enabled = False
                btnSaveTransaction.Enabled = False
                btnDeleteSavedTransaction.Enabled = False

                btnEditTransaction.Enabled = True

                btnPrintReceipt.Enabled = True
                mnuInfo.Enabled = True
                btnCreatePaymentPlan.Enabled = False

                btnImages.Enabled = True
                btnTransactionDetail.Enabled = True
                btnPaymentImages.Enabled = True

            Case ReceiptMode.PromptSavedUnsavedChangesToViewing
                SetControlsEnabled(False)
                btnOpenExisting.Enabled = True
                btnNew.Enabled = True
                btnSearchNSF.Enabled = True
                btnAddCase.Enabled = False
                btnAddFee.Enabled = False
                btnAddPayment.Enabled = False
                btnAddPaymentFromHoldingAccount.Enabled = False
                btnAddPaymentFromRorG.Enabled = False
                btnPostTransaction.Enabled = False
                btnSaveTransaction.Enabled = False
                btnDeleteSavedTransaction.Enabled = False

                btnEditTransaction.Enabled = False

                btnPrintReceipt.Enabled = True
                mnuInfo.Enabled = True
                btnCreatePaymentPlan.Enabled = False

                btnImages.Enabled = True
                btnTransactionDetail.Enabled = True
                btnPaymentImages.Enabled = True
            ' In these modes open, new and NSF search are turned off, so the user cannot leave the
            ' unsaved changes by those buttons. Save and delete are off too, leaving post as the
            ' way forward.
            Case ReceiptMode.PresavedUnsavedChangesToNew, ReceiptMode.PostedUnsavedChangesToNew
                btnOpenExisting.Enabled = False
                btnNew.Enabled = False
                btnSearchNSF.Enabled = False
                btnAddCase.Enabled = True
                btnAddFee.Enabled = True
                btnAddPayment.Enabled = True
                btnAddPaymentFromHoldingAccount.Enabled = True
                btnAddPaymentFromRorG.Enabled = True
                btnPostTransaction.Enabled = True
                btnSaveTransaction.Enabled = False
                btnDeleteSavedTransaction.Enabled = False
                btnEditTransaction.Visible = False
                ' Printing is allowed here only for a transaction that already has a
                ' ReCashierDate, that is, one different from Date.MinValue.
                btnPrintReceipt.Enabled = (_transaction IsNot Nothing AndAlso _transaction.ReCashierDate <> Date.MinValue)
                If Me.cMF.GlobalPayments.Count = 0 Then
                    btnPostTransaction.Enabled = False
                End If
                mnuInfo.Enabled = True
                btnCreatePaymentPlan.Enabled = False
        End Select
        ' Open Case is shown and enabled after the switch, so it is available in every mode.
        btnOpenCase.Visible = True
        btnOpenCase.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the receipt fields from _transactionParty. With no party object, or a PartyID of 0 or
    ''' less, the fields are blanked and the combo is moved back to index 0 when it can be.
    ''' </summary>
    Private Sub UpdateReceiptParty(Optional clear As Boolean = False)
        If _transactionParty IsNot Nothing Then
            With _transactionParty
                If clear = False Then
                    If _transactionParty.PartyID > 0 Then
                        txtReceiptName.Text = .DisplayName
                        ' Address priority: the party's address on its case in this transaction,
                        ' then the party's current address, then its first stored address. If none
                        ' exists, the address fields keep their previous text.
                        Dim bDefaultToOriginalAddress As Boolean = True
                        If GetCaseFromTransactionCases(_transactionParty.CaseID) IsNot Nothing Then
                            ' The case address is used only when the case is among the transaction
                            ' cases and has an address for this party. The address object is
                            ' disposed once its fields are copied.
                            Dim partyAddress As cPartyAddress = GetCaseFromTransactionCases(_transactionParty.CaseID).GetCasePartyAddressForPartyID(_transactionParty.PartyID)
                            If partyAddress IsNot Nothing Then
                                txtAddress1.Text = partyAddress.Address1
                                txtAddress2.Text = partyAddress.Address2
                                txtCity.Text = partyAddress.City
                                txtState.Text = partyAddress.State
                                txtZip.Text = partyAddress.Zip
                                bDefaultToOriginalAddress = False
                            End If
                            If partyAddress IsNot Nothing Then
                                partyAddress.Dispose()
                            End If
                        End If

                        If bDefaultToOriginalAddress Then
                            If .Party.CurrentAddress IsNot Nothing Then
                                txtAddress1.Text = .Party.CurrentAddress.Address1
                                txtAddress2.Text = .Party.CurrentAddress.Address2
                                txtCity.Text = .Party.CurrentAddress.City
                                txtState.Text = .Party.CurrentAddress.State
                                txtZip.Text = .Party.CurrentAddress.Zip
                            ElseIf .Party.PartyAddresses.Count() > 0 Then
                                txtAddress1.Text = .Party.PartyAddresses.Items(0).Address1
                                txtAddress2.Text = .Party.PartyAddresses.Items(0).Address2
                                txtCity.Text = .Party.PartyAddresses.Items(0).City
                                txtState.Text = .Party.PartyAddresses.Items(0).State
                                txtZip.Text = .Party.PartyAddresses.Items(0).Zip
                            End If
                        End If
                        ' Before the form has loaded, the combo is not set here. bSetPartyCombos
                        ' marks it for SetPartyCombos to do later. mbLoadingCombo is raised only
                        ' while the selection is changed by code.
                        If bFormLoaded Then
                            mbLoadingCombo = True
                            cboFromCaseParty.SelectedItem = FindFromCashierParty(_transactionParty)
                            mbLoadingCombo = False
                        Else
                            bSetPartyCombos = True
                        End If
                    Else
                        txtReceiptName.Text = ""
                        txtAddress1.Text = ""
                        txtAddress2.Text = ""
                        txtCity.Text = ""
                        txtState.Text = ""
                        txtZip.Text = ""
                        ' The item-count guard keeps SelectedIndex = 0 from being set on an empty
                        ' combo.
                        If bFormLoaded AndAlso cboFromCaseParty.Items.Count > 0 Then
                            cboFromCaseParty.SelectedIndex = 0
                        End If
                    End If
                End If
            End With
        Else
            txtReceiptName.Text = ""
            txtAddress1.Text = ""
            txtAddress2.Text = ""
            txtCity.Text = ""
            txtState.Text = ""
            txtZip.Text = ""
            If bFormLoaded Then
                If cboFromCaseParty.DataSource IsNot Nothing Then
                    cboFromCaseParty.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the receipt party, then the on-behalf-of combo from the default on-behalf-of party of
    ''' the transaction case at index 1. With one case or fewer, no on-behalf-of party is selected.
    ''' </summary>
    Private Sub SetPartyCombos()
        Try
            UpdateReceiptParty()

            If _transactionCases.Count > 1 Then
                ' OBOCasePartyID is overwritten only when that case has a default party. Otherwise
                ' the value already in cMF decides whether the combo is cleared.
                If _transactionCases(1).DefaultTransactionOnBehalfOfParty IsNot Nothing Then
                    cMF.OBOCasePartyID = _transactionCases(1).DefaultTransactionOnBehalfOfParty.CasePartyID
                End If
                If cMF.OBOCasePartyID = 0 Then
                    Me.cboOBOCasePartyID.SelectedIndex = -1
                Else
                    Me.cboOBOCasePartyID.SelectedItem = FindOBOCashierParty(_transactionCases(1).DefaultTransactionOnBehalfOfParty)
                End If
            Else
                Me.cboOBOCasePartyID.SelectedIndex = -1
            End If

        Catch ex As Exception
            Throw
        Finally
            ' The deferral flag is cleared even when an exception is rethrown, so a failed attempt
            ' does not leave the combos marked as pending.
            bSetPartyCombos = False
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until cMF has a -1 entry, the key under which this file keeps fees that are not
    ''' tied to a case. Layout is suspended while items are added and resumed at the end, so the
    ''' panel lays out once.
    ''' </summary>
    Private Sub UpdateNonCaseFees()

        If cMF.ContainsKey(-1) = False Then Return

        pnlNonCases.SuspendLayout()
        pnlNonCaseHeader.Visible = _MasterFinancial(-1).Fees.Count > 0
        pnlNonCaseFooter.Visible = pnlNonCaseHeader.Visible
        Dim item As ucFeeRecieptItem = Nothing

        ' Items are named by CaseFeeID, so fees already shown are skipped and repeated calls add
        ' only new fees. Refund-overage fees are never listed.
        For Each fee As cFeeThumbnail In _MasterFinancial(-1).Fees
            If Not fee.IsRefundOverage Then
                If pnlNonCases.Controls.ContainsKey(fee.CaseFeeID.ToString) = False Then
                    item = New ucFeeRecieptItem(fee)
                    item.Name = fee.CaseFeeID.ToString
                    ' Each fee item reports removal and refactoring through these handlers. The
                    ' total line below gets neither, because it is not a removable fee.
                    AddHandler item.RemoveFee, AddressOf RemoveFee
                    AddHandler item.Refactor, AddressOf Refactor
                    ' With top docking, bringing each new item to the front places it below the
                    ' items already in the panel, so fees appear in the order added.
                    item.Dock = DockStyle.Top
                    pnlNonCases.Controls.Add(item)
                    item.BringToFront()
                End If
            End If
        Next

        If cMF.Item(-1).Fees.Count > 0 Then
            ' add the total line
            ' Any existing total line is replaced so its amount matches the current fees.
            If pnlNonCases.Controls.ContainsKey("TOTAL") Then
                pnlNonCases.Controls("TOTAL").Dispose()
            End If
            If pnlNonCases.Controls.ContainsKey("TOTAL") = False Then
                ' The total line is a fee thumbnail with no fee behind it, holding the current
                ' outstanding non-case total and marked DisableControl.
                Dim feeTotal As New cFeeThumbnail(Nothing, cMF.Item(-1).TotalOutstanding(Globals), False)
                feeTotal.DisableControl = True

                item = New ucFeeRecieptItem(feeTotal)
                item.Name = "TOTAL"
                item.Dock = DockStyle.Top
                pnlNonCases.Controls.Add(item)
                item.BringToFront()
            Else
                ' An existing total line is brought to the front again so it stays below any fee
                ' added in this pass.
                pnlNonCases.Controls("TOTAL").BringToFront()
            End If
        Else
            ' When no non-case fees remain, any leftover total line is taken out of the panel.
            If pnlNonCases.Controls.ContainsKey("TOTAL") = True Then
                pnlNonCases.Controls.RemoveByKey("TOTAL")
            End If
        End If
        pnlNonCases.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Handles a case search result. AddCase runs for every returned ID, and UpdateReceipt runs
    ''' once only if at least one call returned True. For example, three IDs with one accepted give
    ''' a single redraw, and none accepted give none.
    ''' </summary>
    Private Sub AddCasesToList(sender As Object, e As CaseSearchEventArgs)
        Dim bDoIt As Boolean = False
        For Each iIndex As Integer In e.CaseIDs
            If AddCase(iIndex, False) Then
                bDoIt = True
            End If
        Next
        If bDoIt Then
            UpdateReceipt()
        End If
    End Sub


#End Region

End Class
