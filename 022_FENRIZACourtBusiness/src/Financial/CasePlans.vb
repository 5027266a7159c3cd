' What the cashier and the case screen ask of a case's payment plans, and the plan details' agency.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlans

        ''' <summary>The plan of that ID (PaymentPlanID), as the screens read it; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pPaymentPlanID As Integer) As cPaymentPlan
            Get
                Return GetByID(pPaymentPlanID)
            End Get
        End Property

    End Class

    Partial Public Class cPaymentPlan

        ''' <summary>The collection agency that the plan was sent to (the plan details bind it).</summary>
        <DBColumn("int")>
        Public Overridable Property SentToCollectionAgencyID As Integer
            Get
                Return CIntFromObj(GetValue("SentToCollectionAgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SentToCollectionAgencyID", value)
            End Set
        End Property

    End Class

End Namespace
