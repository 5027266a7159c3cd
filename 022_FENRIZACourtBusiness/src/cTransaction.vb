' A cashier's transaction (receipt): the payments taken (tblTransactionPayment) and the amounts
' they apply to fees and case fees (tblTransactionDetail). Saving a completed transaction
' applies its details to the case fees: a Normal entry pays, a Reverse entry takes back; each
' entry's GL details (tblGLDetail) record what it gave each of the fee's disbursements, or the
' bond that a bond's entry took in.
Namespace FENRIZA.Court.Business

    Public Enum eEntryType
        Normal = 0
        Reverse = 1
        Credit = 2
        Debit = 3
    End Enum

    Public Enum eTransactionStatus
        Saved = 0
        Processing = 1
        Completed = 2
        Modified = 3
        Rejected = 4
        Fail = 5
        Failure = 6
        Disposed = 7
    End Enum

    Partial Public Class cTransaction

        ''' <summary>The receipt as a report's title names it: its receipt number.</summary>
        Public Overrides Function ToString() As String
            Return ReceiptNumber
        End Function

        Public Property eStatus As eTransactionStatus
            Get
                Return CType(TransactionStatus, eTransactionStatus)
            End Get
            Set(ByVal value As eTransactionStatus)
                TransactionStatus = value
            End Set
        End Property

        ''' <summary>Adds a detail paying pAmount (per unit, times pQuantity) to a fee that has no case fee.</summary>
        Public Function AddFeeDetail(ByVal pFee As cFee, ByVal pQuantity As Integer, ByVal pAmount As Decimal, ByVal pEntryType As eEntryType, ByVal pCaseBond As cCaseBond, Optional ByVal pMasterGLID As Integer = 0, Optional ByVal pComment As String = "") As cTransactionDetail
            Dim lDetail As cTransactionDetail = NewDetail(pAmount * Math.Max(pQuantity, 1), pEntryType, pCaseBond, pMasterGLID)
            lDetail.FeeID = If(pFee Is Nothing, 0, pFee.FeeID)
            lDetail.Quantity = pQuantity
            lDetail.Comment = pComment
            Return lDetail
        End Function

        ''' <summary>Adds a detail paying pAmount toward a case fee.</summary>
        Public Function AddCaseFeeDetail(ByVal pAmount As Decimal, ByVal pCaseFee As cCaseFee, ByVal pEntryType As eEntryType, ByVal pCaseBond As cCaseBond, Optional ByVal pMasterGLID As Integer = 0, Optional ByVal pComment As String = "", Optional ByVal pEscrowAccountID As Integer = 0, Optional ByVal pTag As Object = Nothing) As cTransactionDetail
            Dim lDetail As cTransactionDetail = NewDetail(pAmount, pEntryType, pCaseBond, pMasterGLID)
            lDetail.CaseFeeID = pCaseFee.CaseFeeID
            lDetail.FeeID = pCaseFee.FeeID
            lDetail.CaseID = pCaseFee.CaseID
            lDetail.TotalFee = pCaseFee.TotalFee
            lDetail.AmountOutstanding = pCaseFee.AmountOutstanding
            lDetail.EscrowAccountID = pEscrowAccountID
            lDetail.Comment = pComment
            Return lDetail
        End Function

        Private Function NewDetail(ByVal pAmount As Decimal, ByVal pEntryType As eEntryType, ByVal pCaseBond As cCaseBond, ByVal pMasterGLID As Integer) As cTransactionDetail
            Dim lDetail As New cTransactionDetail(_DB)
            lDetail.AmountPaid = pAmount
            lDetail.EntryType = CInt(pEntryType)
            lDetail.MasterGLID = pMasterGLID
            If pCaseBond IsNot Nothing Then lDetail.CaseBondID = pCaseBond.CaseBondID
            TransactionDetails.Add(lDetail)
            Return lDetail
        End Function

        ''' <summary>Adds a payment of the type.</summary>
        Public Function AddPayment(ByVal pPaymentTypeID As Integer, ByVal pAmount As Decimal, ByVal pReferenceNumber As String) As cTransactionPayment
            Dim lPayment As New cTransactionPayment(_DB)
            lPayment.PaymentTypeID = pPaymentTypeID
            lPayment.PaymentAmount = pAmount
            lPayment.ReferenceNumber = pReferenceNumber
            TransactionPayments.Add(lPayment)
            Return lPayment
        End Function

        Public Function AddPayment(ByVal pPaymentType As cPaymentType, ByVal pAmount As Decimal, ByVal pReferenceNumber As String) As cTransactionPayment
            Return AddPayment(If(pPaymentType Is Nothing, 0, pPaymentType.PaymentTypeID), pAmount, pReferenceNumber)
        End Function

        Public Function AddPayment(ByVal pPayment As cTransactionPayment, ByVal pGlobals As cGlobal) As cTransactionPayment
            TransactionPayments.Add(pPayment)
            Return pPayment
        End Function

        ''' <summary>What the transaction's details apply to the case fee (Reverse entries count negative).</summary>
        Public Function TotalAppliedToCaseFee(ByVal pCaseFeeID As Integer) As Decimal
            Return TransactionDetails.Where(Function(d) d.CaseFeeID = pCaseFeeID).Sum(Function(d) d.SignedAmount)
        End Function

        ''' <summary>The payments less what the details apply: above zero is change due.</summary>
        Public ReadOnly Property Balance As Decimal
            Get
                Return TransactionPayments.TotalPayments - TransactionDetails.Sum(Function(d) d.SignedAmount)
            End Get
        End Property

        ''' <summary>
        ''' Stores the transaction with its payments and details. A completed one gets the cashier
        ''' date (the server's now when pCashierDate is MinValue), a receipt number (its ID) and its
        ''' details applied to their case fees.
        ''' </summary>
        Public Sub SaveTransaction(ByVal pPrintReceipt As Boolean, Optional ByVal pStatus As eTransactionStatus = eTransactionStatus.Completed, Optional ByVal pCashierDate As Date = Nothing)
            Dim lDB As FENRIZADataBase = _DB
            lDB.PushTrans("SaveTransaction")
            Try
                eStatus = pStatus
                ' The receipt screens read the status text: PENDINGTRANS while saved for later, OK once posted.
                Status = If(pStatus = eTransactionStatus.Completed, "OK", If(pStatus = eTransactionStatus.Saved, "PENDINGTRANS", Status))
                If pStatus = eTransactionStatus.Completed Then
                    CashierDate = If(pCashierDate = Date.MinValue, lDB.GetCurrentDateTime, pCashierDate)
                    If lDB.CurrentUser IsNot Nothing Then CashierByUserID = lDB.CurrentUser.PartyID
                End If
                TotalAmount = TransactionPayments.TotalPayments
                Save()
                If String.IsNullOrEmpty(ReceiptNumber) AndAlso pStatus = eTransactionStatus.Completed Then
                    ReceiptNumber = TransactionID.ToString
                    Save()
                End If
                If pStatus = eTransactionStatus.Completed Then ApplyToCaseFees()
                lDB.PopTrans()
            Catch
                lDB.RollbackTransNow()
                Throw
            End Try
        End Sub

        Private Sub ApplyToCaseFees()
            ' A voided entry (a receipt reversed by Edit) was taken back from its fee when it was voided.
            For Each lGroup In TransactionDetails.Where(Function(d) d.CaseFeeID > 0 AndAlso d.VoidDate = Date.MinValue).GroupBy(Function(d) d.CaseFeeID)
                Dim lCaseFee As New cCaseFee(_DB)
                If lCaseFee.Load(lGroup.Key) = 0 Then Continue For
                For Each lDetail As cTransactionDetail In lGroup
                    lDetail.ApplyToCaseFee(lCaseFee, lDetail.SignedAmount, CashierDate)
                    lDetail.GLDetails.Save()
                Next
                lCaseFee.Save()
            Next
            ' A bond's own entry (a bond posted on the receipt) names its bond in a GL detail, by which Open Existing finds the bond's case.
            For Each lDetail As cTransactionDetail In TransactionDetails.Where(Function(d) d.CaseBondID > 0 AndAlso d.CaseFeeID = 0 AndAlso d.VoidDate = Date.MinValue AndAlso d.GLDetails.Count = 0)
                lDetail.ApplyToCaseBond(lDetail.SignedAmount, CashierDate)
                lDetail.GLDetails.Save()
            Next
        End Sub

        ''' <summary>The transaction of a receipt number; 0 when none.</summary>
        Public Shared Function GetTransactionIDFromReceiptNumber(ByVal pReceiptNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 TransactionID FROM tblTransaction WHERE ReceiptNumber = @ReceiptNumber ORDER BY TransactionID DESC", "@ReceiptNumber", If(pReceiptNumber, "").Trim))
        End Function

    End Class

    Partial Public Class cTransactionDetail

        Public Property eEntryType As eEntryType
            Get
                Return CType(CIntFromObj(EntryType), eEntryType)
            End Get
            Set(ByVal value As eEntryType)
                EntryType = CInt(value)
            End Set
        End Property

        ''' <summary>AmountPaid, negative for a Reverse or Debit entry.</summary>
        Public ReadOnly Property SignedAmount As Decimal
            Get
                Return If(eEntryType = Business.eEntryType.Reverse OrElse eEntryType = Business.eEntryType.Debit, -AmountPaid, AmountPaid)
            End Get
        End Property

    End Class

    Partial Public Class cTransactionPayments

        Public Function TotalPayments() As Decimal
            Return Me.Where(Function(p) p.VoidDate = Date.MinValue).Sum(Function(p) p.PaymentAmount)
        End Function

    End Class

End Namespace
