' What 010's docket parse test and retention screens call of the data layer: a random record of
' a class's table, and a byte count as text.
Namespace FENRIZA.Court.Business

    Partial Public Class CourtDataLayer
        ''' <summary>The ID of a record of the object's table picked at random; 0 when the table is empty.</summary>
        Public Function GetRandomIDFromClass(ByVal pObject As FENRIZABaseClassItem) As Integer
            Return CIntFromObj(Scalar(DataBase, "SELECT TOP 1 " & pObject.IDFieldName & " FROM " & pObject.GetTableName & " ORDER BY NEWID()"))
        End Function
    End Class

    Public Module ByteText
        ''' <summary>A byte count as B, KB, MB or GB.</summary>
        Public Function ConvertByteToString(ByVal pBytes As Long) As String
            Return FENRIZALib.StringUtils.FormatBytes(pBytes)
        End Function
    End Module

End Namespace
