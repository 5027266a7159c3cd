' Loads a saved cashier receipt into the form by its ID. It first closes any open transaction and
' resets the panels. It then builds _transactionCases from the cases the transaction touches,
' found through its details, bond GL details, check bonds, the import file lines and its payments.
' That list and the transaction go to cMF.LoadFromTransaction, and the grid, payer fields and
' total labels are filled from the result. A progress form is hooked to this form's events, and to
' cMF's events only around that call. TransactionCasesContains keeps case IDs in the list unique,
' and UpdateTotals reapplies payments and sets the receipt number and status text by Mode.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.cTransaction
Imports FENRIZA.Windows
Imports System.Text
Imports FENRIZALib
Imports FENRIZA.Court.CourtControls.Constants

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Form Related"

    ''' <summary>
    ''' An ID of zero or less skips the whole load and only shows the not-found message. A failed
    ''' lock does not abort; the receipt opens view-only instead.
    ''' </summary>
    Private Sub OpenExistingTransactionByTransactionID(ByVal pTransactionID As Integer)


        ' The progress form lives for the whole call; the outer Finally closes it, unhooks the
        ' three events and disposes it, even after an early Exit Sub.
        Dim frmProg As New frmProgress


        Try
            AddHandler UpdateMessage, AddressOf frmProg.ChangeMessage
            AddHandler UpdateProgress, AddressOf frmProg.Increment
            AddHandler RestartProgress, AddressOf frmProg.StartProgress

            ' The form stays disabled for the whole load and is re-enabled in Finally on every
            ' exit path, including the early exit when CloseTransaction returns False.
            ThisFormEnabled = False

            'make sure current transaction is closed
            If CloseTransaction(True, True) = False Then Exit Sub
            ' Mode is set as a raw number here; the ReceiptMode checks below may replace it after
            ' the transaction loads.
            Mode = 1

            Me.SuspendLayout()

            Me.SplitContainer1.Visible = True

            EnableTextBoxes(False)

            ugbReceiptInfo.Visible = True
            ugbCaseFees.Visible = True
            ugbNonCaseFees.Visible = True
            ugbPayments.Visible = True

            UpdateTotals()
            UpdateMenu()

            SetControlsEnabled(False)

            LoadcboOBOCasePartyID()
            LoadcboFromCaseParty()

            Me.ResumeLayout()

            ' The placeholder case with CaseID -1 is created once, kept in _NonCase for later
            ' calls, and added to _transactionCases and cMF only when each lacks it.
            If Me.TransactionCasesContains(-1) = False Then
                If _NonCase Is Nothing Then
                    _NonCase = New cCase(Nothing, Nothing)
                    _NonCase.CaseID = -1
                End If
                _transactionCases.Add(_NonCase)
            End If
            If cMF.ContainsKey(-1) = False Then cMF.AddCase(_NonCase)
            ' ************* Begin Transaction Load *************

            If pTransactionID > 0 Then
                ' The transaction must be loaded before LockTransaction, since the lock, escrow,
                ' cashier date and documents below all read from it.
                _transaction = New cTransaction(Database, Globals)
                _transaction.Load(pTransactionID)

                'need to lock before set payment plan
                Dim bViewOnly As Boolean = False
                ' When the lock fails, Refresh rereads the record so LockByUserID names the
                ' current holder. The clerk is looked up in Globals.PartyClerks first and loaded
                ' from the database only if absent.
                If _transaction.LockTransaction = False Then
                    'The lock failed because:
                    _transaction.Refresh()
                    Dim p As cParty = Globals.PartyClerks.Item(_transaction.LockByUserID)
                    If p Is Nothing Then
                        p = New cParty(Database, Globals)
                        p.Load(_transaction.LockByUserID)

                    End If

                    MessageBox.Show(String.Format("This transaction is currently checked out by {0}.", p.UserLogin), "Cannot Open Receipt", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' bViewOnly stops the temp-receipt branch below, so a receipt locked by
                    ' someone else is never switched to editable NewTransaction mode.
                    Mode = ReceiptMode.ViewTransaction
                    bViewOnly = True
                End If

                ' The escrow picker is set only when the account ID is positive and listed in
                ' Globals.EscrowAccounts; otherwise it keeps its current value.
                If _transaction.EscrowAccountID > 0 Then
                    If Globals.EscrowAccounts.Contains(_transaction.EscrowAccountID) = True Then
                        pittEscrowAccount.Value = _transaction.EscrowAccountID
                    End If
                End If

                'if there is no cashier date then it's a temp receipt
                If _transaction.CashierDate = Nothing AndAlso bViewOnly = False Then
                    ' A receipt with no cashier date that this user could lock is reopened as an
                    ' editable new transaction, and the totals and menu are refreshed for that
                    ' mode.
                    Mode = ReceiptMode.NewTransaction

                    SetControlsEnabled(True)
                    UpdateTotals()
                    UpdateMenu()
                End If

                ' An import text document on the first document sets ImportMode, overriding both
                ' the view-only and new-transaction modes set above.
                ImportDocument = _transaction.Documents(0).GetImportTextFileDocument
                If Not ImportDocument Is Nothing Then Mode = ReceiptMode.ImportMode

                Dim lCaseID As Integer = 0
                Dim lCase As cCase = Nothing

                ' Without an import file, each detail yields its case in priority order: a case
                ' fee ID maps straight to a case. Otherwise the detail's bond GL lines are used,
                ' and only when it has no GL lines are the bonds on the transaction's check used.
                If ImportDocument Is Nothing Then
                    lblFileName.Text = ""

                    Dim nMax As Integer = _transaction.TransactionDetails.Count
                    ' The progress bar is sized to the detail count and advances by one per
                    ' detail, so it fills exactly once through the loop.
                    RaiseEvent RestartProgress(String.Format("Loading Details and opening cases...({0} Details)", nMax, 0), nMax, 0)
                    frmProg.Show()
                    ' DoEvents lets the progress form paint before the loop starts holding the UI
                    ' thread.
                    Application.DoEvents()
                    Dim nCurr As Integer = 0

                    For Each td As cTransactionDetail In _transaction.TransactionDetails
                        nCurr += 1
                        RaiseEvent UpdateProgress(1)
                        RaiseEvent UpdateMessage(String.Format("Loading detail {0} of {1}", nCurr, nMax))

                        If td.CaseFeeID > 0 Then
                            lCaseID = cCaseFee.GetCaseIDFromCaseFeeID(td.CaseFeeID)
                            If lCaseID > 0 AndAlso Me.TransactionCasesContains(lCaseID) = False Then

                                lCase = Globals.OpenGlobalCase(lCaseID)
                                If lCase IsNot Nothing Then _transactionCases.Add(lCase)
                            End If


                        Else
                            'There are other types of GLDetail to link a case to such as Bond and restitution
                            If td.GLDetails.Count > 0 Then

                                For Each tgl As cGLDetail In td.GLDetails
                                    If tgl.CaseBondID > 0 Then
                                        Dim tCaseid As Integer = cCaseBond.CaseIDFromCaseBondID(tgl.CaseBondID)
                                        If tCaseid > 0 AndAlso Me.TransactionCasesContains(tCaseid) = False Then
                                            lCase = Globals.OpenGlobalCase(tCaseid)
                                            If lCase IsNot Nothing Then _transactionCases.Add(lCase)
                                        End If
                                    End If
                                Next

                            Else
                                'if check has bond then add the case
                                Dim ch As New cCheck(Database, Globals)

                                ' The check is found by transaction ID, not by detail, so the same
                                ' check is reloaded for every detail that has neither a case fee
                                ' nor GL lines. A CheckID of zero or less means no check was
                                ' found.
                                ch.Load(cCheck.CheckIDFromTransactionID(pTransactionID))
                                If ch.CheckID > 0 Then

                                    For Each chd As cCheckDetail In ch.CheckDetails
                                        If chd.BondID > 0 Then
                                            lCaseID = cCaseBond.CaseIDFromCaseBondID(chd.BondID)
                                            If lCaseID > 0 AndAlso Me.TransactionCasesContains(lCaseID) = False Then

                                                lCase = Globals.OpenGlobalCase(lCaseID)
                                                If lCase IsNot Nothing Then _transactionCases.Add(lCase)
                                            End If
                                        End If
                                    Next
                                End If
                                ' Disposed whether or not a check was found.
                                ch.Dispose()
                            End If
                        End If

                    Next
                Else
                    ' Shows the text after the last dot of the extension, e.g. ".csv" gives "csv".
                    ' With no dot, LastIndexOf returns -1 and the whole string is shown.
                    lblFileName.Text = ImportDocument.DocumentExtension.Substring(ImportDocument.DocumentExtension.LastIndexOf(".") + 1)

                    Using st As New System.IO.StreamReader(ImportDocument.ImageStream)
                        Dim csSplit As String = ImportDocument.ImportFileDelimeter
                        Dim sline As String = String.Empty
                        Dim sSplit() As String

                        ' Each file line names its case in the last delimited field; only values
                        ' above zero that are not already listed open a case.
                        Do Until st.EndOfStream
                            sline = st.ReadLine
                            sSplit = Split(sline, csSplit)
                            lCaseID = CIntFromString(sSplit(sSplit.GetUpperBound(0)))

                            If lCaseID > 0 AndAlso Me.TransactionCasesContains(lCaseID) = False Then

                                lCase = Globals.OpenGlobalCase(lCaseID)
                                If lCase IsNot Nothing Then _transactionCases.Add(lCase)
                            End If
                        Loop
                    End Using



                    ' Attaches each case-fee detail to the CaseFee object of a case opened by the
                    ' file pass above. That case must already be in _transactionCases, since lCase
                    ' is used without a Nothing check.
                    For Each td As cTransactionDetail In _transaction.TransactionDetails
                        'get case from casefeeid
                        If td.CaseFeeID > 0 Then
                            lCaseID = cCaseFee.GetCaseIDFromCaseFeeID(td.CaseFeeID)
                            lCase = GetCaseFromTransactionCases(lCaseID)

                            td.CaseFee = lCase.CaseFees(td.CaseFeeID)
                        End If

                    Next
                    ' The stream is released after this pass; ImageStream is read again for the
                    ' grid rows further down.
                    ImportDocument.DisposeOfImageStream()
                End If

                frmProg.Hide()
                ' Payments add cases the details may not reach. A bond payment gives one case
                ' through its bond ID, and a restitution payment can give several case IDs, each
                ' added once.
                For Each tp As cTransactionPayment In _transaction.TransactionPayments
                    If tp.PaymentType.PaymentTypeIs("BOND") Then
                        lCaseID = cCaseBond.CaseIDFromCaseBondID(tp.CaseBondID)
                        If lCaseID > 0 AndAlso Me.TransactionCasesContains(lCaseID) = False Then

                            lCase = Globals.OpenGlobalCase(lCaseID)
                            If lCase IsNot Nothing Then _transactionCases.Add(lCase)
                        End If
                    ElseIf tp.PaymentType.PaymentTypeIs("RESTITUTION") Then
                        Dim lCaseIDs As List(Of Integer) = cCaseCharge.CaseIDsFromRestitutionID(tp.RestitutionID)
                        For Each lcid As Integer In lCaseIDs
                            If lcid > 0 AndAlso Me.TransactionCasesContains(lcid) = False Then

                                lCase = Globals.OpenGlobalCase(lcid)
                                If lCase IsNot Nothing Then _transactionCases.Add(lCase)
                            End If
                        Next
                    End If
                Next

                ' Cases opened from the details and payments above are all in
                ' _transactionCases at this point and are searched.
                If _transaction.PaymentPlanID > 0 Then 'find case with payment plan
                    ' Searches only the cases gathered so far; the first case holding the plan
                    ' wins, and cMF is given the same plan object.
                    For Each c As cCase In _transactionCases
                        If c.PaymentPlans.Contains(_transaction.PaymentPlanID) = True Then
                            _transaction.SetPaymentPlan(c.PaymentPlans.Item(_transaction.PaymentPlanID))
                            cMF.PaymentPlan = _transaction.PaymentPlan

                            Exit For
                        End If
                    Next
                End If

                '*************** End open of transaction
                frmProg.Show()

                ' If LoadFromTransaction throws, the error is shown and the sub exits, skipping
                ' the grid and label fill. The inner Finally unhooks cMF's events and the outer
                ' Finally cleans up the progress form.
                Try
                    AddHandler cMF.UpdateMessage, AddressOf frmProg.ChangeMessage
                    AddHandler cMF.UpdateProgress, AddressOf frmProg.Increment
                    AddHandler cMF.RestartProgress, AddressOf frmProg.StartProgress
                    cMF.LoadFromTransaction(_transaction, _transactionCases)

                Catch ex As Exception
                    CourtGlobal.ShowError(ex, "")
                    Exit Sub
                Finally
                    RemoveHandler cMF.UpdateMessage, AddressOf frmProg.ChangeMessage
                    RemoveHandler cMF.UpdateProgress, AddressOf frmProg.Increment
                    RemoveHandler cMF.RestartProgress, AddressOf frmProg.StartProgress
                End Try
                frmProg.Hide()

                'Get details and put on grid
                RaiseEvent RestartProgress("Updating Receipt", _transactionCases.Count, 0)
                frmProg.Show()
                ' UpdateReceipt fills the grid from the financials cMF has just built, which is
                ' why it must run after LoadFromTransaction.
                UpdateReceipt()
                frmProg.Hide()

                'get payment party
                With _transaction
                    txtReceiptName.Text = .TransactionName
                    txtAddress1.Text = .Address1
                    txtAddress2.Text = .Address2
                    txtCity.Text = .City
                    txtState.Text = .State
                    txtZip.Text = .Zip

                    'find cashierparty name
                    _transactionParty = New cCaseParty(Database, Globals)
                    ' The payer is matched by exact DisplayName equality with TransactionName
                    ' across every case party. binbreak carries the inner Exit For out of the
                    ' outer loop, so only the first match is used. With no match,
                    ' _transactionParty stays a new, unloaded cCaseParty.
                    Dim binbreak As Boolean = False
                    For Each c As cCase In _transactionCases
                        For Each cp As cCaseParty In c.CaseParties
                            If cp.DisplayName = .TransactionName Then
                                _transactionParty.Load(cp.CasePartyID)
                                mbLoadingCombo = True
                                cboFromCaseParty.SelectedItem = FindFromCashierParty(_transactionParty)
                                mbLoadingCombo = False
                                binbreak = True
                                Exit For
                            End If
                        Next
                        If binbreak = True Then Exit For
                    Next

                    cMF.OBOCasePartyID = .OBOCasePartyID
                    ' A temp receipt has no cashier date, so this shows the default Date value's
                    ' short date.
                    lblAccountingDate.Text = .CashierDate.ToShortDateString
                End With

                'load from text file is it exists
                If Mode = ReceiptMode.ImportMode Then

                    ' The second pass over the import file writes each line's values onto the grid
                    ' row of its case. The case ID again comes from the last field.
                    Dim csSplit As String = ImportDocument.ImportFileDelimeter

                    Dim lColumnCount As Integer = 0
                    Dim SplitString() As String
                    Dim csfULLpath As String = String.Empty
                    Dim fgRow As Integer = 0
                    Dim lCaseID2 As Integer = 0
                    Dim lRowCt As Integer = 0

                    Using st As New System.IO.StreamReader(ImportDocument.ImageStream)
                        Do While Not st.EndOfStream
                            lRowCt += 1
                            SplitString = Split(st.ReadLine, csSplit)

                            lCaseID2 = CIntFromString(SplitString(SplitString.GetUpperBound(0)))

                            ' Row 0 holds the transaction fee, so only rows above zero are
                            ' written; lines whose case has no row are skipped.
                            fgRow = FindfgCases2RowIndex(lCaseID2)

                            'rownumber 0 = tranfee
                            If fgRow > 0 Then
                                ' The six fields are counted back from the last one. For example,
                                ' with eight fields (upper bound 7), NonCase is index 2, Amount 3,
                                ' NotApplied 4, Total 5, PPFeeAdded 6 and CaseID 7. A line
                                ' therefore needs at least six fields.
                                lColumnCount = SplitString.GetUpperBound(0)
                                ' Line records the 1-based position of the line in the file,
                                ' counting lines that matched no grid row.
                                fgCases2.Rows(fgRow).Item("Line") = lRowCt
                                fgCases2.Rows(fgRow).Item("NonCase") = SplitString(lColumnCount - 5)
                                fgCases2.Rows(fgRow).Item("Amount") = SplitString(lColumnCount - 4)
                                fgCases2.Rows(fgRow).Item("NotApplied") = SplitString(lColumnCount - 3)
                                fgCases2.Rows(fgRow).Item("Total") = SplitString(lColumnCount - 2)
                                fgCases2.Rows(fgRow).Item("PPFeeAdded") = SplitString(lColumnCount - 1)
                                fgCases2.Rows(fgRow).Item("CaseID") = SplitString(lColumnCount)
                            End If

                        Loop
                    End Using
                    ImportDocument.DisposeOfImageStream()
                End If

                SplitContainer1.Visible = True

                ' Labels are taken from cMF's totals after loading. Amount outstanding is computed
                ' here as fees minus previous payments, e.g. 150.00 - 40.00 shows 110.00; "N"
                ' formats with group separators and two decimals.
                lblRefundDue.Text = Format(cMF.TotalRefund, "N")
                lblChangeDue.Text = Format(cMF.TotalChange, "N")
                lblOverage.Text = Format(cMF.TotalOverage, "N")
                lblTotalFees.Text = Format(cMF.TotalFees, "N")
                lblTotalPreviousPaid.Text = Format(cMF.TotalPreviousPaid, "N")
                lblAmountOutstanding.Text = Format(cMF.TotalFees - cMF.TotalPreviousPaid, "N")
                lblCasePayApplied.Text = Format(cMF.TotalCaseApplied, "N")
                lblBalance.Text = Format(cMF.TotalBalance(Globals), "N")
                lblNonCaseTotal.Text = Format(cMF.TotalNonCaseFees, "N")
                lblPayTender.Text = Format(cMF.TotalPayment, "N")
                lblTotalApplied.Text = Format(cMF.TotalPayApplied, "N")

                ' The location and refund reason are copied onto the container's bound transaction
                ' object, and then the two translated text boxes are reloaded from it.
                If MainFenrizaContainerControl.ClassObject IsNot Nothing Then
                    CType(MainFenrizaContainerControl.ClassObject, cTransaction).PaymentLocation = _transaction.PaymentLocation
                    CType(MainFenrizaContainerControl.ClassObject, cTransaction).RefundReason = _transaction.RefundReason
                    FenrizaClassAssigner1.Reload(PaymentLocFenrizaTranslatedTextBox)
                    FenrizaClassAssigner1.Reload(RefundReasonFenrizaTranslatedTextBox)
                End If


            Else
                ' Reached only for IDs of zero or less; a positive ID that matches no record is
                ' not checked here.
                MessageBox.Show("Could not find transactionid " & CStr(pTransactionID), "Transaction Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally

            ' Runs on every exit path, including exceptions and both early Exit Sub statements.
            ThisFormEnabled = True
            frmProg.Close()
            RemoveHandler UpdateMessage, AddressOf frmProg.ChangeMessage
            RemoveHandler UpdateProgress, AddressOf frmProg.Increment
            RemoveHandler RestartProgress, AddressOf frmProg.StartProgress
            frmProg.Dispose()
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Linear scan by CaseID over _transactionCases; the callers above use it before every Add to
    ''' keep case IDs in the list unique.
    ''' </summary>
    Private Function TransactionCasesContains(ByVal piCaseId As Integer) As Boolean

        For Each lcase As cCase In _transactionCases
            If lcase.CaseID = piCaseId Then
                Return True
            End If
        Next
        Return False
    End Function

#Region " Payment Related"

    ''' <summary>
    ''' Reapplies payments across every case financial and then gathers the Conundrum text of every
    ''' fee into one message box. Several messages are joined one per line, and nothing is shown
    ''' when all are empty.
    ''' </summary>
    Private Sub UpdateTotals()

        _MasterFinancial.ApplyPayments(Globals, True, False, False)

        'add message if any
        Dim lMessage As New StringBuilder
        For Each cf As cCaseMasterFinancial In _MasterFinancial
            For Each f As cFeeThumbnail In cf.Fees
                If Not String.IsNullOrEmpty(f.Conundrum) Then lMessage.AppendLine(f.Conundrum)
            Next
        Next

        If lMessage.Length > 0 Then
            MessageBox.Show(lMessage.ToString, "Cashier", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


        UpdatePayments()

        ' In these modes the receipt shows PENDING and Unposted and returns before
        ' btnPostTransaction is touched. The remaining modes show the stored status and receipt
        ' number and disable posting.
        If Mode = ReceiptMode.Closed OrElse Mode = ReceiptMode.ModifyClosedTransaction OrElse Mode = ReceiptMode.OpenTransaction OrElse Mode = ReceiptMode.NewTransaction OrElse Mode = ReceiptMode.PaymentFile Then
            lblReceiptNumber.Text = "PENDING"

            lblStatus.Text = String.Format("Status: {0}", "Unposted")

            Exit Sub
        End If
        If _transaction IsNot Nothing Then

            lblStatus.Text = String.Format("Status: {0}", _transaction.Status)

            ' VoidDate is compared with the default Date value; any other date marks the receipt
            ' void and prefixes its number with "VOID- ".
            If _transaction.VoidDate <> Nothing Then
                lblReceiptNumber.Text = "VOID- " & _transaction.ReceiptNumber.ToString
            Else
                lblReceiptNumber.Text = _transaction.ReceiptNumber.ToString
            End If
        End If

        btnPostTransaction.Enabled = False


    End Sub

#End Region

End Class
