' Generated layer of the court's business objects: the columns of tblFee as properties.
' The business rules of cFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblFee")>
    Public Class cBaseFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property FeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeType As String
            Get
                Return CStrFromObj(GetValue("FeeType"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeType", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property FeeBaseAmount As Decimal
            Get
                Return CDecFromObj(GetValue("FeeBaseAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("FeeBaseAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CCOCMandatoryCode As String
            Get
                Return CStrFromObj(GetValue("CCOCMandatoryCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CCOCMandatoryCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeCode As String
            Get
                Return CStrFromObj(GetValue("FeeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeDescription As String
            Get
                Return CStrFromObj(GetValue("FeeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeShortDescription As String
            Get
                Return CStrFromObj(GetValue("FeeShortDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeShortDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cFee
        Inherits cBaseFee

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Public Class cBaseFees
        Inherits FENRIZABaseClassCollection(Of cFee)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cFees
        Inherits cBaseFees

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
