' Word forms (010's ucWordForm): the fields marked in a template's document are read into its
' field list, and the filled document carries their values (RTF-escaped) in each place.
Imports FENRIZA.Court.Business

Public Class DocumentTemplateTests
    <Fact>
    Public Sub FieldsMarkedInTheDocumentAreFilledWithTheirValues()
        Dim lContent As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("{\rtf1 Case \'abCaseNumber\'bb, judge «JudgeName» on «JudgeName»}"))
        Dim lVersion As New cDocumentTemplateVersion With {.FileContent = lContent}
        lVersion.FieldList = BaseDocumentTemplate.GetFieldListFromWord(lContent, lVersion)
        Dim lData As DocumentTemplateInformation = BaseDocumentTemplate.GetFields(0, lVersion, Nothing)
        Assert.Equal({"CaseNumber", "JudgeName"}, lData.SingleValues.Select(Function(v) v.Field).ToArray)
        lData.SingleValues(1).Value = "SMITH {J}"
        Dim lFilled As String = Text.Encoding.UTF8.GetString(BaseDocumentTemplate.GetWordFromTemplate(lVersion, Nothing, lContent, BaseDocumentTemplate.GetJson(lData), "2026-CV-1", False))
        Assert.Equal("{\rtf1 Case 2026-CV-1, judge SMITH \{J\} on SMITH \{J\}}", lFilled)
    End Sub
End Class
