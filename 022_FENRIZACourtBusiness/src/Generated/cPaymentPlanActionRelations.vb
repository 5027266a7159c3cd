' Generated: the child collections (loaded by PaymentPlanActionID) and the referenced objects of cPaymentPlanAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlanAction
        ''' <summary>The cPaymentPlanActions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPaymentPlanActions As cPaymentPlanActions
            Get
                Return TryCast(ParentCollection, cPaymentPlanActions)
            End Get
        End Property

    End Class

End Namespace
