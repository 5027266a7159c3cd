' Generated: the child collections (loaded by BatchID) and the referenced objects of cBatch.
Namespace FENRIZA.Court.Business

    Partial Public Class cBatch
        Private _Citations As cCitations

        <ForeignKeyTable("tblCitation")>
        Public ReadOnly Property Citations As cCitations
            Get
                Return ChildList(_Citations, Me)
            End Get
        End Property

        ''' <summary>The cBatchs that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentBatchs As cBatchs
            Get
                Return TryCast(ParentCollection, cBatchs)
            End Get
        End Property

    End Class

End Namespace
