' Generated layer of the court's business objects: the columns of tblPaymentPlanCaseFee as properties.
' The business rules of cPaymentPlanCaseFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentPlanCaseFee row. The amounts, the percentage and the case and
    ''' plan keys are each stored and read independently through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentPlanCaseFee")>
    Public Class cBasePaymentPlanCaseFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property PaymentPlanCaseFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' AmountOutstanding is stored as given. No code in this class works it out from
        ''' TotalAmount and AmountPaid, so a caller that changes one of them must set the others
        ''' too.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property AmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("AmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountOutstanding", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' A decimal column read through CDecFromObj, independent of the plan's own TotalAmount.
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

        ''' <summary>
        ''' Percentage is a plain decimal. Nothing here limits its range or applies it to
        ''' TotalAmount.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property Percentage As Decimal
            Get
                Return CDecFromObj(GetValue("Percentage"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("Percentage", value)
            End Set
        End Property

        ''' <summary>
        ''' ControlName is free nvarchar text, and nothing here checks it against any control.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ControlName As String
            Get
                Return CStrFromObj(GetValue("ControlName"))
            End Get
            Set(ByVal value As String)
                SetValue("ControlName", value)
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
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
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

        ''' <summary>
        ''' A plain int column tying the row to a plan. It is kept apart from the key
        ''' PaymentPlanCaseFeeID.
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

    Partial Public Class cPaymentPlanCaseFee
        Inherits cBasePaymentPlanCaseFee

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged to cBasePaymentPlanCaseFee.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentPlanCaseFees
        Inherits FENRIZABaseClassCollection(Of cPaymentPlanCaseFee)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set directly after the implicit base parameterless constructor, and GlobalClass
        ''' is set only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection under a parent item passed on to FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
