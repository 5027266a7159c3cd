' Generated: the child collections (loaded by TemplateID) and the referenced objects of cTemplate.
Namespace FENRIZA.Court.Business

    Partial Public Class cTemplate
        Private _TemplateHighlights As cTemplateHighlights

        <ForeignKeyTable("tblTemplateHighlight")>
        Public ReadOnly Property TemplateHighlights As cTemplateHighlights
            Get
                Return ChildList(_TemplateHighlights, Me)
            End Get
        End Property

        Private _TemplateObjects As cTemplateObjects

        <ForeignKeyTable("tblTemplateObject")>
        Public ReadOnly Property TemplateObjects As cTemplateObjects
            Get
                Return ChildList(_TemplateObjects, Me)
            End Get
        End Property

        ''' <summary>The cTemplates that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTemplates As cTemplates
            Get
                Return TryCast(ParentCollection, cTemplates)
            End Get
        End Property

    End Class

End Namespace
