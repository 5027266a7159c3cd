' Places of storage (locations, the containers in them and the items kept there) as the storage
' screens show them: what each is, its home path, its special checkout rights and their edits.
Namespace FENRIZA.Court.Business

    ''' <summary>An item's part in a group of stored items.</summary>
    Public Enum enumGroupType
        None = 0
        NotInGroup = 1
        Group = 2
        GroupMember = 3
        MainItem = 4
    End Enum

    Partial Public Class cStorageItem

        ''' <summary>The item's part in a group, stored by name in GroupType; an item with none is in no group.</summary>
        Public Property eGroupType As enumGroupType
            Get
                Dim lType As enumGroupType
                Return If([Enum].TryParse(If(GroupType, ""), True, lType), lType, If(String.IsNullOrEmpty(GroupType), enumGroupType.NotInGroup, enumGroupType.None))
            End Get
            Set(ByVal value As enumGroupType)
                GroupType = value.ToString
            End Set
        End Property

    End Class

    Public Enum enumStorageDisplayType
        Location = 0
        Container = 1
        Item = 2
        Evidence = 3
        Group = 4
    End Enum

    ''' <summary>A storage location, container or item.</summary>
    Public Interface IStorage
        Inherits IPTGBaseClassItem
        Event RightsEdited(ByVal sender As Object, ByVal e As EventArgs)
        ReadOnly Property SpecialCheckoutRights As cStorageSpecialCheckoutRights
        ReadOnly Property StorageDescription As String
        ''' <summary>Where it is kept, its levels joined by "~~".</summary>
        ReadOnly Property HomePath As String
        ReadOnly Property DisplayType As enumStorageDisplayType
        ''' <summary>Saves the object alone, without its child collections.</summary>
        Sub SaveJustMe()
        ''' <summary>Sets the object's own special checkout rights to the rights of pRightIDs.</summary>
        Sub EditRights(ByVal pRightIDs As List(Of Integer), ByVal pParent As IStorage)
    End Interface

    ''' <summary>The special checkout rights of a storage object (tblStorageSpecialCheckoutRight by StorageType and StorageID).</summary>
    Public Class cStorageSpecialCheckoutRights
        Inherits FENRIZABaseClassCollection(Of cStorageSpecialCheckoutRight)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            _DB = pDataBase
        End Sub

        Friend Shared Function ForObject(ByVal pObject As FENRIZABaseClassItem) As cStorageSpecialCheckoutRights
            Dim lRights As New cStorageSpecialCheckoutRights(pObject._DB)
            If Not pObject.IsNew Then lRights.LoadBySQL("SELECT * FROM tblStorageSpecialCheckoutRight WHERE StorageType = @Type AND StorageID = @ID", pObject._DB.Param("@Type", pObject.GetTableName), pObject._DB.Param("@ID", pObject.ID))
            Return lRights
        End Function

        ''' <summary>Stores the rights, new ones under the object; True when any was added, changed or removed.</summary>
        Friend Function SaveFor(ByVal pObject As FENRIZABaseClassItem) As Boolean
            Dim lChanged As Boolean = Me.Any(Function(r) r.IsNew OrElse r.IsDirty)
            For Each lRight As cStorageSpecialCheckoutRight In Me.Where(Function(r) r.IsNew)
                lRight.StorageType = pObject.GetTableName
                lRight.StorageID = pObject.ID
            Next
            Dim lCount As Integer = CIntFromObj(Scalar(pObject._DB, "SELECT COUNT(*) FROM tblStorageSpecialCheckoutRight WHERE StorageType = @Type AND StorageID = @ID", "@Type", pObject.GetTableName, "@ID", pObject.ID))
            Save()
            Return lChanged OrElse lCount <> Count
        End Function

    End Class

    Partial Public Class cStorageLocation
        Implements IStorage

        Public Event RightsEdited(ByVal sender As Object, ByVal e As EventArgs) Implements IStorage.RightsEdited

        Private _SpecialCheckoutRights As cStorageSpecialCheckoutRights

        Public ReadOnly Property SpecialCheckoutRights As cStorageSpecialCheckoutRights Implements IStorage.SpecialCheckoutRights
            Get
                If _SpecialCheckoutRights Is Nothing Then _SpecialCheckoutRights = cStorageSpecialCheckoutRights.ForObject(Me)
                Return _SpecialCheckoutRights
            End Get
        End Property

        Public ReadOnly Property StorageDescription As String Implements IStorage.StorageDescription
            Get
                Return If(Description, "")
            End Get
        End Property

        Private ReadOnly Property IStorage_HomePath As String Implements IStorage.HomePath
            Get
                Return If(Description, "")
            End Get
        End Property

        Public ReadOnly Property DisplayType As enumStorageDisplayType Implements IStorage.DisplayType
            Get
                Return enumStorageDisplayType.Location
            End Get
        End Property

        Public Sub SaveJustMe() Implements IStorage.SaveJustMe
            Save()
        End Sub

        ''' <summary>Saves the object and its special checkout rights; a change of the rights is told by RightsEdited.</summary>
        Public Overrides Sub Save()
            MyBase.Save()
            If _SpecialCheckoutRights IsNot Nothing AndAlso Not IsDeleted AndAlso _SpecialCheckoutRights.SaveFor(Me) Then RaiseEvent RightsEdited(Me, EventArgs.Empty)
        End Sub

    End Class

    Partial Public Class cStorageContainer
        Implements IStorage

        Public Event RightsEdited(ByVal sender As Object, ByVal e As EventArgs) Implements IStorage.RightsEdited

        Private _SpecialCheckoutRights As cStorageSpecialCheckoutRights

        Public ReadOnly Property SpecialCheckoutRights As cStorageSpecialCheckoutRights Implements IStorage.SpecialCheckoutRights
            Get
                If _SpecialCheckoutRights Is Nothing Then _SpecialCheckoutRights = cStorageSpecialCheckoutRights.ForObject(Me)
                Return _SpecialCheckoutRights
            End Get
        End Property

        Public ReadOnly Property StorageDescription As String Implements IStorage.StorageDescription
            Get
                Return If(Description, "")
            End Get
        End Property

        Private ReadOnly Property IStorage_HomePath As String Implements IStorage.HomePath
            Get
                Return ContainerHomePath()
            End Get
        End Property

        Public ReadOnly Property DisplayType As enumStorageDisplayType Implements IStorage.DisplayType
            Get
                Return enumStorageDisplayType.Container
            End Get
        End Property

        Public Sub SaveJustMe() Implements IStorage.SaveJustMe
            Save()
        End Sub

        ''' <summary>Saves the object and its special checkout rights; a change of the rights is told by RightsEdited.</summary>
        Public Overrides Sub Save()
            MyBase.Save()
            If _SpecialCheckoutRights IsNot Nothing AndAlso Not IsDeleted AndAlso _SpecialCheckoutRights.SaveFor(Me) Then RaiseEvent RightsEdited(Me, EventArgs.Empty)
        End Sub

    End Class

    Partial Public Class cStorageItem
        Implements IStorage

        Public Event RightsEdited(ByVal sender As Object, ByVal e As EventArgs) Implements IStorage.RightsEdited

        Private _SpecialCheckoutRights As cStorageSpecialCheckoutRights

        Public ReadOnly Property SpecialCheckoutRights As cStorageSpecialCheckoutRights Implements IStorage.SpecialCheckoutRights
            Get
                If _SpecialCheckoutRights Is Nothing Then _SpecialCheckoutRights = cStorageSpecialCheckoutRights.ForObject(Me)
                Return _SpecialCheckoutRights
            End Get
        End Property

        Private ReadOnly Property IStorage_StorageDescription As String Implements IStorage.StorageDescription
            Get
                Return If(StorageDescription, "")
            End Get
        End Property

        ''' <summary>The item as the screens list it: its description, where no other is stored.</summary>
        Public Overrides Property StorageDescription As String
            Get
                Return If(String.IsNullOrEmpty(MyBase.StorageDescription), Description, MyBase.StorageDescription)
            End Get
            Set(ByVal value As String)
                MyBase.StorageDescription = value
            End Set
        End Property

        Private ReadOnly Property IStorage_HomePath As String Implements IStorage.HomePath
            Get
                Return If(Location, "")
            End Get
        End Property

        Public ReadOnly Property DisplayType As enumStorageDisplayType Implements IStorage.DisplayType
            Get
                Return If(EvidenceID > 0, enumStorageDisplayType.Evidence, enumStorageDisplayType.Item)
            End Get
        End Property

        Public Sub SaveJustMe() Implements IStorage.SaveJustMe
            Save()
        End Sub

        ''' <summary>Saves the object and its special checkout rights; a change of the rights is told by RightsEdited.</summary>
        Public Overrides Sub Save()
            MyBase.Save()
            If _SpecialCheckoutRights IsNot Nothing AndAlso Not IsDeleted AndAlso _SpecialCheckoutRights.SaveFor(Me) Then RaiseEvent RightsEdited(Me, EventArgs.Empty)
        End Sub

    End Class

    Partial Public Class cStorageLocation
        <DBColumn("bit")>
        Public Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

    End Class

    Partial Public Class cStorageContainer

        ''' <summary>How many items the container holds.</summary>
        Public ReadOnly Property CurrentNumberStorageItems As Integer
            Get
                Return If(IsNew, 0, StorageItems.Count)
            End Get
        End Property

        ''' <summary>How many items the container of that ID holds.</summary>
        Public Shared Function ItemCount(ByVal pStorageContainerID As Integer) As Integer
            Dim lContainer As New cStorageContainer(DB())
            Return If(lContainer.Load(pStorageContainerID) > 0, lContainer.CurrentNumberStorageItems, 0)
        End Function

        ''' <summary>The container's place: its location's description.</summary>
        Public ReadOnly Property HomePath As String
            Get
                Return ContainerHomePath()
            End Get
        End Property

        Private Function ContainerHomePath() As String
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lLocation As cStorageLocation = If(lGlobals Is Nothing, Nothing, lGlobals.StorageLocations.GetByID(StorageLocationID))
            Return If(lLocation Is Nothing, "", If(lLocation.Description, ""))
        End Function

    End Class

End Namespace
