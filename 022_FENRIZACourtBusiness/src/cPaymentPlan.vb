' A payment plan: case fees paid off in scheduled installments, with interest on the balance
' when the plan has a rate (InterestRate, yearly percent).
Namespace FENRIZA.Court.Business

    ''' <summary>One installment of a forecast: when it is due, what is paid and what remains.</summary>
    Public Class cPaymentPlanScheduleForecast
        Public Property DueDate As Date
        Public Property PaymentAmount As Decimal
        Public Property Interest As Decimal
        Public Property Balance As Decimal
    End Class

    ''' <summary>The installments a payment plan would have.</summary>
    Public Class cPaymentPlanForecast
        Inherits List(Of cPaymentPlanScheduleForecast)

        ''' <summary>Set when the installment does not exceed the interest, so the plan would never be paid.</summary>
        Public Property PaymentTooLowError As Boolean

        Public Function TotalAmountDue() As Decimal
            Return Me.Sum(Function(f) f.PaymentAmount)
        End Function
    End Class

    Partial Public Class cPaymentPlan

        Private Function FeesOf(ByVal pCaseIDs As IEnumerable(Of Integer)) As IEnumerable(Of cPaymentPlanCaseFee)
            Return PaymentPlanCaseFees.Where(Function(f) pCaseIDs Is Nothing OrElse pCaseIDs.Contains(f.CaseID))
        End Function

        ''' <summary>TotalAmount becomes what is outstanding on the plan's case fees.</summary>
        Public Sub SetTotalAmountDue()
            TotalAmount = FeesOf(Nothing).Sum(Function(f) f.AmountOutstanding)
            If PaymentPlanCaseFees.Count = 0 Then TotalAmount = ChosenFees(Nothing).Sum(Function(f) f.EffectiveAmountOutstanding)
        End Sub

        ''' <summary>AmountPaid becomes what was paid on the plan's case fees.</summary>
        Public Sub SetTotalAmountPaid()
            AmountPaid = FeesOf(Nothing).Sum(Function(f) f.AmountPaid)
        End Sub

        ''' <summary>
        ''' Monthly installments from pFirstDueDate for what is outstanding (on the cases given, or
        ''' all): pMonths equal installments (interest included) when pMonths is above 0, else
        ''' installments of pAmount until the balance is paid; the last one pays the rest.
        ''' </summary>
        Public Function ForecastPayments(ByVal pMonths As Integer, ByVal pAmount As Decimal, ByVal pFirstDueDate As Date, ByVal pCaseIDs As IEnumerable(Of Integer)) As cPaymentPlanForecast
            Dim lForecast As New cPaymentPlanForecast
            Dim lBalance As Decimal = FeesOf(pCaseIDs).Sum(Function(f) f.AmountOutstanding)
            If PaymentPlanCaseFees.Count = 0 Then lBalance = ChosenFees(pCaseIDs).Sum(Function(f) f.EffectiveAmountOutstanding)
            Dim lRate As Double = CDbl(InterestRate) / 1200.0
            If lBalance <= 0 Then Return lForecast
            Dim lPayment As Decimal = pAmount
            If pMonths > 0 Then
                lPayment = If(lRate = 0, lBalance / pMonths, CDec(CDbl(lBalance) * lRate / (1 - Math.Pow(1 + lRate, -pMonths))))
                lPayment = Math.Ceiling(lPayment * 100D) / 100D
            End If
            Dim lMonth As Integer = 0
            Do While lBalance > 0
                Dim lInterest As Decimal = Math.Round(CDec(CDbl(lBalance) * lRate), 2)
                If lPayment <= lInterest OrElse lPayment <= 0 OrElse lMonth >= 1200 Then
                    lForecast.PaymentTooLowError = True
                    lForecast.Clear()
                    Exit Do
                End If
                Dim lThis As Decimal = Math.Min(lPayment, lBalance + lInterest)
                lBalance = lBalance + lInterest - lThis
                lForecast.Add(New cPaymentPlanScheduleForecast With {.DueDate = pFirstDueDate.AddMonths(lMonth), .PaymentAmount = lThis, .Interest = lInterest, .Balance = lBalance})
                lMonth += 1
            Loop
            Return lForecast
        End Function

        ''' <summary>Replaces the installments not paid yet with those of the forecast.</summary>
        Public Sub SetPaymentPlanScheduleCollectionFromForecast(ByVal pForecast As cPaymentPlanForecast)
            For Each lSchedule As cPaymentPlanSchedule In PaymentPlanSchedules.Where(Function(s) s.PaidAmount = 0).ToList
                PaymentPlanSchedules.Remove(lSchedule)
            Next
            For Each lRow As cPaymentPlanScheduleForecast In pForecast
                PaymentPlanSchedules.Add(New cPaymentPlanSchedule(_DB) With {.AmountDue = lRow.PaymentAmount, .PaymentDueDate = lRow.DueDate, .BaseDueDate = lRow.DueDate, .InterestRate = InterestRate})
            Next
        End Sub

    End Class

End Namespace
