' Generated: the child collections (loaded by DocumentID) and the referenced objects of cDocument.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocument
        ''' <summary>The cDocuments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDocuments As cDocuments
            Get
                Return TryCast(ParentCollection, cDocuments)
            End Get
        End Property

    End Class

End Namespace
