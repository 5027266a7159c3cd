' Generated: the child collections (loaded by TemplateHighlightTemplateObjectID) and the referenced objects of cTemplateHighlightTemplateObject.
Namespace FENRIZA.Court.Business

    Partial Public Class cTemplateHighlightTemplateObject
        ''' <summary>The cTemplateHighlightTemplateObjects that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTemplateHighlightTemplateObjects As cTemplateHighlightTemplateObjects
            Get
                Return TryCast(ParentCollection, cTemplateHighlightTemplateObjects)
            End Get
        End Property

    End Class

End Namespace
