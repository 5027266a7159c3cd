' The product's FENRIZA.Shared.Dapper: its object mapper, which reads a query's rows into objects
' by column name, handed on to the Dapper package from NuGet.
Namespace FENRIZA.Shared.Dapper

    Public NotInheritable Class SqlMapper
        ''' <summary>Runs the query on the connection and makes a T of each row, by column name: handed on to the Dapper package.</summary>
        Public Shared Function Query(Of T)(ByVal pConnection As IDbConnection, ByVal pSql As String, ByVal pParameters As Object) As IEnumerable(Of T)
            Return Global.Dapper.SqlMapper.Query(Of T)(pConnection, pSql, pParameters)
        End Function
    End Class

End Namespace
