' Holds one row's data: a template version, a case, a query, identifiers, a type and a loaded
' flag, with no behavior.
Imports FENRIZA.Court.Business

Public Class WordFormRow
    Property Template() As cDocumentTemplateVersion
    Property ID As Integer
    Property TemplateType As Type

    Property Title As String
    Property TemplateCase() As cCase

    Property Unique As Guid
    Property Query As cQuery
    Property Loaded As Boolean
End Class
