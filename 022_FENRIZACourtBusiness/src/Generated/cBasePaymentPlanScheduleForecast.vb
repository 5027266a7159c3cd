' Generated layer of the court's business objects: the columns of tblPaymentPlanScheduleForecast as properties.
' The business rules of cPaymentPlanScheduleForecast, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblPaymentPlanScheduleForecast")>
    Public Class cBasePaymentPlanScheduleForecast
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property PaymentPlanScheduleForecastID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanScheduleForecast
        Inherits cBasePaymentPlanScheduleForecast

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
