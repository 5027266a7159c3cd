' Stand-in for the product's missing FENRIZA.Shared library: its small object mapper
' (FENRIZA.Shared.Dapper), which reads a query's rows into objects by column name.
Namespace FENRIZA.Shared.Dapper

    Public NotInheritable Class SqlMapper
        ''' <summary>Runs the query on the connection (opened for the call when closed) and makes a T of each row.</summary>
        Public Shared Function Query(Of T As New)(ByVal pConnection As IDbConnection, ByVal pSql As String, ByVal pParameters As Object) As IEnumerable(Of T)
            Dim lWasClosed As Boolean = pConnection.State = ConnectionState.Closed
            If lWasClosed Then pConnection.Open()
            Try
                Using lCmd As IDbCommand = pConnection.CreateCommand
                    lCmd.CommandText = pSql
                    If pParameters IsNot Nothing Then
                        For Each lProp In pParameters.GetType.GetProperties
                            Dim lParam As IDbDataParameter = lCmd.CreateParameter
                            lParam.ParameterName = "@" & lProp.Name
                            lParam.Value = If(lProp.GetValue(pParameters, Nothing), DBNull.Value)
                            lCmd.Parameters.Add(lParam)
                        Next
                    End If
                    Return Global.FENRIZA.SharedRemoting.Utilities.ReaderToCoreObjectCollection(Of List(Of T), T)(lCmd.ExecuteReader)
                End Using
            Finally
                If lWasClosed Then pConnection.Close()
            End Try
        End Function
    End Class

End Namespace
