' Generated: the child collections (loaded by StorageContainerID) and the referenced objects of cStorageContainer.
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageContainer
        Private _ChildContainers As cChildContainers

        <ForeignKeyTable("tblChildContainer")>
        Public ReadOnly Property ChildContainers As cChildContainers
            Get
                Return ChildList(_ChildContainers, Me)
            End Get
        End Property

        Private _StorageItems As cStorageItems

        <ForeignKeyTable("tblStorageItem")>
        Public ReadOnly Property StorageItems As cStorageItems
            Get
                Return ChildList(_StorageItems, Me)
            End Get
        End Property

        ''' <summary>The cStorageContainers that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStorageContainers As cStorageContainers
            Get
                Return TryCast(ParentCollection, cStorageContainers)
            End Get
        End Property

    End Class

End Namespace
