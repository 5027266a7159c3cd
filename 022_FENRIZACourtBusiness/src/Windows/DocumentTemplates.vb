' The Word forms of the main program (010): a document template filled for a case (a version of
' the template), the fields and lists read from it, and the items chosen at its prompts.
Namespace FENRIZA.Court.Business

    ''' <summary>The items chosen at one of a template's prompts.</summary>
    Public Class DocumentTemplatePromptSelection
        Public Property DocumentTemplatePromptID As Integer
        Public Property Selections As List(Of Integer)
        Public Property AllSelections As List(Of Integer)
    End Class

    ''' <summary>The items chosen at each of a template's prompts.</summary>
    Public Class DocumentTemplatePromptSelections
        Inherits List(Of DocumentTemplatePromptSelection)
    End Class

    ''' <summary>One field of a template with the value it is filled with.</summary>
    Public Class DocumentTemplateFieldAndValue
        Public Property Field As String
        Public Property Value As String
        Public Property Display As String
        Public Property Hidden As Boolean
        Public Property Sign As Boolean
    End Class

    ''' <summary>One list of a template (a table filled from several items) with its values.</summary>
    Public Class DocumentTemplateList
        Public Property Field As String
        Public Property Display As String
    End Class

    ''' <summary>The fields and lists of a template with their values.</summary>
    Public Class DocumentTemplateInformation
        Public Property SingleValues As New List(Of DocumentTemplateFieldAndValue)
        Public Property Lists As New List(Of DocumentTemplateList)
    End Class

    ''' <summary>A document template filled for a case: the version that is edited, queued and signed.</summary>
    Public Class cDocumentTemplateVersion
        Inherits FENRIZABaseClassItem
    End Class

End Namespace
