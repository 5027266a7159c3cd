' A restitution's totals from its details, what a changed detail amount means for the case fees
' that owe it (taken, copied to each, or split anew), and the payments made on it.
Namespace FENRIZA.Court.Business

    Partial Public Class cRestitution

        Public Enum eCheckAllAmountsResult
            Success
            AmountLessThanAmountPaid
            UpdateResponsibleCases
            RedoResponsibleAmounts
        End Enum

        ''' <summary>Sets the restitution's totals (amount, outstanding) from its details (what was paid is summed as it is read).</summary>
        Public Sub SetTotalRestitutionAmount()
            TotalRestitutionAmount = RestitutionDetails.Where(Function(d) Not d.IsDeleted).Sum(Function(d) d.RestitutionAmount)
            TotalAmountOutstanding = RestitutionDetails.Where(Function(d) Not d.IsDeleted).Sum(Function(d) d.AmountOutstanding)
        End Sub

        ''' <summary>
        ''' What a new amount of a detail means: below what was paid it is refused; with no fee
        ''' (or one) owing the detail it is taken; when every owing fee owes the whole amount
        ''' (jointly) each takes the new amount; when the fees split it, the split is redone.
        ''' </summary>
        Public Function CheckAllAmounts(ByVal pAmount As Decimal, ByVal pRestitutionDetailID As Integer) As eCheckAllAmountsResult
            Dim lDetail As cRestitutionDetail = RestitutionDetails.GetByID(pRestitutionDetailID)
            If lDetail IsNot Nothing AndAlso pAmount < lDetail.AmountPaid Then Return eCheckAllAmountsResult.AmountLessThanAmountPaid
            Dim lOwed As List(Of Decimal) = Table(_DB, "SELECT RestitutionTotalFee FROM tblCaseFee WHERE RestitutionDetailID = @ID", "@ID", pRestitutionDetailID).Rows.Cast(Of DataRow).Select(Function(r) CDecFromObj(r(0))).ToList
            If lOwed.Count = 0 Then Return eCheckAllAmountsResult.Success
            Dim lOld As Decimal = If(lDetail Is Nothing, 0D, lDetail.RestitutionAmount)
            If lOwed.All(Function(a) a = lOld) Then Return eCheckAllAmountsResult.UpdateResponsibleCases
            Return eCheckAllAmountsResult.RedoResponsibleAmounts
        End Function

        ''' <summary>The receipts that paid the restitution's case fees: transaction, case, receipt number, amount and cashier date.</summary>
        Public Function GetPaymentHistory() As DataTable
            Return Table(_DB, "SELECT t.TransactionID, c.CaseNumber, t.ReceiptNumber, CASE WHEN d.EntryType IN (1, 3) THEN -d.AmountPaid ELSE d.AmountPaid END AS AmountPaid, t.CashierDate " &
                "FROM tblTransactionDetail d INNER JOIN tblCaseFee f ON f.CaseFeeID = d.CaseFeeID INNER JOIN tblTransaction t ON t.TransactionID = d.TransactionID LEFT JOIN tblCase c ON c.CaseID = f.CaseID " &
                "WHERE f.RestitutionID = @ID AND d.VoidDate IS NULL ORDER BY t.CashierDate, t.TransactionID", "@ID", RestitutionID)
        End Function

    End Class

End Namespace
