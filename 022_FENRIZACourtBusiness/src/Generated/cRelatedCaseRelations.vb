' Generated: the child collections (loaded by RelatedCaseID) and the referenced objects of cRelatedCase.
Namespace FENRIZA.Court.Business

    Partial Public Class cRelatedCase
        ''' <summary>The cRelatedCases that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentRelatedCases As cRelatedCases
            Get
                Return TryCast(ParentCollection, cRelatedCases)
            End Get
        End Property

    End Class

End Namespace
