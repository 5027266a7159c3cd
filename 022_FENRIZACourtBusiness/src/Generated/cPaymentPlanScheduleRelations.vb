' Generated: the child collections (loaded by PaymentPlanScheduleID) and the referenced objects of cPaymentPlanSchedule.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlanSchedule
        ''' <summary>The cPaymentPlanSchedules that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPaymentPlanSchedules As cPaymentPlanSchedules
            Get
                Return TryCast(ParentCollection, cPaymentPlanSchedules)
            End Get
        End Property

    End Class

End Namespace
