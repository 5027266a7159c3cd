' Generated: the child collections (loaded by StorageLocationID) and the referenced objects of cStorageLocation.
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageLocation
        Private _StorageContainers As cStorageContainers

        <ForeignKeyTable("tblStorageContainer")>
        Public ReadOnly Property StorageContainers As cStorageContainers
            Get
                Return ChildList(_StorageContainers, Me)
            End Get
        End Property

        ''' <summary>The cStorageLocations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStorageLocations As cStorageLocations
            Get
                Return TryCast(ParentCollection, cStorageLocations)
            End Get
        End Property

    End Class

End Namespace
