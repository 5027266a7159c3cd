' Generated layer of the court's business objects: the columns of tblPaymentType as properties.
' The business rules of cPaymentType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPaymentType row. It uses the same GetValue and SetValue key pattern
    ''' with the key held in the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblPaymentType")>
    Public Class cBasePaymentType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Sets the shared GlobalClass only when pGlobals is given.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID, separate from the PaymentType text column below.
        ''' </summary>
        Public Property PaymentTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        ''' <summary>
        ''' A bit column converted through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property EnableNSF As Boolean
            Get
                Return CBoolFromObj(GetValue("EnableNSF"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("EnableNSF", value)
            End Set
        End Property

        ''' <summary>
        ''' A plain int column with the same name as cBasePaymentProvider's key alias. Nothing here
        ''' loads or checks the matching provider.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentProviderID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentProviderID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentProviderID", value)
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
        ''' PaymentTypeDescription and PaymentType are two separate nvarchar columns. Nothing keeps
        ''' them consistent.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PaymentTypeDescription As String
            Get
                Return CStrFromObj(GetValue("PaymentTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PaymentType As String
            Get
                Return CStrFromObj(GetValue("PaymentType"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentType", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentType
        Inherits cBasePaymentType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged to cBasePaymentType.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPaymentTypes
        Inherits cGlobalList(Of cPaymentType)

        ''' <summary>
        ''' Derives from cGlobalList rather than FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is assigned directly, and GlobalClass is replaced only for a non-Nothing
            ' pGlobals.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
