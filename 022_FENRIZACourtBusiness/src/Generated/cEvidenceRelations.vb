' Generated: the child collections (loaded by EvidenceID) and the referenced objects of cEvidence.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvidence
        Private _StorageItems As cStorageItems

        <ForeignKeyTable("tblStorageItem")>
        Public ReadOnly Property StorageItems As cStorageItems
            Get
                Return ChildList(_StorageItems, Me)
            End Get
        End Property

        ''' <summary>The cEvidences that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEvidences As cEvidences
            Get
                Return TryCast(ParentCollection, cEvidences)
            End Get
        End Property

    End Class

End Namespace
