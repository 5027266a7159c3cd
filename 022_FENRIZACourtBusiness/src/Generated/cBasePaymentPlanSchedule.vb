' Generated layer of the court's business objects: the columns of tblPaymentPlanSchedule as properties.
' The business rules of cPaymentPlanSchedule, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentPlanSchedule row. The date setters store Date.MinValue as
    ''' Nothing, and the other columns pass through unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentPlanSchedule")>
    Public Class cBasePaymentPlanSchedule
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property PaymentPlanScheduleID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' AmountDue is nvarchar and exposed as a String, while PaidAmount is Decimal. Comparing
        ''' the two needs AmountDue parsed first.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property AmountDue As String
            Get
                Return CStrFromObj(GetValue("AmountDue"))
            End Get
            Set(ByVal value As String)
                SetValue("AmountDue", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property PaymentDueDate As Date
            Get
                Return CDateFromObj(GetValue("PaymentDueDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of an unset Date, is written as Nothing rather than as
                ' a real date. CObj is required so that If has Object as its common type. Without
                ' it, If would be typed Date, Nothing would become Date.MinValue again, and the
                ' check would have no effect.
                SetValue("PaymentDueDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' PaidAmount is stored as given, and nothing here compares it with AmountDue.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property PaidAmount As Decimal
            Get
                Return CDecFromObj(GetValue("PaidAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PaidAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PaymentPlanID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPlanID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPlanID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property BaseDueDate As Date
            Get
                Return CDateFromObj(GetValue("BaseDueDate"))
            End Get
            Set(ByVal value As Date)
                ' The same Date.MinValue-to-Nothing rule as PaymentDueDate, and CObj is needed
                ' here for the same reason.
                SetValue("BaseDueDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property InterestRate As Decimal
            Get
                Return CDecFromObj(GetValue("InterestRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InterestRate", value)
            End Set
        End Property

        ''' <summary>
        ''' PerDiem is nvarchar text even though InterestRate beside it is Decimal.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PerDiem As String
            Get
                Return CStrFromObj(GetValue("PerDiem"))
            End Get
            Set(ByVal value As String)
                SetValue("PerDiem", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanSchedule
        Inherits cBasePaymentPlanSchedule

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged to cBasePaymentPlanSchedule.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentPlanSchedules
        Inherits FENRIZABaseClassCollection(Of cPaymentPlanSchedule)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is assigned directly. The shared GlobalClass changes only when pGlobals is
            ' given.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
