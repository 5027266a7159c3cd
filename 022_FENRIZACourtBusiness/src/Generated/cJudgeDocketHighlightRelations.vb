' Generated: the child collections (loaded by JudgeDocketHighlightID) and the referenced objects of cJudgeDocketHighlight.
Namespace FENRIZA.Court.Business

    Partial Public Class cJudgeDocketHighlight
        ''' <summary>The cJudgeDocketHighlights that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentJudgeDocketHighlights As cJudgeDocketHighlights
            Get
                Return TryCast(ParentCollection, cJudgeDocketHighlights)
            End Get
        End Property

    End Class

End Namespace
