' Generated layer of the court's business objects: the columns of tblStorageLocation as properties.
' The business rules of cStorageLocation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each property below reaches its column in tblStorageLocation by passing the column name as a
    ''' string to GetValue or SetValue, so a column rename must also change those strings.
    ''' </summary>
    <FENRIZATableInfo("tblStorageLocation")>
    Public Class cBaseStorageLocation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the database to the base item and sets GlobalClass only when pGlobals is given, so
        ''' omitting it keeps the earlier value. The list classes reach GlobalClass through the type
        ''' name FENRIZABaseClassItem, so it is one shared value for all items, and the last
        ''' non-Nothing pGlobals passed to any constructor wins.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is an alias of the inherited ID, not a column read through GetValue, so assigning
        ''' StorageLocationID or ID changes the same value.
        ''' </summary>
        Public Property StorageLocationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        ''' <summary>
        ''' Stored in a SQL bit column; the getter turns whatever GetValue holds into a Boolean
        ''' through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AcceptsContainers As Boolean
            Get
                Return CBoolFromObj(GetValue("AcceptsContainers"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AcceptsContainers", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address1 As String
            Get
                Return CStrFromObj(GetValue("Address1"))
            End Get
            Set(ByVal value As String)
                SetValue("Address1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address2 As String
            Get
                Return CStrFromObj(GetValue("Address2"))
            End Get
            Set(ByVal value As String)
                SetValue("Address2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property City As String
            Get
                Return CStrFromObj(GetValue("City"))
            End Get
            Set(ByVal value As String)
                SetValue("City", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Zip As String
            Get
                Return CStrFromObj(GetValue("Zip"))
            End Get
            Set(ByVal value As String)
                SetValue("Zip", value)
            End Set
        End Property

    End Class

    Partial Public Class cStorageLocation
        Inherits cBaseStorageLocation

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStorageLocations
        Inherits cGlobalList(Of cStorageLocation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Puts the database straight into the inherited _DB field instead of passing it to a base
        ''' constructor. It sets the shared GlobalClass by the same rule as the item constructors,
        ''' so a list built with pGlobals also changes GlobalClass for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the cGlobalList base, which keeps the parent's context.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
