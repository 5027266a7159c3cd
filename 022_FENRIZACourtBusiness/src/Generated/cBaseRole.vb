' Generated layer of the court's business objects: the columns of tblRole as properties.
' The business rules of cRole, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblRole: name, description, active flag, type and a timeout number, plus the
    ''' ID alias.
    ''' </summary>
    <FENRIZATableInfo("tblRole")>
    Public Class cBaseRole
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. GlobalClass is replaced only when pGlobals is not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' RoleID reads and writes the inherited ID, so the two never differ.
        ''' </summary>
        Public Property RoleID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Strings are passed to SetValue unchanged and read back through CStrFromObj.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RoleName As String
            Get
                Return CStrFromObj(GetValue("RoleName"))
            End Get
            Set(ByVal value As String)
                SetValue("RoleName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RoleDescription As String
            Get
                Return CStrFromObj(GetValue("RoleDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("RoleDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' Boolean column read through CBoolFromObj. Setting False is written as False; only Date
        ''' columns map a default to Nothing.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RoleType As String
            Get
                Return CStrFromObj(GetValue("RoleType"))
            End Get
            Set(ByVal value As String)
                SetValue("RoleType", value)
            End Set
        End Property

        ''' <summary>
        ''' Any integer is accepted, including 0 or negative values, because no check happens before
        ''' SetValue.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property WebTimeout As Integer
            Get
                Return CIntFromObj(GetValue("WebTimeout"))
            End Get
            Set(ByVal value As Integer)
                SetValue("WebTimeout", value)
            End Set
        End Property

    End Class

    Partial Public Class cRole
        Inherits cBaseRole

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseRole.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cRoles
        Inherits cGlobalList(Of cRole)

        ''' <summary>
        ''' Like cRights, this list derives from cGlobalList instead of FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned after the implicit base constructor. Supplied globals change the shared
        ''' GlobalClass for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes an existing item to the cGlobalList constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
