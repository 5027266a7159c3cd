' Generated layer of the court's business objects: the columns of tblPaymentProvider as properties.
' The business rules of cPaymentProvider, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblPaymentProvider")>
    Public Class cBasePaymentProvider
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property PaymentProviderID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProviderType As String
            Get
                Return CStrFromObj(GetValue("ProviderType"))
            End Get
            Set(ByVal value As String)
                SetValue("ProviderType", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentProvider
        Inherits cBasePaymentProvider

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
