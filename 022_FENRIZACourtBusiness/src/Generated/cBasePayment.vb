' Generated layer of the court's business objects: the columns of tblPayment as properties.
' The business rules of cPayment, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' These are the columns of tblPayment; each property's column is the literal key it passes to
    ''' GetValue and SetValue. PaymentTypeClass is the one member with no column behind it.
    ''' </summary>
    <FENRIZATableInfo("tblPayment")>
    Public Class cBasePayment
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Kept since declaring the parameterized constructor removes the implicit parameterless
        ''' one.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Sets the Shared GlobalClass only for a non-Nothing pGlobals. PaymentTypeClass below
            ' depends on that value.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is in the inherited ID, so PaymentID and ID are one value. RealPaymentID further
        ''' down is a separate int column.
        ''' </summary>
        Public Property PaymentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' A Decimal column read with CDecFromObj. The Decimal type keeps amounts such as 10.10
        ''' exact, where Double would round.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property PaymentAmount As Decimal
            Get
                Return CDecFromObj(GetValue("PaymentAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PaymentAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseHoldingAccountID As Integer
            Get
                Return CIntFromObj(GetValue("CaseHoldingAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseHoldingAccountID", value)
            End Set
        End Property

        ''' <summary>
        ''' A bit column exposed as Boolean through CBoolFromObj. It is stored independently of
        ''' VoidDate, and nothing here keeps the two in step.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property VoidOnly As Boolean
            Get
                Return CBoolFromObj(GetValue("VoidOnly"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("VoidOnly", value)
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

        <DBColumn("int")>
        Public Overridable Property CheckID As Integer
            Get
                Return CIntFromObj(GetValue("CheckID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckID", value)
            End Set
        End Property

        ''' <summary>The cPaymentType of PaymentTypeID, from the global list.</summary>
        Public ReadOnly Property PaymentTypeClass As cPaymentType
            Get
                ' TryCast yields Nothing instead of throwing when GlobalClass holds no cGlobal.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' With no cGlobal, the property returns Nothing without a lookup. Otherwise it
                ' reads PaymentTypeID on each call, so after PaymentTypeID is set to 3, the next
                ' read looks up ID 3 in PaymentTypes; nothing is cached here.
                Return If(lGlobals Is Nothing, Nothing, lGlobals.PaymentTypes.GetByID(PaymentTypeID))
            End Get
        End Property

        <DBColumn("int")>
        Public Overridable Property EscrowAccountID As Integer
            Get
                Return CIntFromObj(GetValue("EscrowAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EscrowAccountID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseBondID", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckAmount is a second Decimal column, set separately from PaymentAmount, and no
        ''' relation between the two is enforced here.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property CheckAmount As Decimal
            Get
                Return CDecFromObj(GetValue("CheckAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CheckAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckNumber is text while CheckID is an int column, and both are written independently.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CheckNumber As String
            Get
                Return CStrFromObj(GetValue("CheckNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ReferenceNumber As String
            Get
                Return CStrFromObj(GetValue("ReferenceNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ReferenceNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VoidDate As Date
            Get
                Return CDateFromObj(GetValue("VoidDate"))
            End Get
            Set(ByVal value As Date)
                ' A VoidDate of Date.MinValue is written as Nothing, so no void date is stored.
                ' CObj makes the If typed Object so that Nothing is not turned back into
                ' Date.MinValue.
                SetValue("VoidDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' This is the ID that PaymentTypeClass looks up, so changing it changes what that property
        ''' returns next.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentTypeID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RealPaymentID As Integer
            Get
                Return CIntFromObj(GetValue("RealPaymentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RealPaymentID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PaymentCategory As String
            Get
                Return CStrFromObj(GetValue("PaymentCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentCategory", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CashierDate As Date
            Get
                Return CDateFromObj(GetValue("CashierDate"))
            End Get
            Set(ByVal value As Date)
                ' Follows the same MinValue-to-Nothing rule as VoidDate.
                SetValue("CashierDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RAR_DetailID As Integer
            Get
                Return CIntFromObj(GetValue("RAR_DetailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RAR_DetailID", value)
            End Set
        End Property

    End Class

    Partial Public Class cPayment
        Inherits cBasePayment

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards pGlobals, so a cPayment built without one relies on whatever the shared
            ' GlobalClass already holds for PaymentTypeClass.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPayments
        Inherits FENRIZABaseClassCollection(Of cPayment)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' Assigning the Shared GlobalClass here also changes what PaymentTypeClass finds on
            ' every existing cPayment.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item reaches the base; _DB and GlobalClass are not set by this
            ' constructor.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
