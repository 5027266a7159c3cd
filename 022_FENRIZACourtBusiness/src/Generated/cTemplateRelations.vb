' Generated: the child collections (loaded by TemplateID) and the referenced objects of cTemplate.
Namespace FENRIZA.Court.Business

    Partial Public Class cTemplate
        ''' <summary>The cTemplates that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTemplates As cTemplates
            Get
                Return TryCast(ParentCollection, cTemplates)
            End Get
        End Property

    End Class

End Namespace
