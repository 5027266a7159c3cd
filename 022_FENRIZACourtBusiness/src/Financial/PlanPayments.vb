' A payment plan takes what is paid on its case fees: its amount paid and its installments.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlan
        ''' <summary>
        ''' Adds pAmount to what the plan has paid and to its installments, the first due first (a
        ''' negative amount is taken back from the last paid), and stores them.
        ''' </summary>
        Public Sub ApplyPayment(ByVal pAmount As Decimal)
            AmountPaid += pAmount
            Dim lLeft As Decimal = pAmount
            For Each lSchedule As cPaymentPlanSchedule In If(pAmount > 0, PaymentPlanSchedules.OrderBy(Function(s) s.PaymentDueDate), PaymentPlanSchedules.OrderByDescending(Function(s) s.PaymentDueDate)).ToList
                Dim lPart As Decimal = If(lLeft > 0, Math.Min(lLeft, Math.Max(0D, lSchedule.AmountOutstanding)), Math.Max(lLeft, -lSchedule.PaidAmount))
                lSchedule.PaidAmount += lPart
                lLeft -= lPart
            Next
            Save()
        End Sub
    End Class

End Namespace
