' Generated: the child collections (loaded by SentenceTemplateID) and the referenced objects of cSentenceTemplate.
Namespace FENRIZA.Court.Business

    Partial Public Class cSentenceTemplate
        ''' <summary>The cSentenceTemplates that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentSentenceTemplates As cSentenceTemplates
            Get
                Return TryCast(ParentCollection, cSentenceTemplates)
            End Get
        End Property

    End Class

End Namespace
