' Handles a posted cashier transaction from the receipt form: viewing its images, opening or
' printing its reports, and editing it. Editing reloads the transaction by ID and runs several
' gates: the closed accounting date, outgoing checks, created checks, a confirmation and a
' supervisor override. It then reverses the old transaction and saves it as Modified. Finally it
' rebuilds an unposted receipt from the cases, payments, fees, party, payment plan and import file
' captured from it. Every path works on the shared _transaction, _transactionCases and cMF fields,
' so the reversal finishes before StartNewTransaction is called. The holding-account and
' registry/garnishment properties keep their add-payment buttons in step with both the enabled
' flag and the user's rights.
Imports C1.Win.C1FlexGrid
Imports System
Imports CourtConstants
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Properties"

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' Only a posted transaction has stored documents, so a null _transaction stops here with a
    ''' message instead of opening an empty viewer.
    ''' </summary>
    Private Sub ShowReceiptImages()
        If _transaction Is Nothing Then
            MessageBox.Show("Cannot view images until the transaction is posted.", "Cannot View Images", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Documents are reloaded first so that images attached since the transaction was loaded
        ' appear in the viewer.
        _transaction.ReloadDocuments()
        Dim c As New Collections.Specialized.ListDictionary
        ' The viewer receives a single entry pointing at the transaction itself, keyed as the
        ' table name, a pipe, then the record ID.
        c.Add(_transaction.GetTableName & "|" & _transaction.ID.ToString, _transaction)
        ' The viewer opens modally with no add or replace actions, and its case-search controls
        ' are hidden because the item to show is already fixed.
        Using theForm As New frmImageControl(c, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
            theForm.btnSearch.Visible = False
            theForm.txtCaseNumber.Visible = False
            theForm.lblUCN.Visible = False
            theForm.btnSearch.Visible = False
            theForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Looks up a report-type query by key, fills its parameters from the transaction, and shows
    ''' the result as a non-modal child of the main window.
    ''' </summary>
    Private Sub ShowReport(ByVal pReportKey As String)
        If _transaction Is Nothing Then
            MessageBox.Show("Please post the transaction first!")
            Exit Sub
        End If
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType(pReportKey, "Report")
        If lQuery IsNot Nothing Then
            lQuery.LoadQueryFieldsFromItem(_transaction.ToBaseItem, "", True)
            Dim lReport As IReport
            lReport = bReport.CreateReport(lQuery)
            Dim lForm As New frmReport(lReport)
            ' The report form owns the report and disposes it when it closes; the caption puts the
            ' query description and the transaction on separate lines.
            lForm.DisposeReport = True
            lForm.MdiParent = CourtGlobal.HandleToMainForm
            lForm.Text = lQuery.Description & vbNewLine & _transaction.ToString
            lForm.DisplayReport()
            lForm.Show()
        Else
            ' An unknown key only produces a message; no window is opened.
            MessageBox.Show("Could not find " & pReportKey & " in the query table.", "Could Not Display Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Prints the query with the given ID for this transaction alone, passing it as a one-element
    ''' item array.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        If _transaction Is Nothing Then
            MessageBox.Show("Cannot view reports until the transaction is posted.", "Cannot Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim lItemList As New List(Of FENRIZABaseClassItem)
        lItemList.Add(_transaction)
        Dim lCase As cCase = Nothing 'ALL Reports from cashiering are transaction reports and do not display any case info
        Printing.Print(CourtGlobal.Globals.Queries(piQueryID), lItemList.ToArray, lCase, Nothing, Nothing, "", 1, True, False, False, Nothing)
        lItemList.Clear()
        lItemList = Nothing
    End Sub

    ''' <summary>
    ''' Turns a posted transaction back into an editable receipt. Any refusal at a gate exits, and
    ''' the outer Finally still re-enables the form, detaches the progress handlers and disposes the
    ''' progress form. After the reversal, the captured data is replayed onto a new transaction.
    ''' </summary>
    Public Sub EditTransaction()
        Dim frmP As New frmProgress
        Dim sMessage As New System.Text.StringBuilder
        Try
            ' The transaction is rebuilt from the database by ID, so the checks below see its
            ' stored state rather than what the form holds.
            Dim lTransactionID As Integer = _transaction.ID
            _transaction.Dispose()
            _transaction = New cTransaction(CourtGlobal.Database, CourtGlobal.Globals)
            OpenExistingTransactionByTransactionID(lTransactionID)
            ' Form progress events are forwarded to the progress dialog until the outer Finally
            ' removes them.
            AddHandler UpdateMessage, AddressOf frmP.ChangeMessage
            AddHandler UpdateProgress, AddressOf frmP.Increment
            AddHandler RestartProgress, AddressOf frmP.StartProgress

            ' This check uses today's date, not the transaction's cashier date. Silent posting
            ' skips both this check and the outgoing-check test.
            If Not _PostSilent AndAlso Not CourtGlobal.Globals.AccountingDateIsOpen(CourtGlobal.Database.GetCurrentDateTime) Then
                sMessage.AppendLine(String.Format("Accounting date {0} is closed and no receipts may be modified.",
                                            CourtGlobal.Database.GetCurrentDateTime.ToShortDateString()))
                MessageBox.Show(sMessage.ToString, "Accounting Date Is Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Not _PostSilent AndAlso _transaction.OutgoingCheckTransaction Then
                sMessage.AppendLine("This transaction creates an outgoing check.")
                sMessage.AppendLine("Please use the check screen to modify this check.")
                MessageBox.Show(sMessage.ToString, "Cannot Modify Here", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ThisFormEnabled = False
            Dim bShowOverride = True
            ' CheckForCreatedChecks returns False when the user declines its prompt. It clears
            ' bShowOverride whenever its own prompt completes, so the second confirmation below
            ' appears only if that method hit an error and kept its defaults.
            If Not CheckForCreatedChecks(bShowOverride) Then Exit Sub
            If bShowOverride Then
                sMessage.AppendLine("All accounting entries for this transaction will be reversed.")
                sMessage.AppendLine("Do you wish to continue?")
                If Not _PostSilent Then
                    If MessageBox.Show(sMessage.ToString, "Entries Will Be Modified", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If

            ' A fresh builder keeps the earlier prompt text out of any later message.
            sMessage = New Text.StringBuilder
            Dim bIsReversal As Boolean = False
            ' When the edit happens on a later day than the original receipt and that accounting
            ' date is still open, the reversal is dated one second after the original, so 10:15:00
            ' becomes 10:15:01 on the original day. Otherwise the date comes from the override
            ' dialog or the current time below.
            If CourtGlobal.Database.GetCurrentDateTime.Date <> _transaction.CashierDate.Date Then
                If Not _transaction.AccountingDateIsClosed Then
                    EditTransactionDate = DateAdd(DateInterval.Second, 1, _transaction.CashierDate)
                    bIsReversal = True
                End If
            End If

            Dim lPartyID As Integer
            If Not _PostSilent AndAlso CourtGlobal.Globals.Settings.RequireOverrideForModifyTransaction Then
                ' An override is demanded when the original accounting date is closed or the user
                ' lacks the right to edit without a supervisor; the approving party is then
                ' recorded on the reversal.
                If Not CourtGlobal.Globals.AccountingDateIsOpen(_transaction.CashierDate) OrElse Not CourtGlobal.CurrentUser.Rights.CanAccess("EditTransactionWithoutSupervisorOverride") Then
                    Using fOverride As New frmOverride(_transaction.ToBaseItem, "Modify Transaction")
                        If fOverride.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                        If Not bIsReversal Then EditTransactionDate = fOverride.EnteredDate
                        lPartyID = fOverride.OverridePartyID
                    End Using
                Else
                    If Not bIsReversal Then EditTransactionDate = CourtGlobal.Database.GetCurrentDateTime
                    lPartyID = CourtGlobal.CurrentUser.PartyID
                End If
            Else
                If Not bIsReversal Then EditTransactionDate = CourtGlobal.Database.GetCurrentDateTime
                lPartyID = CourtGlobal.Database.CurrentUser.PartyID
            End If
            EditTransactionPartyID = lPartyID

            'first pick up variables for this transaction
            Dim oParty As New cCaseParty(CourtGlobal.Database, CourtGlobal.Globals)
            ' Receipt name and address are captured before StartNewTransaction and written back
            ' afterwards only when no party ID is available.
            Dim oReceiptName As String = txtReceiptName.Text.Trim
            Dim oAddress1 As String = txtAddress1.Text.Trim
            Dim oAddress2 As String = txtAddress2.Text.Trim
            Dim oCity As String = txtCity.Text.Trim
            Dim oState As String = txtState.Text.Trim
            Dim oZip As String = txtZip.Text.Trim

            ' A case-party ID loads the full record; failing that, only the party ID is set. With
            ' neither, oParty keeps a PartyID that is not above zero and the typed address is
            ' reused.
            If _transactionParty IsNot Nothing AndAlso _transactionParty.CasePartyID > 0 Then
                oParty.Load(_transactionParty.CasePartyID)
            ElseIf _transactionParty IsNot Nothing AndAlso _transactionParty.PartyID > 0 Then
                oParty.PartyID = _transactionParty.PartyID
            End If

            frmP.Show()
            Application.DoEvents()

            Dim sb As Text.StringBuilder
            Dim aCase As cCase
            Try
                ' Transaction-level progress events feed the same dialog during the reversal; the
                ' inner Finally detaches them even when Catch rethrows to the outer handler.
                AddHandler _transaction.UpdateMessage, AddressOf frmP.ChangeMessage
                AddHandler _transaction.UpdateProgress, AddressOf frmP.Increment
                AddHandler _transaction.RestartProgress, AddressOf frmP.StartProgress

                ' The plan is taken from the first transaction case whose plan collection contains
                ' the plan ID, and it is shared with cMF.
                If _transaction.PaymentPlanID > 0 Then
                    For Each aCase In _transactionCases
                        If aCase.PaymentPlans.Contains(_transaction.PaymentPlanID) Then
                            _transaction.SetPaymentPlan(aCase.PaymentPlans(_transaction.PaymentPlanID))
                            cMF.PaymentPlan = _transaction.PaymentPlan
                            Exit For
                        End If
                    Next aCase
                End If

                ' ReverseTransaction returns the reasons it could not reverse, so an empty builder
                ' means success. Escrow payments are then added as part of the modify.
                sb = _transaction.ReverseTransaction(EditTransactionDate, EditTransactionPartyID, True)
                _transaction.AddEscrowPaymentsFromModify()

                ' Only interactive use stops on a non-empty result; in silent mode the reasons are
                ' ignored and the save proceeds.
                If Not _PostSilent Then
                    If sb.Length > 0 Then
                        MessageBox.Show(sb.ToString, "Cannot Reverse Transaction", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                _transaction.eStatus = eTransactionStatus.Modified
                _transaction.Save()
                ' Fees are refreshed so that a case another screen keeps open owes again what the
                ' reversal took back when it is added below.
                For Each aCase In _transactionCases
                    If aCase.CaseID > 0 Then aCase.RefreshCaseFees()
                Next aCase
            Catch
                Throw
            Finally
                RemoveHandler _transaction.UpdateMessage, AddressOf frmP.ChangeMessage
                RemoveHandler _transaction.UpdateProgress, AddressOf frmP.Increment
                RemoveHandler _transaction.RestartProgress, AddressOf frmP.StartProgress
            End Try
            frmP.Hide()

            ' Everything the new receipt needs is copied out of the reversed transaction before
            ' StartNewTransaction.
            Dim CaseList As New Collections.ObjectModel.Collection(Of Integer)
            Dim PaymentList As New Collections.ObjectModel.Collection(Of cPayment)
            For Each aCase In _transactionCases
                CaseList.Add(aCase.CaseID)
            Next aCase
            Dim Payment As cPayment = Nothing
            ' Each original payment comes back as void-only. A BOND payment, matched
            ' case-insensitively, also gets the case ID that the transaction links to that
            ' payment.
            For Each TransPayment As cTransactionPayment In _transaction.TransactionPayments
                Payment = New cPayment
                Payment.ImportTransactionPayment(TransPayment)
                Payment.VoidOnly = True
                If String.Compare(Payment.PaymentType, "BOND", True) = 0 Then Payment.CaseID = _transaction.GetCaseIDByTransactionPaymentID(Payment.PaymentID)
                PaymentList.Add(Payment)
            Next

            ' Grid payments tied to a check (CheckID above zero) are carried over too, alongside
            ' the transaction's own payments.
            For Each r As Row In fgPayments.Rows
                Payment = TryCast(r.UserData, cPayment)
                If Payment IsNot Nothing AndAlso Payment.CheckID > 0 Then PaymentList.Add(Payment)
            Next r

            'get all fee thumbnails from the Master Fees
            Dim FeeList As New Collections.ObjectModel.Collection(Of cFeeThumbnail)
            ' Only top-level thumbnails of the entry at key -1 are kept, meaning those whose
            ' RelatedParentObjectID is 0.
            For Each oTN As cFeeThumbnail In cMF(-1).Fees
                If oTN.RelatedParentObjectID = 0 Then FeeList.Add(oTN)
            Next oTN

            ' Per-case interest-fee apportionments are keyed by case ID, skipping IDs of zero or
            ' less, and are restored after the cases are re-added.
            Dim ApportionedInterestFees As New SortedList(Of Integer, SortedList(Of Integer, Decimal))
            For Each oCMF As cCaseMasterFinancial In cMF
                If oCMF.CaseID > 0 Then
                    ApportionedInterestFees.Add(oCMF.CaseID, oCMF.AmountAppliedToInterestFees)
                End If
            Next

            Dim lPlanID As Integer = _transaction.PaymentPlanID  'need to remember these three variables for after we start a new transaction
            Dim oEntryDate As Date = _transaction.CashierDate
            Dim lOBOCPID As Integer = _transaction.OBOCasePartyID
            StartNewTransaction(Nothing, False, True, 0)
            ' The on-behalf-of party and the payment plan saved above are reattached to cMF; the
            ' freshly loaded plan is flagged for cMF to dispose.
            cMF.OBOCasePartyID = lOBOCPID
            If lPlanID > 0 Then
                PaymentPlanID = lPlanID
                Dim oPayPlan As New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals)
                oPayPlan.Load(lPlanID)
                cMF.PaymentPlan = oPayPlan
                cMF.DisposePaymentPlan = True
            End If

            ' The first document decides the mode. An import text file switches to import mode and
            ' takes its payer from the file's party ID when that ID is above zero. Otherwise
            ' other-payor mode is used with the party or typed address captured earlier.
            ImportDocument = _transaction.Documents(0).GetImportTextFileDocument
            If ImportDocument IsNot Nothing Then
                Mode = ReceiptMode.ImportTextFile
                Dim PartyID = ImportDocument.ImportFilePartyID
                If PartyID > 0 Then
                    Dim ImportParty As New cCaseParty(CourtGlobal.Database, CourtGlobal.Globals)
                    ImportParty.PartyID = PartyID
                    _transactionParty = ImportParty
                    UpdateReceiptParty(False)
                End If
            Else
                Mode = ReceiptMode.OtherPayor 'just to put the main payor into the other payor textboxes properly
                'update the party fields
                If oParty.PartyID > 0 Then
                    _transactionParty = oParty
                    oParty = Nothing
                    UpdateReceiptParty(False)
                Else
                    txtReceiptName.Text = oReceiptName
                    txtAddress1.Text = oAddress1
                    txtAddress2.Text = oAddress2
                    txtCity.Text = oCity
                    txtState.Text = oState
                    txtZip.Text = oZip
                End If
            End If

            ' The label shows the original cashier date, not the edit date.
            lblAccountingDate.Text = oEntryDate

            If _transaction.EscrowAccountID > 0 Then
                pittEscrowAccount.Value = _transaction.EscrowAccountID
            End If

            'add the transaction payments
            For Each p As cPayment In PaymentList
                ' Payments are added before the cases are re-added.
                cMF.AddPayment(p, Globals)
            Next p


            Dim index As Integer = 0
            Dim total As Integer = CaseList.Count
            RaiseEvent RestartProgress("Adding Cases (" & CaseList.Count & ")", total, 0)

            frmP.Show()
            For Each aCaseID As Integer In CaseList
                ' The loop never adds the first case in the list (index 0), and it skips any case
                ' that cMF already holds. Trust and import modes pass False as AddCase's second
                ' argument; other modes pass True.
                If index > 0 AndAlso Not cMF.ContainsKey(aCaseID) Then
                    RaiseEvent UpdateProgress(1)
                    RaiseEvent UpdateMessage(String.Format("Adding case {0} of {1}", index + 1, total))
                    If Mode = ReceiptMode.Trust OrElse Mode = ReceiptMode.ImportTextFile Then
                        AddCase(aCaseID, False)
                    Else
                        AddCase(aCaseID, True)
                    End If
                End If
                index += 1
            Next aCaseID
            ' The plan lookup repeats the one done before the reversal, now that the cases have
            ' been re-added.
            If _transaction.PaymentPlanID > 0 Then
                For Each aCase In _transactionCases
                    If aCase.PaymentPlans.Contains(_transaction.PaymentPlanID) Then
                        _transaction.SetPaymentPlan(aCase.PaymentPlans(_transaction.PaymentPlanID))
                        cMF.PaymentPlan = _transaction.PaymentPlan
                        Exit For
                    End If
                Next aCase
            End If

            For Each iCaseID As Integer In ApportionedInterestFees.Keys
                ' Indexing cMF by case ID here relies on each saved case being present again after
                ' the add loop.
                cMF(iCaseID).AmountAppliedToInterestFees = ApportionedInterestFees(iCaseID)
            Next iCaseID

            If ImportDocument IsNot Nothing Then
                ' Each import line's last field is a sequence number that picks the case, and
                ' lines matching no case are skipped. The field before it is the plan-fee flag,
                ' true only for "added" in any letter case. The fourth and fifth fields back are
                ' summed as the maximum payable: with eight fields, 25.00 at index 3 and 10.00 at
                ' index 2 give 35.00.
                Dim Delim As String = ImportDocument.ImportFileDelimeter
                Dim SplitString() As String
                Dim lFlag As Integer = 0
                Dim lSequence As Integer = 0
                Dim CaseName As String = String.Empty
                Dim iLineCount As Integer = 0
                Dim oCase As cCase = Nothing
                Using sr As New IO.StreamReader(ImportDocument.ImageStream)
                    While Not sr.EndOfStream
                        iLineCount += 1
                        SplitString = Split(sr.ReadLine, Delim)
                        lFlag = SplitString.GetUpperBound(0)
                        lSequence = CIntFromString(SplitString(lFlag))
                        oCase = GetCaseFromTransactionCases(lSequence)
                        If oCase IsNot Nothing Then
                            oCase.ImportLineNumber = iLineCount
                            oCase.ImportMaxAmountCanPay = CDecFromString(SplitString(lFlag - 4)) + CDecFromString(SplitString(lFlag - 5))
                            oCase.ImportNonCase = 0
                            oCase.ImportPPFeeAdded = CBoolFromObj(IIf(String.Compare(SplitString(lFlag - 1).ToString, "added", True) = 0, "True", "False").ToString)
                        End If
                    End While
                End Using

                ' The stream is released once every line has been read.
                ImportDocument.DisposeOfImageStream()
            End If
            For Each oTN As cFeeThumbnail In FeeList
                ' Fee thumbnails re-enter with CaseFeeID set to 0 and are stamped with the edit
                ' date and the approving party.
                oTN.CaseFeeID = 0
                oTN.EditTransactionDate = EditTransactionDate
                oTN.EditTransactionPartyID = EditTransactionPartyID
                cMF(-1).Fees.AddItem(oTN)
            Next oTN
            CaseList.Clear()
            PaymentList.Clear()
            FeeList.Clear()
            ' The master financial is made editable only after payments, cases and fees are in
            ' place.
            cMF.IsReadOnly = False

            frmP.Show()
            total = _transactionCases.Count
            RaiseEvent RestartProgress("Updating Receipt", total, 0)
            ' Progress for the rebuild is reported against the number of transaction cases.
            Refactor()
            frmP.Hide()

            ' Setting Row to -1 first makes moving to the first data row a fresh selection even if
            ' that row was already current; this runs only when the grid has data rows.
            If fgCases2.Rows.Count > fgCases2.Rows.Fixed Then
                fgCases2.Row = -1
                fgCases2.Row = fgCases2.Rows.Fixed
            End If

            LoadcboFromCaseParty()
            LoadcboOBOCasePartyID()

        Catch ex As Exception
            ' Any error, including one rethrown from the reversal block, is shown here instead of
            ' propagating.
            ShowError(ex, "")
        Finally
            ThisFormEnabled = True
            frmP.Close()
            RemoveHandler UpdateMessage, AddressOf frmP.ChangeMessage
            RemoveHandler UpdateProgress, AddressOf frmP.Increment
            RemoveHandler RestartProgress, AddressOf frmP.StartProgress
            frmP.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks DetermineChecks for a report without acting, puts the reversal warning in front of it,
    ''' and on confirmation (or when silent) calls DetermineChecks again with True. Returns False
    ''' only when the user declines; on an error it shows the error and returns True with the flag
    ''' still True.
    ''' </summary>
    Private Function CheckForCreatedChecks(ByRef bShowOverrideMessage As Boolean) As Boolean
        bShowOverrideMessage = True
        CheckForCreatedChecks = True
        Try
            Dim sMessage As Text.StringBuilder = _transaction.DetermineChecks(False)
            If sMessage.Length > 0 Then
                ' With check details present the warning goes before them; otherwise the warning
                ' becomes the whole message.
                sMessage.Insert(0, String.Format("All accounting entries for this transaction will be reversed.{0}", vbNewLine))
            Else
                sMessage.Append(String.Format("All accounting entries for this transaction will be reversed.{0}", vbNewLine))
            End If
            sMessage.AppendLine("Do you wish to continue?")
            If _PostSilent OrElse MessageBox.Show(sMessage.ToString, "Transaction Edit Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                _transaction.DetermineChecks(True)
            Else
                CheckForCreatedChecks = False
            End If
            bShowOverrideMessage = False
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Function

    ''' <summary>
    ''' Returns False when there are fewer than two cases. Otherwise it takes the court type at
    ''' index 1 and compares indexes 2 onward against it, so index 0 is not read: types A, B, B give
    ''' True, and exactly two cases always give True.
    ''' </summary>
    Private Function HomogenousCourtType() As Boolean
        Dim tmpCourtTypeID As Integer = 0
        If _transactionCases.Count > 1 Then
            For i As Integer = 1 To _transactionCases.Count - 1
                If i = 1 Then
                    tmpCourtTypeID = _transactionCases(i).CourtTypeID
                Else
                    If Not _transactionCases(i).CourtTypeID = tmpCourtTypeID Then
                        Return False
                    End If
                End If
            Next i
        Else
            Return False
        End If
        Return True
    End Function

#Region "Holding Accounts"

    ''' <summary>
    ''' Setting the flag also re-evaluates the holding-account button, which shows only when the
    ''' flag is set and the user has the TransactionAddRemoveHoldAcntPayment right.
    ''' </summary>
    Private Property HoldAccountsEnabled() As Boolean
        Get
            Return _holdAccountsEnabled
        End Get
        Set(value As Boolean)
            _holdAccountsEnabled = value
            SetAddHoldAccountPaymentVisibility()
        End Set
    End Property

    Private Sub SetAddHoldAccountPaymentVisibility()
        If CourtGlobal.CurrentUser.Rights.CanAccess("TransactionAddRemoveHoldAcntPayment") AndAlso HoldAccountsEnabled Then
            btnAddPaymentFromHoldingAccount.Visible = True
        Else
            btnAddPaymentFromHoldingAccount.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern for registry or garnishment payments, except that the rights test
    ''' uses OnlyCanAccess rather than CanAccess.
    ''' </summary>
    Private Property RGAccountsEnabled() As Boolean
        Get
            Return _RGAccountsEnabled
        End Get
        Set(value As Boolean)
            _RGAccountsEnabled = value
            SetAddRorGPaymentVisibility()
        End Set
    End Property

    Private Sub SetAddRorGPaymentVisibility()
        If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("TransactionAddREGISTRYorGARNISHMENTPayment") AndAlso RGAccountsEnabled Then
            btnAddPaymentFromRorG.Visible = True
        Else
            btnAddPaymentFromRorG.Visible = False
        End If

    End Sub

#End Region

#Region "Events"

#End Region

End Class
