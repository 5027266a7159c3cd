' Generated: the child collections (loaded by PaymentPlanTypeID) and the referenced objects of cPaymentPlanType.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlanType
        ''' <summary>The cPaymentPlanTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPaymentPlanTypes As cPaymentPlanTypes
            Get
                Return TryCast(ParentCollection, cPaymentPlanTypes)
            End Get
        End Property

    End Class

End Namespace
