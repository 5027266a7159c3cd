' Generated layer of the court's business objects: the columns of tblPaymentPlanType as properties.
' The business rules of cPaymentPlanType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentPlanType row. It uses the same GetValue and SetValue key pattern
    ''' with the key held in the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentPlanType")>
    Public Class cBasePaymentPlanType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is shared, so it is set for all items, and only when pGlobals is given.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID. It has the same name as the PaymentPlanTypeID column on
        ''' cBasePaymentPlan.
        ''' </summary>
        Public Property PaymentPlanTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' A bit column converted with CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AllowAddCase As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowAddCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowAddCase", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ControlName As String
            Get
                Return CStrFromObj(GetValue("ControlName"))
            End Get
            Set(ByVal value As String)
                SetValue("ControlName", value)
            End Set
        End Property

        ''' <summary>
        ''' DefaultType is stored as nvarchar and exposed as a String, not a Boolean. Callers
        ''' interpret its text.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DefaultType As String
            Get
                Return CStrFromObj(GetValue("DefaultType"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultType", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanType
        Inherits cBasePaymentPlanType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged to cBasePaymentPlanType.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentPlanTypes
        Inherits cGlobalList(Of cPaymentPlanType)

        ''' <summary>
        ''' This list derives from cGlobalList, like cPaymentPlanActions and cPaymentTypes.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set directly after the implicit base parameterless constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
