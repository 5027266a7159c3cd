' Report data with pictures: a report query names a picture by its file (a text column whose
' name ends in "Image"); the report needs the picture's bytes in that column.
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        Public Shared Sub SetImageBlobsInDataSet(ByVal pData As DataSet)
            If pData Is Nothing Then Exit Sub
            For Each lTable As DataTable In pData.Tables
                SetImageBlobsInDataSet(lTable)
            Next
        End Sub

        ''' <summary>Each text column named "...Image" becomes a column of the pictures' bytes (empty where the file is missing).</summary>
        Public Shared Sub SetImageBlobsInDataSet(ByVal pTable As DataTable)
            If pTable Is Nothing Then Exit Sub
            For Each lColumn As DataColumn In pTable.Columns.Cast(Of DataColumn).Where(Function(c) c.DataType Is GetType(String) AndAlso c.ColumnName.EndsWith("Image", StringComparison.OrdinalIgnoreCase)).ToList
                Dim lName As String = lColumn.ColumnName
                Dim lOrdinal As Integer = lColumn.Ordinal
                Dim lBlob As DataColumn = pTable.Columns.Add(lName & "_Blob", GetType(Byte()))
                For Each lRow As DataRow In pTable.Rows
                    Dim lPath As String = CStrFromObj(lRow(lColumn))
                    If lPath <> "" AndAlso IO.File.Exists(lPath) Then lRow(lBlob) = IO.File.ReadAllBytes(lPath)
                Next
                pTable.Columns.Remove(lColumn)
                lBlob.ColumnName = lName
                lBlob.SetOrdinal(lOrdinal)
            Next
        End Sub

    End Class

End Namespace
