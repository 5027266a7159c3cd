' Generated: the child collections (loaded by CaseNoteDocumentID) and the referenced objects of cCaseNoteDocument.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseNoteDocument
        ''' <summary>The cCaseNoteDocuments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseNoteDocuments As cCaseNoteDocuments
            Get
                Return TryCast(ParentCollection, cCaseNoteDocuments)
            End Get
        End Property

    End Class

End Namespace
