' Helpers the business classes share.
Namespace FENRIZA.Court.Business

    Friend Module BusinessHelpers

        ''' <summary>
        ''' A child collection of pParent, made on first use and loaded with the rows that hold
        ''' the parent's ID (a new parent has none yet).
        ''' </summary>
        Friend Function ChildList(Of TC As IPTGBaseClassCollection)(ByRef pField As TC, ByVal pParent As FENRIZABaseClassItem) As TC
            If pField Is Nothing Then
                pField = CType(Activator.CreateInstance(GetType(TC), pParent), TC)
                If Not pParent.IsNew Then CObj(pField).LoadChildren()
            End If
            Return pField
        End Function

        ''' <summary>Runs a query with parameters given as name, value pairs and returns its first value.</summary>
        Friend Function Scalar(ByVal pDB As FENRIZADataBase, ByVal pSQL As String, ByVal ParamArray pNamesAndValues() As Object) As Object
            Return pDB.ExecuteScalar(Command(pDB, pSQL, pNamesAndValues))
        End Function

        Friend Function Table(ByVal pDB As FENRIZADataBase, ByVal pSQL As String, ByVal ParamArray pNamesAndValues() As Object) As DataTable
            Return pDB.GetDataSet(Command(pDB, pSQL, pNamesAndValues), False).Tables(0)
        End Function

        Friend Function Command(ByVal pDB As FENRIZADataBase, ByVal pSQL As String, ByVal ParamArray pNamesAndValues() As Object) As Common.DbCommand
            Dim lCmd As Common.DbCommand = pDB.GetCommand(pSQL)
            For i As Integer = 0 To pNamesAndValues.Length - 2 Step 2
                lCmd.Parameters.Add(pDB.Param(CStr(pNamesAndValues(i)), If(pNamesAndValues(i + 1), DBNull.Value)))
            Next
            Return lCmd
        End Function

        ''' <summary>The database of the business layer when the caller gives none.</summary>
        Friend Function DB(Optional ByVal pDB As FENRIZADataBase = Nothing) As FENRIZADataBase
            Return If(pDB, CourtDataLayer.DataBaseShared)
        End Function

    End Module

End Namespace
