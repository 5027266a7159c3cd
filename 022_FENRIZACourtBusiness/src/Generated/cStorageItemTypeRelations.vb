' Generated: the child collections (loaded by StorageItemTypeID) and the referenced objects of cStorageItemType.
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageItemType
        ''' <summary>The cStorageItemTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStorageItemTypes As cStorageItemTypes
            Get
                Return TryCast(ParentCollection, cStorageItemTypes)
            End Get
        End Property

    End Class

End Namespace
