' What the main program's (010) list and dashboard screens call of a query: its field values
' kept between runs, its text with the fields' defaults, and the prevalidation lists' column heads.
Namespace FENRIZA.Court.Business

    Partial Public Class cQuery

        ''' <summary>How many of the query's fields have no value set yet.</summary>
        Public Function NumberFieldValuesNotSet() As Integer
            Return QueryFields.Count(Function(f) Not f.FieldValueSet)
        End Function

        ''' <summary>The fields' values in the fields' order, for LoadQueryFieldValues to give back.</summary>
        Public Function QueryFieldValues() As String()
            Return QueryFields.Select(Function(f) f.FieldValue).ToArray
        End Function

        ''' <summary>Sets the fields' values from QueryFieldValues (in the same order); Nothing leaves them.</summary>
        Public Sub LoadQueryFieldValues(ByVal pValues() As String)
            If pValues Is Nothing Then Exit Sub
            For i As Integer = 0 To Math.Min(pValues.Length, QueryFields.Count) - 1
                QueryFields(i).FieldValue = pValues(i)
                QueryFields(i).FieldValueSet = pValues(i) IsNot Nothing
            Next
        End Sub

        ''' <summary>The query's text with each field that has no value set given its default, as a dashboard runs it unattended.</summary>
        Public ReadOnly Property QueryTextWithDasboardDefaults As String
            Get
                For Each lField As cQueryField In QueryFields
                    If Not lField.FieldValueSet AndAlso Not String.IsNullOrEmpty(lField.FieldDefault) Then lField.FieldValue = lField.FieldDefault
                Next
                Return GetQueryTextWithEvaluatedQueryFields()
            End Get
        End Property

        ''' <summary>The TCATS prevalidation list with readable column heads.</summary>
        Public Shared Function GetTCATSPreValidateDataTable(ByVal pTable As DataTable) As DataTable
            Return WithReadableHeads(pTable)
        End Function

        ''' <summary>The OBTS prevalidation errors with readable column heads.</summary>
        Public Shared Function GetOBTSErrorsDataTable(ByVal pTable As DataTable) As DataTable
            Return WithReadableHeads(pTable)
        End Function

        ''' <summary>Column names such as "ErrorCode" or "error_code" shown as "Error Code"; CaseID stays, screens read it by name.</summary>
        Private Shared Function WithReadableHeads(ByVal pTable As DataTable) As DataTable
            If pTable Is Nothing Then Return Nothing
            For Each lColumn As DataColumn In pTable.Columns
                If lColumn.ColumnName.EndsWith("ID", StringComparison.Ordinal) Then Continue For
                Dim lHead As String = Text.RegularExpressions.Regex.Replace(lColumn.ColumnName.Replace("_", " "), "(?<=[a-z0-9])(?=[A-Z])", " ").Trim
                If Not pTable.Columns.Contains(lHead) Then lColumn.ColumnName = lHead
            Next
            Return pTable
        End Function

    End Class

End Namespace
