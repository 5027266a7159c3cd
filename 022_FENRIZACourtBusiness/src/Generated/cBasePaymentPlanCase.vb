' Generated layer of the court's business objects: the columns of tblPaymentPlanCase as properties.
' The business rules of cPaymentPlanCase, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentPlanCase row. It pairs a CaseID with a PaymentPlanID as two
    ''' plain integers, and nothing here checks that either one refers to an existing row.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentPlanCase")>
    Public Class cBasePaymentPlanCase
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID, separate from the PaymentPlanID column below.
        ''' </summary>
        Public Property PaymentPlanCaseID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' This PaymentPlanID is an ordinary int column read through GetValue. It is not this row's
        ''' key, which is PaymentPlanCaseID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentPlanID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPlanID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPlanID", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanCase
        Inherits cBasePaymentPlanCase

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged to cBasePaymentPlanCase.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentPlanCases
        Inherits FENRIZABaseClassCollection(Of cPaymentPlanCase)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned directly, and the shared GlobalClass is replaced only when pGlobals is
        ''' given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
