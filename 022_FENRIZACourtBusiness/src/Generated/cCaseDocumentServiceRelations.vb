' Generated: the child collections (loaded by CaseDocumentServiceID) and the referenced objects of cCaseDocumentService.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocumentService
        ''' <summary>The cCaseDocumentServices that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseDocumentServices As cCaseDocumentServices
            Get
                Return TryCast(ParentCollection, cCaseDocumentServices)
            End Get
        End Property

    End Class

End Namespace
