' Generated: the child collections (loaded by RecordDocumentID) and the referenced objects of cRecordDocument.
Namespace FENRIZA.Court.Business

    Partial Public Class cRecordDocument
        ''' <summary>The cRecordDocuments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentRecordDocuments As cRecordDocuments
            Get
                Return TryCast(ParentCollection, cRecordDocuments)
            End Get
        End Property

    End Class

End Namespace
