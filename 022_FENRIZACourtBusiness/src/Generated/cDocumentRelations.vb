' Generated: the child collections (loaded by DocumentID) and the referenced objects of cDocument.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocument
        Private _DocumentSignatures As cDocumentSignatures

        <ForeignKeyTable("tblDocumentSignature")>
        Public ReadOnly Property DocumentSignatures As cDocumentSignatures
            Get
                Return ChildList(_DocumentSignatures, Me)
            End Get
        End Property

        ''' <summary>The cDocuments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDocuments As cDocuments
            Get
                Return TryCast(ParentCollection, cDocuments)
            End Get
        End Property

    End Class

End Namespace
