' Generated: the child collections (loaded by StorageItemID) and the referenced objects of cStorageItem.
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageItem
        Private _ItemCheckouts As cItemCheckouts

        <ForeignKeyTable("tblItemCheckout")>
        Public ReadOnly Property ItemCheckouts As cItemCheckouts
            Get
                Return ChildList(_ItemCheckouts, Me)
            End Get
        End Property

        ''' <summary>The cStorageItemType of StorageItemTypeID, from the global list.</summary>
        Public ReadOnly Property StorageItemType As cStorageItemType
            Get
                Return CType(GlobalClass, cGlobal).StorageItemTypes.GetByID(StorageItemTypeID)
            End Get
        End Property

    End Class

End Namespace
