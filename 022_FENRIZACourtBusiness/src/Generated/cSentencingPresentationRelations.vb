' Generated: the child collections (loaded by SentencingPresentationID) and the referenced objects of cSentencingPresentation.
Namespace FENRIZA.Court.Business

    Partial Public Class cSentencingPresentation
        ''' <summary>The cSentencingPresentations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentSentencingPresentations As cSentencingPresentations
            Get
                Return TryCast(ParentCollection, cSentencingPresentations)
            End Get
        End Property

    End Class

End Namespace
