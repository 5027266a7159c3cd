' Generated layer of the court's business objects: the columns of tblStorageItemType as properties.
' The business rules of cStorageItemType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Properties map onto the columns of tblStorageItemType. Booleans are read through
    ''' CBoolFromObj, strings through CStrFromObj and ints through CIntFromObj.
    ''' </summary>
    <FENRIZATableInfo("tblStorageItemType")>
    Public Class cBaseStorageItemType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. GlobalClass is replaced only when pGlobals is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' StorageItemTypeID aliases the inherited ID. It is not read through GetValue.
        ''' </summary>
        Public Property StorageItemTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' RequireToLocationToCheckOut, RequirePartyToCheckOut and AllowTransfer are independent
        ''' bits. This class stores them but does not enforce them.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property RequireToLocationToCheckOut As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireToLocationToCheckOut"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireToLocationToCheckOut", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequirePartyToCheckOut As Boolean
            Get
                Return CBoolFromObj(GetValue("RequirePartyToCheckOut"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequirePartyToCheckOut", value)
            End Set
        End Property

        ''' <summary>
        ''' ItemMaintenanceRightName and ItemAccessRightName are plain nvarchar strings. No rights
        ''' check happens here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ItemMaintenanceRightName As String
            Get
                Return CStrFromObj(GetValue("ItemMaintenanceRightName"))
            End Get
            Set(ByVal value As String)
                SetValue("ItemMaintenanceRightName", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowTransfer As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowTransfer"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowTransfer", value)
            End Set
        End Property

        ''' <summary>
        ''' ApplicationKey is stored as given, with no validation or case handling.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ApplicationKey As String
            Get
                Return CStrFromObj(GetValue("ApplicationKey"))
            End Get
            Set(ByVal value As String)
                SetValue("ApplicationKey", value)
            End Set
        End Property

        ''' <summary>
        ''' PurgeTempStorageLocationID is an int column. Nothing here checks that it names an
        ''' existing location.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PurgeTempStorageLocationID As Integer
            Get
                Return CIntFromObj(GetValue("PurgeTempStorageLocationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PurgeTempStorageLocationID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ItemAccessRightName As String
            Get
                Return CStrFromObj(GetValue("ItemAccessRightName"))
            End Get
            Set(ByVal value As String)
                SetValue("ItemAccessRightName", value)
            End Set
        End Property

    End Class

    Partial Public Class cStorageItemType
        Inherits cBaseStorageItemType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseStorageItemType.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStorageItemTypes
        Inherits cGlobalList(Of cStorageItemType)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Like cStatutes, this list derives from cGlobalList. Its constructors still set _DB and
        ''' the shared GlobalClass directly, so passing pGlobals affects every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes unchanged to cGlobalList.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
