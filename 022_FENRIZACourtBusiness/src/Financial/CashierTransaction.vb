' What the cashier does with a transaction beyond taking payments: the receipt's cases, who it
' is paid on behalf of, its lock while a cashier edits it, and posting the cashier's receipt
' figures (cMasterFinancial) as its details and payments.
Namespace FENRIZA.Court.Business

    Partial Public Class cTransaction

        Public Event UpdateMessage(ByVal pMessage As String)
        Public Event UpdateProgress(ByVal pAmount As Integer)
        Public Event RestartProgress(ByVal pMessage As String, ByVal pMaxValue As Integer, ByVal pMinValue As Integer)

        ''' <summary>A new transaction in the payer's name and address; stored now when pSave.</summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, ByVal pGlobals As cGlobal, ByVal pName As String, ByVal pAddress1 As String, ByVal pAddress2 As String, ByVal pCity As String, ByVal pState As String, ByVal pZip As String, ByVal pUserID As Integer, ByVal pSave As Boolean)
            Me.New(pDataBase, pGlobals)
            TransactionName = pName
            Address1 = pAddress1
            Address2 = pAddress2
            City = pCity
            State = pState
            Zip = pZip
            CashierByUserID = pUserID
            eStatus = eTransactionStatus.Saved
            If pSave Then Save()
        End Sub

        <DBColumn("int")>
        Public Overridable Property OBOCasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("OBOCasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OBOCasePartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EscrowAccountID As Integer
            Get
                Return CIntFromObj(GetValue("EscrowAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EscrowAccountID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property RefundAmount As Decimal
            Get
                Return CDecFromObj(GetValue("RefundAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RefundAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LockByUserID As Integer
            Get
                Return CIntFromObj(GetValue("LockByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LockByUserID", value)
            End Set
        End Property

        Private _TransactionCases As cTransactionCases

        ''' <summary>The cases the receipt pays on, with what it pays on each.</summary>
        <ForeignKeyTable("tblTransactionCase")>
        Public ReadOnly Property TransactionCases As cTransactionCases
            Get
                Return ChildList(_TransactionCases, Me)
            End Get
        End Property

        Public Sub SetPaymentPlan(ByVal pPaymentPlan As cPaymentPlan)
            PaymentPlanID = If(pPaymentPlan Is Nothing, 0, pPaymentPlan.PaymentPlanID)
        End Sub

        ''' <summary>The date the transaction was taken at the cashier; MinValue while it is not.</summary>
        Public ReadOnly Property ReCashierDate As Date
            Get
                Return CashierDate
            End Get
        End Property

        Public Function HasCreditCardPayment() As Boolean
            Return TransactionPayments.Any(Function(p) p.VoidDate = Date.MinValue AndAlso p.PaymentType IsNot Nothing AndAlso String.Equals(p.PaymentType.PaymentCategory, "CREDIT", StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Locks the stored transaction to the signed-in user; False (and LockByUserID telling
        ''' who) when another user holds it.
        ''' </summary>
        Public Function LockTransaction() As Boolean
            Dim lUserID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            Dim lRows As Integer = _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblTransaction SET LockByUserID = @UserID WHERE TransactionID = @ID AND (LockByUserID IS NULL OR LockByUserID = 0 OR LockByUserID = @UserID)", "@UserID", lUserID, "@ID", TransactionID))
            SuppressDirty = True
            LockByUserID = CIntFromObj(Scalar(_DB, "SELECT LockByUserID FROM tblTransaction WHERE TransactionID = @ID", "@ID", TransactionID))
            SuppressDirty = False
            Return lRows > 0
        End Function

        Public Sub UnLockTransaction()
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblTransaction SET LockByUserID = NULL WHERE TransactionID = @ID", "@ID", TransactionID))
            SuppressDirty = True
            LockByUserID = 0
            SuppressDirty = False
        End Sub

        ''' <summary>The pending (saved, not completed) transaction of a case; 0 when none.</summary>
        Public Shared Function CheckForExistingPendingTransaction(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 t.TransactionID FROM tblTransaction t JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID WHERE d.CaseID = @CaseID AND t.TransactionStatus = @Saved AND t.VoidDate IS NULL ORDER BY t.TransactionID DESC",
                "@CaseID", pCaseID, "@Saved", CInt(eTransactionStatus.Saved)))
        End Function

        ''' <summary>The case a (bond) payment of the transaction was applied to; 0 when none.</summary>
        Public Function GetCaseIDByTransactionPaymentID(ByVal pTransactionPaymentID As Integer) As Integer
            Dim lDetail As cTransactionDetail = TransactionDetails.FirstOrDefault(Function(d) d.TransactionPaymentID = pTransactionPaymentID AndAlso d.CaseID > 0)
            If lDetail IsNot Nothing Then Return lDetail.CaseID
            Dim lPayment As cTransactionPayment = TransactionPayments.GetByID(pTransactionPaymentID)
            If lPayment Is Nothing OrElse lPayment.CaseBondID <= 0 Then Return 0
            Return CIntFromObj(Scalar(_DB, "SELECT CaseID FROM tblCaseBond WHERE CaseBondID = @ID", "@ID", lPayment.CaseBondID))
        End Function

        ''' <summary>The cases whose fees the transaction pays (those a voided payment takes back from).</summary>
        Public Function GetCaseIDsAffectedByVoidPayment(ByVal pPayment As cTransactionPayment) As List(Of Integer)
            Return TransactionDetails.Where(Function(d) d.CaseID > 0 AndAlso d.VoidDate = Date.MinValue AndAlso (d.TransactionPaymentID = 0 OrElse d.TransactionPaymentID = pPayment.TransactionPaymentID)).Select(Function(d) d.CaseID).Distinct.ToList
        End Function

        ''' <summary>
        ''' Takes the cashier's receipt into the transaction without storing it: a receipt case per
        ''' case paid, a detail per fee with what the payments apply to it, and the payments that
        ''' are new (pReplace first drops the details and payments not stored yet).
        ''' </summary>
        Public Sub LoadFromMasterFinancial(ByVal pMF As cMasterFinancial, ByVal pReplace As Boolean)
            ' A receipt saved for later is taken in afresh: the details and case amounts that it was saved with give way.
            ' A receipt reversed by Modify Transaction keeps its voided details; its case amounts start again from 0 too.
            Dim lSavedForLater As Boolean = Not IsNew AndAlso CashierDate = Date.MinValue
            If lSavedForLater Then
                For Each lDetail As cTransactionDetail In TransactionDetails.Where(Function(d) Not d.IsNew).ToList
                    lDetail.Delete(False)
                Next
            End If
            If lSavedForLater OrElse eStatus = eTransactionStatus.Modified Then
                For Each lCase As cTransactionCase In TransactionCases
                    lCase.Amount = 0D
                Next
            End If
            If pReplace Then
                For Each lDetail As cTransactionDetail In TransactionDetails.Where(Function(d) d.IsNew).ToList
                    TransactionDetails.Remove(lDetail)
                Next
                For Each lPayment As cTransactionPayment In TransactionPayments.Where(Function(p) p.IsNew).ToList
                    TransactionPayments.Remove(lPayment)
                Next
            End If
            pMF.ApplyPayments(CType(GlobalClass, cGlobal), False)
            RaiseEvent RestartProgress("Creating Transaction...", pMF.Count, 0)
            For Each lEntry As cCaseMasterFinancial In pMF
                RaiseEvent UpdateMessage(If(lEntry.CaseID > 0, "Case " & lEntry.CaseNumber, "Non-case fees"))
                If lEntry.CaseID > 0 Then
                    Dim lCase As cTransactionCase = TransactionCases.FirstOrDefault(Function(c) c.CaseID = lEntry.CaseID)
                    If lCase Is Nothing Then
                        lCase = New cTransactionCase(_DB) With {.CaseID = lEntry.CaseID}
                        TransactionCases.Add(lCase)
                    End If
                    lCase.Amount += lEntry.Fees.Where(Function(f) f.TransactionDetailID = 0).Sum(Function(f) f.AmountApplied)
                End If
                ' A fee added on the case at the cashier (Add Fee To All Cases) is stored with its disbursements.
                For Each lNew As cCaseFee In lEntry.Fees.Where(Function(f) f.CaseFee IsNot Nothing AndAlso f.CaseFee.IsNew).Select(Function(f) f.CaseFee)
                    lNew.Save() : lNew.CaseFeeDisbursements.Save()
                Next
                For Each lFee As cFeeThumbnail In lEntry.Fees.Where(Function(f) f.AmountApplied <> 0 AndAlso f.TransactionDetailID = 0)
                    Dim lDetail As cTransactionDetail
                    If lFee.CaseFee IsNot Nothing Then
                        lDetail = AddCaseFeeDetail(lFee.AmountApplied, lFee.CaseFee, eEntryType.Normal, Nothing, 0, "", If(lFee.EscrowAccountID > 0, lFee.EscrowAccountID, EscrowAccountID))
                    Else
                        lDetail = AddFeeDetail(lFee.Fee, 1, lFee.AmountApplied, eEntryType.Normal, Nothing)
                        lDetail.Quantity = lFee.Quantity
                        lDetail.FeeBaseAmount = lFee.FeeBaseAmount
                        lDetail.TotalFee = lFee.EffectiveTotalFee
                        lDetail.EscrowAccountID = If(lFee.EscrowAccountID > 0, lFee.EscrowAccountID, EscrowAccountID)
                    End If
                    If lFee.AllocationAmount >= 0 Then lDetail.AllocationAmount = lFee.AllocationAmount
                Next
                RaiseEvent UpdateProgress(1)
            Next
            For Each lPayment As cPayment In pMF.GlobalPayments.Where(Function(p) p.RealPaymentID = 0 OrElse Not TransactionPayments.Any(Function(t) t.TransactionPaymentID = p.RealPaymentID))
                If lPayment.VoidOnly OrElse lPayment.VoidDate <> Date.MinValue Then Continue For
                Dim lNew As cTransactionPayment = AddPayment(lPayment.PaymentTypeID, lPayment.PaymentAmount, lPayment.ReferenceNumber)
                lNew.Change = lPayment.Change
                lNew.Refund = lPayment.Refund
                lNew.Overage = lPayment.Overage
                lNew.CaseBondID = lPayment.CaseBondID
                lNew.EscrowAccountID = If(lPayment.EscrowAccountID > 0, lPayment.EscrowAccountID, EscrowAccountID)
            Next
            RefundAmount = pMF.TotalRefund
            ' A plan's installment keeps its plan, so a receipt saved for later reopens and posts on it.
            If pMF.PaymentPlan IsNot Nothing Then PaymentPlanID = pMF.PaymentPlan.PaymentPlanID
            OBOCasePartyID = pMF.OBOCasePartyID
        End Sub

        ''' <summary>Whether the accounting day of the transaction's cashier date is closed.</summary>
        Public Function AccountingDateIsClosed() As Boolean
            If CashierDate = Date.MinValue Then Return False
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblAccountingDate WHERE AccountingDate >= @Day AND AccountingDate < @NextDay AND CloseDate IS NOT NULL", "@Day", CashierDate.Date, "@NextDay", CashierDate.Date.AddDays(1))) > 0
        End Function

        ''' <summary>
        ''' Reverses the receipt on pDate by the user: its details are voided and what they paid is
        ''' taken back from the case fees, its payments are voided. Nothing is done, and the
        ''' reasons come back, when a check that is not void was written from it or its
        ''' accounting day is closed. pSave stores the details and payments.
        ''' </summary>
        Public Function ReverseTransaction(ByVal pDate As Date, ByVal pUserID As Integer, ByVal pSave As Boolean) As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            Dim lChecks As DataTable = Table(_DB, "SELECT DISTINCT c.CheckNumber FROM tblCheckDetail d JOIN tblCheck c ON c.CheckID = d.CheckID WHERE (d.TransactionID = @ID OR d.OriginatingTransactionID = @ID) AND c.VoidDate IS NULL AND c.Status <> @Void",
                "@ID", TransactionID, "@Void", CInt(eCheckStatus.Void))
            For Each lRow As DataRow In lChecks.Rows
                lReasons.AppendLine("Check " & CStrFromObj(lRow(0)) & " was written from this receipt; void the check first.")
            Next
            If pDate.Date <> CashierDate.Date AndAlso AccountingDateIsClosed() Then lReasons.AppendLine("The accounting date of this receipt is closed.")
            If lReasons.Length > 0 Then Return lReasons
            Dim lDate As Date = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            For Each lDetail As cTransactionDetail In TransactionDetails.Where(Function(d) d.VoidDate = Date.MinValue).ToList
                lDetail.ReverseEntries(lDate, pUserID, CashierDate, Nothing)
            Next
            For Each lPayment As cTransactionPayment In TransactionPayments.Where(Function(p) p.VoidDate = Date.MinValue)
                lPayment.VoidDate = lDate
                lPayment.VoidByUserID = pUserID
            Next
            If pSave Then
                TransactionDetails.Save()
                TransactionPayments.Save()
            End If
            Return lReasons
        End Function

        ''' <summary>Posts the cashier's receipt: takes it in (LoadFromMasterFinancial) and completes the transaction.</summary>
        Public Sub PostCMF(ByVal pMF As cMasterFinancial)
            LoadFromMasterFinancial(pMF, True)
            RaiseEvent UpdateMessage("Saving the transaction...")
            SaveTransaction(False)
        End Sub

    End Class

    Partial Public Class cTransactionDetail

        ''' <summary>
        ''' Voids the entry on pDate by the user and takes what it applied back from its case fee
        ''' (stored at once), or from its bond's GL detail, with GL details dated pGLDate; a voided
        ''' entry is left as it is.
        ''' </summary>
        Public Sub ReverseEntries(ByVal pDate As Date, ByVal pUserID As Integer, ByVal pGLDate As Date, ByVal pTag As Object)
            If VoidDate <> Date.MinValue Then Exit Sub
            VoidDate = If(pDate = Date.MinValue, _DB.GetCurrentDateTime, pDate)
            VoidByUserID = pUserID
            If CaseFeeID > 0 AndAlso Not IsNew Then
                Dim lCaseFee As New cCaseFee(_DB)
                If lCaseFee.Load(CaseFeeID) Then
                    ApplyToCaseFee(lCaseFee, -SignedAmount, pGLDate)
                    lCaseFee.Save()
                End If
            ElseIf CaseBondID > 0 AndAlso Not IsNew AndAlso GLDetails.Any(Function(g) g.CaseBondID = CaseBondID) Then
                ApplyToCaseBond(-SignedAmount, pGLDate)
            End If
        End Sub

        ''' <summary>Adds to the bond's entry a GL detail of pAmount (negative takes back) naming its bond; stored with the entry.</summary>
        Friend Sub ApplyToCaseBond(ByVal pAmount As Decimal, ByVal pCashierDate As Date)
            GLDetails.Add(New cGLDetail(_DB) With {.CaseBondID = CaseBondID, .DisburseAmount = pAmount, .CashierDate = pCashierDate})
        End Sub

        ''' <summary>
        ''' Applies pAmount (negative takes back) to the case fee, and adds to the entry a GL detail
        ''' for each of the fee's disbursements that it changes, with what that disbursement took;
        ''' they are stored with the entry.
        ''' </summary>
        Friend Sub ApplyToCaseFee(ByVal pCaseFee As cCaseFee, ByVal pAmount As Decimal, ByVal pCashierDate As Date)
            Dim lBefore As List(Of Decimal) = pCaseFee.CaseFeeDisbursements.Select(Function(d) d.AmountPaid).ToList
            pCaseFee.ApplyPayment(pAmount)
            For i As Integer = 0 To lBefore.Count - 1
                Dim lDisbursement As cCaseFeeDisbursement = pCaseFee.CaseFeeDisbursements.Items(i)
                If lDisbursement.AmountPaid = lBefore(i) Then Continue For
                GLDetails.Add(New cGLDetail(_DB) With {.DisburseAmount = lDisbursement.AmountPaid - lBefore(i), .CaseFeeDisbursementID = lDisbursement.CaseFeeDisbursementID,
                    .FeeDisbursementID = lDisbursement.FeeDisbursementID, .TransactionPaymentID = TransactionPaymentID, .CashierDate = pCashierDate})
            Next
        End Sub

    End Class

    Partial Public Class cTransactionPayment

        ''' <summary>
        ''' Voids the payment on pVoidDate by the user and stores it, taking back from the case fees
        ''' what it paid (its amount less change, overage and refund; the receipt's last entries
        ''' first); pNSF (the check came back) raises AddNSFCharge for the cashier to charge the NSF fee.
        ''' </summary>
        Public Sub VoidPayment(ByVal pVoidDate As Date, ByVal pVoidByUserID As Integer, ByVal pNSF As Boolean)
            VoidDate = If(pVoidDate = Date.MinValue, _DB.GetCurrentDateTime, pVoidDate)
            VoidByUserID = pVoidByUserID
            Save()
            Dim lLeft As Decimal = PaymentAmount - CDecFromObj(Change) - CDecFromObj(Overage) - CDecFromObj(Refund)
            Dim lTransaction As New cTransaction(_DB)
            If lTransaction.Load(TransactionID) = 0 Then lLeft = 0D
            For Each lDetail As cTransactionDetail In lTransaction.TransactionDetails.Where(Function(d) d.VoidDate = Date.MinValue AndAlso d.eEntryType = eEntryType.Normal AndAlso d.CaseFeeID > 0 AndAlso (d.TransactionPaymentID = 0 OrElse d.TransactionPaymentID = TransactionPaymentID)).Reverse.ToList
                If lLeft <= 0D Then Exit For
                Dim lCaseFee As New cCaseFee(_DB)
                If lCaseFee.Load(lDetail.CaseFeeID) = 0 Then Continue For
                Dim lPart As Decimal = Math.Min(lLeft, lDetail.AmountPaid - lTransaction.TransactionDetails.Where(Function(d) d.CaseFeeID = lDetail.CaseFeeID AndAlso d.eEntryType = eEntryType.Reverse AndAlso d.VoidDate = Date.MinValue).Sum(Function(d) d.AmountPaid))
                If lPart <= 0D Then Continue For
                With lTransaction.AddCaseFeeDetail(lPart, lCaseFee, eEntryType.Reverse, Nothing, 0, "Payment voided")
                    .TransactionPaymentID = TransactionPaymentID
                    .ApplyToCaseFee(lCaseFee, -lPart, lTransaction.CashierDate)
                End With
                lCaseFee.Save()
                lLeft -= lPart
            Next
            lTransaction.TransactionDetails.Save()
            If pNSF Then RaiseNSFCharge()
        End Sub

        ''' <summary>Undoes a void and stores the payment.</summary>
        Public Sub UNDOVoid()
            VoidDate = Date.MinValue
            VoidByUserID = 0
            Save()
        End Sub

        <DBColumn("int")>
        Public Overridable Property VoidByUserID As Integer
            Get
                Return CIntFromObj(GetValue("VoidByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VoidByUserID", value)
            End Set
        End Property

    End Class

End Namespace
