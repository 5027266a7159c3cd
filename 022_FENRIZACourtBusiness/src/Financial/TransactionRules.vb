' What the cashier screens ask of a receipt (transaction): its card and e-check charges, its
' escrow payments kept when it is modified, the receipt printed, the bond detail a voided bond
' payment reverses, and what a bond payment paid. No card processor can be reached from this
' program, so a card or e-check charge is always refused (the receipt is not posted).
Imports System.Drawing
Imports System.Drawing.Printing
Namespace FENRIZA.Court.Business

    Partial Public Class cTransaction

        ''' <summary>Raised with the address of a payment provider's page the cashier must open to take a card.</summary>
        Public Event GoToPaymentWebsite(ByVal pUrl As String)
        ''' <summary>Raised when the payment provider confirms a payment taken on its page.</summary>
        Public Event PaymentConfirmed()
        ''' <summary>Raised when the cashier stops waiting for a provider's confirmation.</summary>
        Public Event CancelPaymentConfirmationWait()

        Public Sub RaiseCancelPaymentConfirmationWait()
            RaiseEvent CancelPaymentConfirmationWait()
        End Sub

        ''' <summary>The transaction table's columns, as a query's select list.</summary>
        Public Function GetCSVListofDBFields() As String
            Return New cTransactions(_DB).GetCSVListofDBFields
        End Function

        ''' <summary>
        ''' Charges the receipt's card payments (pCreditCard) or e-check payments. No card
        ''' processor is reachable here: each charge is refused, and the text says so with
        ''' "Error Processing Charge", which keeps the receipt from being posted.
        ''' </summary>
        Public Function ProcessCreditCardPayments(ByVal pMF As cMasterFinancial, ByVal pCreditCard As Boolean) As System.Text.StringBuilder
            Dim lResult As New System.Text.StringBuilder
            Dim lCount As Integer = If(pCreditCard, pMF.NumberCreditCardPayments(), pMF.NumberECHECKPayments())
            For i As Integer = 1 To lCount
                lResult.AppendLine(String.Format("Error Processing Charge {0} of {1}: no {2} processor is reachable from this program.", i, lCount, If(pCreditCard, "card", "e-check")))
            Next
            Return lResult
        End Function

        ''' <summary>After the receipt is reversed for a change, its escrow payments are taken in again (the escrow money stays with it).</summary>
        Public Sub AddEscrowPaymentsFromModify()
            For Each lPayment As cTransactionPayment In TransactionPayments.Where(Function(p) p.EscrowAccountID > 0 AndAlso p.VoidDate <> Date.MinValue AndAlso Not p.IsNew).ToList
                Dim lNew As cTransactionPayment = AddPayment(lPayment.PaymentTypeID, lPayment.PaymentAmount, lPayment.ReferenceNumber)
                lNew.EscrowAccountID = lPayment.EscrowAccountID
                lNew.CaseBondID = lPayment.CaseBondID
            Next
        End Sub

        ''' <summary>Prints the receipt on the default printer: its number, date, payer, what it paid and the payments.</summary>
        Public Sub PrintReceipt()
            Dim lLines As New List(Of String) From {"RECEIPT " & ReceiptNumber, CashierDate.ToString("g"), TransactionName, ""}
            For Each lDetail As cTransactionDetail In TransactionDetails.Where(Function(d) d.VoidDate = Date.MinValue)
                Dim lCaseNumber As String = If(lDetail.CaseID > 0, CStrFromObj(Scalar(_DB, "SELECT CaseNumber FROM tblCase WHERE CaseID = @ID", "@ID", lDetail.CaseID)), "")
                Dim lFee As cFee = TryCast(GlobalClass, cGlobal)?.Fees.GetByFeeID(lDetail.FeeID)
                lLines.Add(String.Format("{0,-15} {1,-30} {2,12:N2}", lCaseNumber, If(lFee Is Nothing, "", lFee.FeeShortDescription), lDetail.SignedAmount))
            Next
            lLines.Add("")
            For Each lPayment As cTransactionPayment In TransactionPayments.Where(Function(p) p.VoidDate = Date.MinValue)
                Dim lType As cPaymentType = TryCast(GlobalClass, cGlobal)?.PaymentTypes.GetByID(lPayment.PaymentTypeID)
                lLines.Add(String.Format("{0,-46} {1,12:N2}", If(lType Is Nothing, "", lType.PaymentType) & " " & lPayment.ReferenceNumber, lPayment.PaymentAmount))
            Next
            Using lDocument As New PrintDocument, lFont As New Font(FontFamily.GenericMonospace, 9)
                lDocument.DocumentName = "Receipt " & ReceiptNumber
                AddHandler lDocument.PrintPage, Sub(sender As Object, e As PrintPageEventArgs) e.Graphics.DrawString(String.Join(vbCrLf, lLines), lFont, Brushes.Black, e.MarginBounds.Location)
                lDocument.Print()
            End Using
        End Sub

    End Class

    Partial Public Class cTransactionDetail

        ''' <summary>The related fees waived with this fee when it was paid (as the cashier lists them).</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property WaivedRelatedFees As String
            Get
                Return CStrFromObj(GetValue("WaivedRelatedFees"))
            End Get
            Set(ByVal value As String)
                SetValue("WaivedRelatedFees", value)
            End Set
        End Property

    End Class

    Partial Public Class cTransactionDetails

        ''' <summary>The latest date of the details' GL entries (MinValue when they have none).</summary>
        Public Function MaxGLDetailDate() As Date
            Dim lIDs As List(Of Integer) = Me.Where(Function(d) Not d.IsNew).Select(Function(d) d.TransactionDetailID).ToList
            If lIDs.Count = 0 Then Return Date.MinValue
            Return CDateFromObj(Scalar(_DB, "SELECT MAX(CreateDate) FROM tblGLDetail WHERE TransactionDetailID IN (" & String.Join(",", lIDs) & ")"))
        End Function

        ''' <summary>The bond entry the bond payment paid (the detail of its bond that is not void).</summary>
        Public Function GetReverseBondPaymentDetail(ByVal pPayment As cPayment) As cTransactionDetail
            Return Me.FirstOrDefault(Function(d) d.CaseBondID = pPayment.CaseBondID AndAlso d.VoidDate = Date.MinValue)
        End Function

    End Class

    Partial Public Class cTransactionPayment

        ''' <summary>The case fees the payment (a bond's) paid and not voided: case number, fee code, cashier date and amount (negative when reversed).</summary>
        Public Function CaseFeesPaid() As DataTable
            Return Table(_DB, "SELECT c.CaseNumber, f.FeeCode, t.CashierDate, CASE WHEN d.EntryType IN (1, 3) THEN -d.AmountPaid ELSE d.AmountPaid END AS AmountPaid " &
                "FROM tblTransactionDetail d INNER JOIN tblTransaction t ON t.TransactionID = d.TransactionID LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblFee f ON f.FeeID = d.FeeID " &
                "WHERE d.TransactionID = @TransactionID AND d.CaseFeeID > 0 AND d.VoidDate IS NULL ORDER BY d.TransactionDetailID", "@TransactionID", TransactionID)
        End Function

    End Class

End Namespace
