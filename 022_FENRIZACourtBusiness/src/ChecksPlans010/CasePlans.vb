' What the cashier and the case screen ask of a case's payment plans.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlans

        ''' <summary>The plan of that ID (PaymentPlanID), as the screens read it; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pPaymentPlanID As Integer) As cPaymentPlan
            Get
                Return GetByID(pPaymentPlanID)
            End Get
        End Property

    End Class

End Namespace
