' Generated layer of the court's business objects: the columns of tblPaymentPlan as properties.
' The business rules of cPaymentPlan, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentPlan row. Each column property sends its own key string to the
    ''' inherited GetValue and SetValue. It converts the stored object with the CDecFromObj,
    ''' CStrFromObj or CIntFromObj helper that matches the property type. The row key comes from the
    ''' inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentPlan")>
    Public Class cBasePaymentPlan
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' The parameterless form sets nothing itself, so the database and GlobalClass stay as the
        ''' base class leaves them.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is optional. When it is omitted or Nothing, GlobalClass keeps whatever an
        ''' earlier constructor stored there.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The collection constructors reach GlobalClass through the type name
            ' FENRIZABaseClassItem, so it is shared. Assigning it here changes it for every item
            ' and collection, not only this plan.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID with no DBColumn attribute, so unlike the columns below it
        ''' is not read or written through GetValue and SetValue.
        ''' </summary>
        Public Property PaymentPlanID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The getter and setter must use the same key string. Changing one without the other would
        ''' read back a different value from the one written.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property TotalAmount As Decimal
            Get
                Return CDecFromObj(GetValue("TotalAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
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

        <DBColumn("int")>
        Public Overridable Property PaymentPlanTypeID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPlanTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPlanTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("AmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountPaid", value)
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
        ''' PerDiem is an nvarchar column exposed as String, while InterestRate beside it is
        ''' Decimal. A caller has to parse PerDiem before doing any arithmetic with it.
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

        ''' <summary>
        ''' DisplayPayeePartyID, CheckPayeePartyID and PartyID are three separate integers. Nothing
        ''' in this class compares them or keeps them equal.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DisplayPayeePartyID As Integer
            Get
                Return CIntFromObj(GetValue("DisplayPayeePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayPayeePartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckPayeePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CheckPayeePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckPayeePartyID", value)
            End Set
        End Property

        ''' <summary>The payment plan status that the plan's Status names (set when it is made and by its actions); Nothing when none.</summary>
        Public ReadOnly Property CurrentStatus As cPaymentPlanStatus
            Get
                ' TryCast gives Nothing when GlobalClass is unset or holds another type. In that
                ' case the property returns Nothing instead of throwing.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' The lookup takes the raw stored Status value from GetValue, not the overridable
                ' Status property. A subclass that overrides Status therefore does not change
                ' which status is found. The result is whatever PaymentPlanStatuses.GetByStatus
                ' returns for that text.
                Return If(lGlobals Is Nothing, Nothing, lGlobals.PaymentPlanStatuses.GetByStatus(CStrFromObj(GetValue("Status"))))
            End Get
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseLienID As Integer
            Get
                Return CIntFromObj(GetValue("CaseLienID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseLienID", value)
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

        <DBColumn("decimal")>
        Public Overridable Property TermAmount As Decimal
            Get
                Return CDecFromObj(GetValue("TermAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TermAmount", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlan
        Inherits cBasePaymentPlan

        ''' <summary>
        ''' The partial half that holds cPaymentPlan's own rules. Its constructor hands both
        ''' arguments unchanged to cBasePaymentPlan.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentPlans
        Inherits FENRIZABaseClassCollection(Of cPaymentPlan)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This does not call a base constructor with the database. The base parameterless
        ''' constructor runs implicitly first, and then _DB is assigned directly.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' The same shared GlobalClass the items use, so a collection built with pGlobals also
            ' sets it for every plan.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection under a parent item. The base class decides what the parent
        ''' supplies.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
