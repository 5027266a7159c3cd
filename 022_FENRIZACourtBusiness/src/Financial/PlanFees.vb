' The case fees of a payment plan that has no split rows (tblPaymentPlanCaseFee), as the main
' program's plan screen (frmManagePaymentPlan) makes it: the fees chosen on the screen while the
' plan is new, then the case fees that carry its ID.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlan

        Private Function ChosenFees(ByVal pCaseIDs As IEnumerable(Of Integer)) As IEnumerable(Of cCaseFee)
            Dim lFees As New cCaseFees(_DB)
            Dim lIDs As List(Of Integer) = FakePaymentPlanCaseFees.CaseFees.SelectMany(Function(k) k.Value).ToList
            If PaymentPlanID > 0 Then
                lFees.LoadBySQL("SELECT * FROM tblCaseFee WHERE PaymentPlanID = @ID", _DB.Param("@ID", PaymentPlanID))
            ElseIf lIDs.Count > 0 Then
                lFees.LoadBySQL("SELECT * FROM tblCaseFee WHERE CaseFeeID IN (" & String.Join(",", lIDs) & ")")
            End If
            Return lFees.Where(Function(f) f.Assessed AndAlso (pCaseIDs Is Nothing OrElse pCaseIDs.Contains(f.CaseID))).ToList
        End Function

    End Class

End Namespace
