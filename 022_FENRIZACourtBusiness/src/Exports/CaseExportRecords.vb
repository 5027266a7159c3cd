' A case's export records (010's case exports tab): each export type keeps its rows in its own
' table (TableName, keyed by TableName & "ID", with the case's CaseID), and is shown for the court
' types tblExportTypeCourtType names.
Namespace FENRIZA.Court.Business

    Partial Public Class cExportType

        ''' <summary>The export table, quoted for SQL; the name comes from the export type's row, never from a user.</summary>
        Private ReadOnly Property QuotedTable As String
            Get
                Return "[" & If(TableName, "").Trim.Replace("]", "]]") & "]"
            End Get
        End Property

        Private ReadOnly Property QuotedKey As String
            Get
                Return "[" & (If(TableName, "").Trim & "ID").Replace("]", "]]") & "]"
            End Get
        End Property

        ''' <summary>Whether the export type is offered on cases of that court type.</summary>
        Public Function ShowExportTypeForCourtTypeID(ByVal pCourtTypeID As Integer) As Boolean
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblExportTypeCourtType WHERE ExportTypeID = @ExportTypeID AND CourtTypeID = @CourtTypeID", "@ExportTypeID", ExportTypeID, "@CourtTypeID", pCourtTypeID)) > 0
        End Function

        ''' <summary>The export records of the case, in the order they were added.</summary>
        Public Function GetExportDataTableForCaseID(ByVal pCaseID As Integer) As DataTable
            Return Table(_DB, "SELECT * FROM " & QuotedTable & " WHERE CaseID = @CaseID ORDER BY " & QuotedKey, "@CaseID", pCaseID)
        End Function

        ''' <summary>Stores one field of an export record; an empty value clears it.</summary>
        Public Sub UpdateExportRecord(ByVal pID As Integer, ByVal pFieldName As String, ByVal pValue As String)
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE " & QuotedTable & " SET [" & If(pFieldName, "").Replace("]", "]]") & "] = @Value WHERE " & QuotedKey & " = @ID",
                "@Value", If(String.IsNullOrEmpty(pValue), Nothing, pValue), "@ID", pID))
        End Sub

        ''' <summary>Adds an empty export record for the case.</summary>
        Public Sub CreateNewExportDataRowForCaseID(ByVal pCaseID As Integer)
            _DB.ExecuteNonQuery(Command(_DB, "INSERT INTO " & QuotedTable & " (CaseID) VALUES (@CaseID)", "@CaseID", pCaseID))
        End Sub

        ''' <summary>Deletes an export record of the case.</summary>
        Public Sub DeleteExportDataRow(ByVal pID As Integer, ByVal pCaseID As Integer)
            _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM " & QuotedTable & " WHERE " & QuotedKey & " = @ID AND CaseID = @CaseID", "@ID", pID, "@CaseID", pCaseID))
        End Sub

    End Class

End Namespace
