' Generated layer of the court's business objects: the columns of tblStorageContainer as properties.
' The business rules of cStorageContainer, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Getters convert stored objects with the helper matching each declared type. Setters pass
    ''' values to SetValue under the property's own name.
    ''' </summary>
    <FENRIZATableInfo("tblStorageContainer")>
    Public Class cBaseStorageContainer
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. GlobalClass changes only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' StorageContainerID aliases the inherited ID, so it is read without GetValue.
        ''' </summary>
        Public Property StorageContainerID As Integer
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
        ''' MaxNumberStorageItems is typed String over an nvarchar column, so a count must be parsed
        ''' before any arithmetic. Compared as text, "10" ranks below "9".
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property MaxNumberStorageItems As String
            Get
                Return CStrFromObj(GetValue("MaxNumberStorageItems"))
            End Get
            Set(ByVal value As String)
                SetValue("MaxNumberStorageItems", value)
            End Set
        End Property

        ''' <summary>
        ''' AcceptsStorageItems is a separate bit. This code does not tie it to
        ''' MaxNumberStorageItems.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AcceptsStorageItems As Boolean
            Get
                Return CBoolFromObj(GetValue("AcceptsStorageItems"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AcceptsStorageItems", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ContainerType As String
            Get
                Return CStrFromObj(GetValue("ContainerType"))
            End Get
            Set(ByVal value As String)
                SetValue("ContainerType", value)
            End Set
        End Property

        ''' <summary>
        ''' StorageLocationID is stored as an int through SetValue. No check is made that it refers
        ''' to an existing location.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StorageLocationID As Integer
            Get
                Return CIntFromObj(GetValue("StorageLocationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageLocationID", value)
            End Set
        End Property

    End Class

    Partial Public Class cStorageContainer
        Inherits cBaseStorageContainer

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseStorageContainer.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStorageContainers
        Inherits FENRIZABaseClassCollection(Of cStorageContainer)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigning GlobalClass here changes the shared value for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Construction from a parent item is left wholly to the base collection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
