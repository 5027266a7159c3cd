' What the citation entry (013) asks of a record's documents as a list: whether a page is in it.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocuments

        ''' <summary>Whether the page with that ID is in the list.</summary>
        Public Function ContainsItem(ByVal pDocumentID As Integer) As Boolean
            Return Contains(pDocumentID)
        End Function

    End Class

End Namespace
