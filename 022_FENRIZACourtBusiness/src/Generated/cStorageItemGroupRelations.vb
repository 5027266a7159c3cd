' Generated: the child collections (loaded by StorageItemGroupID) and the referenced objects of cStorageItemGroup.
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageItemGroup
        ''' <summary>The cStorageItemGroups that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStorageItemGroups As cStorageItemGroups
            Get
                Return TryCast(ParentCollection, cStorageItemGroups)
            End Get
        End Property

    End Class

End Namespace
