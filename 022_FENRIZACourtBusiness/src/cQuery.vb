' A stored query (tblQuery): the SQL of a report, search, export or list, with its fields
' (tblQueryField) that become the query's @parameters, and text replacements for parts of
' the SQL that a screen builds (e.g. @COURTTYPEPHRASE).
Imports System.Data.Common

Namespace FENRIZA.Court.Business

    ''' <summary>A piece of SQL put in place of a key in the query's text.</summary>
    Public Class cQueryReplace
        Public Property Key As String
        Public Property Value As String
        ''' <summary>Whether the replacement is dropped after the next run.</summary>
        Public Property RemoveAfterRun As Boolean

        Public Sub New(ByVal pKey As String, ByVal pValue As String, ByVal pRemoveAfterRun As Boolean)
            Key = pKey
            Value = pValue
            RemoveAfterRun = pRemoveAfterRun
        End Sub
    End Class

    Partial Public Class cQuery
        Private ReadOnly _Replacements As New List(Of cQueryReplace)

        Public Sub AddTextReplacement(ByVal pReplace As cQueryReplace)
            _Replacements.RemoveAll(Function(r) String.Equals(r.Key, pReplace.Key, StringComparison.OrdinalIgnoreCase))
            _Replacements.Add(pReplace)
        End Sub

        Public Sub ClearQueryReplaces()
            _Replacements.Clear()
        End Sub

        ''' <summary>The query's text with the text replacements made.</summary>
        Public Function GetQueryText() As String
            Dim lText As String = If(QueryText, "")
            For Each lReplace As cQueryReplace In _Replacements.OrderByDescending(Function(r) r.Key.Length)
                lText = Text.RegularExpressions.Regex.Replace(lText, Text.RegularExpressions.Regex.Escape(lReplace.Key), If(lReplace.Value, "").Replace("$", "$$"), Text.RegularExpressions.RegexOptions.IgnoreCase)
            Next
            Return lText
        End Function

        Public Function GetQueryField(ByVal pFieldName As String) As cQueryField
            Return QueryFields.FirstOrDefault(Function(f) String.Equals(f.FieldName.TrimStart("@"c), If(pFieldName, "").TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Empties the fields' values (pKeepSet: those the user set stay).</summary>
        Public Sub ClearQueryFieldValues(Optional ByVal pKeepSet As Boolean = False)
            For Each lField As cQueryField In QueryFields
                If pKeepSet AndAlso lField.FieldValueSet Then Continue For
                lField.FieldValue = Nothing
                lField.FieldValueSet = False
                lField.SourceObject = Nothing
            Next
        End Sub

        ''' <summary>
        ''' Fills the fields whose source object is of the item's class (or that have none) from the
        ''' item's value of the field's object field (its name when it has none), the item becoming
        ''' the field's source object (its query save records it); pFieldName
        ''' limits it to one field. pSignatureRequired False skips the fields that need a signature.
        ''' </summary>
        Public Sub LoadQueryFieldsFromItem(ByVal pItem As FENRIZABaseClassItem, Optional ByVal pFieldName As String = "", Optional ByVal pSignatureRequired As Boolean = True)
            If pItem Is Nothing Then Exit Sub
            For Each lField As cQueryField In QueryFields
                If pFieldName <> "" AndAlso Not String.Equals(lField.FieldName, pFieldName, StringComparison.OrdinalIgnoreCase) Then Continue For
                If Not pSignatureRequired AndAlso lField.SignatureRequired Then Continue For
                If lField.SourceObject IsNot Nothing AndAlso lField.SourceObject.GetType IsNot pItem.GetType Then Continue For
                Dim lName As String = If(lField.ObjectFieldName <> "", lField.ObjectFieldName, lField.FieldName.TrimStart("@"c))
                If Not pItem.FieldExists(lName) Then Continue For
                lField.FieldValue = CStrFromObj(pItem.FieldByName(lName))
                lField.FieldValueSet = True
                lField.SourceObject = pItem
            Next
        End Sub

        ''' <summary>
        ''' The command of the query: its text with the replacements, each field an @parameter. A
        ''' multi-print run's selected items (by query field ID) fill their fields first.
        ''' </summary>
        Public Function RunQuery_ReturnCommand(Optional ByVal pMultiPrintList As Object = Nothing, Optional ByVal pSelectedItems As Object = Nothing) As DbCommand
            Dim lSelected As IDictionary = TryCast(pSelectedItems, IDictionary)
            If lSelected IsNot Nothing Then
                For Each lEntry As DictionaryEntry In lSelected
                    Dim lField As cQueryField = QueryFields.GetByID(CInt(lEntry.Key))
                    If lField IsNot Nothing Then LoadQueryFieldsFromItem(TryCast(lEntry.Value, FENRIZABaseClassItem), lField.FieldName)
                Next
            End If
            Dim lCmd As DbCommand = _DB.GetCommand()
            lCmd.CommandText = GetQueryText()
            For Each lField As cQueryField In QueryFields
                Dim lName As String = "@" & lField.FieldName.TrimStart("@"c)
                If lCmd.Parameters.Contains(lName) Then Continue For
                lCmd.Parameters.Add(_DB.Param(lName, If(String.IsNullOrEmpty(lField.FieldValue), CObj(DBNull.Value), lField.FieldValue)))
            Next
            Return lCmd
        End Function

        ''' <summary>Runs the query with its fields' values; one-time replacements are dropped afterwards.</summary>
        Public Function RunQuery(Optional ByVal pMultiPrintList As Object = Nothing, Optional ByVal pSelectedItems As Object = Nothing) As DataSet
            Try
                Return _DB.GetDataSet(RunQuery_ReturnCommand(pMultiPrintList, pSelectedItems), True)
            Finally
                _Replacements.RemoveAll(Function(r) r.RemoveAfterRun)
            End Try
        End Function

        ''' <summary>The query's text with the field values written in, for showing it.</summary>
        Public Function GetQueryTextWithEvaluatedQueryFields() As String
            Dim lText As String = GetQueryText()
            For Each lField As cQueryField In QueryFields.OrderByDescending(Function(f) f.FieldName.Length)
                lText = Text.RegularExpressions.Regex.Replace(lText, "@" & Text.RegularExpressions.Regex.Escape(lField.FieldName.TrimStart("@"c)) & "\b", If(lField.FieldValue Is Nothing, "NULL", "'" & lField.FieldValue.Replace("'", "''").Replace("$", "$$") & "'"), Text.RegularExpressions.RegexOptions.IgnoreCase)
            Next
            Return lText
        End Function

        Public Overrides Function ToString() As String
            Return Description
        End Function

    End Class

    Partial Public Class cQueries

        Public Function GetQueryByKey(ByVal pQueryKey As String) As cQuery
            Return Me.FirstOrDefault(Function(q) String.Equals(q.QueryKey, pQueryKey, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetByQueryKeyQueryType(ByVal pQueryKey As String, ByVal pQueryType As String) As cQuery
            Return Me.FirstOrDefault(Function(q) String.Equals(q.QueryKey, pQueryKey, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(q.QueryType, pQueryType, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetQueryByKeyAndType(ByVal pQueryKey As String, ByVal pQueryType As String) As cQuery
            Return GetByQueryKeyQueryType(pQueryKey, pQueryType)
        End Function

    End Class

End Namespace
