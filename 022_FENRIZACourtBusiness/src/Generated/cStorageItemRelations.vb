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

        Private _StorageItemGroups As cStorageItemGroups

        <ForeignKeyTable("tblStorageItemGroup")>
        Public ReadOnly Property StorageItemGroups As cStorageItemGroups
            Get
                Return ChildList(_StorageItemGroups, Me)
            End Get
        End Property

        ''' <summary>The cStorageItemType of StorageItemTypeID, from the global list.</summary>
        Public ReadOnly Property StorageItemType As cStorageItemType
            Get
                Return CType(GlobalClass, cGlobal).StorageItemTypes.GetByID(StorageItemTypeID)
            End Get
        End Property

        ''' <summary>The cStorageItems that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentStorageItems As cStorageItems
            Get
                Return TryCast(ParentCollection, cStorageItems)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
