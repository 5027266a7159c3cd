' Generated: the child collections (loaded by TemplateHighlightID) and the referenced objects of cTemplateHighlight.
Namespace FENRIZA.Court.Business

    Partial Public Class cTemplateHighlight
        ''' <summary>The cTemplateHighlights that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTemplateHighlights As cTemplateHighlights
            Get
                Return TryCast(ParentCollection, cTemplateHighlights)
            End Get
        End Property

    End Class

End Namespace
