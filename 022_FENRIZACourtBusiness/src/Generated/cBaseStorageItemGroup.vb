' Generated layer of the court's business objects: the columns of tblStorageItemGroup as properties.
' The business rules of cStorageItemGroup, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each row pairs two int columns, StorageItemID and MemberStorageItemID. This class does not
    ''' check that the two differ or that a pair is unique.
    ''' </summary>
    <FENRIZATableInfo("tblStorageItemGroup")>
    Public Class cBaseStorageItemGroup
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is set only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' StorageItemGroupID aliases the inherited ID.
        ''' </summary>
        Public Property StorageItemGroupID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MemberStorageItemID As Integer
            Get
                Return CIntFromObj(GetValue("MemberStorageItemID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MemberStorageItemID", value)
            End Set
        End Property

        ''' <summary>
        ''' This StorageItemID is a column read through GetValue, unlike the alias of the same name
        ''' in cBaseStorageItem.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StorageItemID As Integer
            Get
                Return CIntFromObj(GetValue("StorageItemID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageItemID", value)
            End Set
        End Property

    End Class

    Partial Public Class cStorageItemGroup
        Inherits cBaseStorageItemGroup

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to the base.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStorageItemGroups
        Inherits FENRIZABaseClassCollection(Of cStorageItemGroup)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The shared GlobalClass changes for every item when pGlobals is passed.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Parent-item construction is handled by the base collection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
