' FENRIZA.SharedRemoting: the data layer.
' System.Data.Common over System.Data.SqlClient for the MSSQL platform; the Informix
' platform is kept as a choice but fails plainly, as no Informix driver is to be had here.
' Nested PushTrans/PopTrans share one transaction, committed by the outermost PopTrans;
' the load and transaction stacks are handed to delLoadChange/delTransactionChange.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text

Namespace FENRIZA.SharedRemoting

    Public Class FENRIZADataBase
        Implements IDisposable

        Public Enum PTGDBPlatform
            MSSQL = 0
            Informix = 1
        End Enum

        Public Delegate Sub delegateStackChange(ByVal pStack As PTGDBStack)
        Public Delegate Sub delegateRollBack(ByVal pException As cRollBackException)

        Public Class NotCourtDatabaseException
            Inherits ApplicationException
            Public Sub New(ByVal pMessage As String)
                MyBase.New(pMessage)
            End Sub
        End Class

        Public Class DbConnectionFailureException
            Inherits ApplicationException
            Public Sub New(ByVal pMessage As String, ByVal pInner As Exception)
                MyBase.New(pMessage, pInner)
            End Sub
        End Class

        ''' <summary>The database that business objects use when they were given none.</summary>
        Public Shared Property Current As FENRIZADataBase

        Public delLoadChange As delegateStackChange
        Public delTransactionChange As delegateStackChange
        Public delRollBack As delegateRollBack

        Private ReadOnly _ConnectionString As String
        Private ReadOnly _Lock As New Object
        Private _Connection As SqlConnection
        Private _Transaction As SqlTransaction
        Private ReadOnly _TransStack As New PTGDBStack
        Private ReadOnly _LoadStack As New PTGDBStack

        Public ReadOnly Property DBPlatform As PTGDBPlatform
        Public Property CurrentUser As FENRIZALib.FENRIZAUser
        ''' <summary>Seconds a command may run; 0 leaves the driver's default.</summary>
        Public Property CommandTimeout As Integer
        ''' <summary>Counts and times of the commands run.</summary>
        Public ReadOnly Property Stats As New PTGDBStats
        ''' <summary>Counts and times of the loads (GetDataSet calls that show as loading).</summary>
        Public ReadOnly Property LoadStats As New PTGDBStats

        ''' <summary>
        ''' Only the first instance built with pAsDefault becomes Current, and later ones leave it
        ''' alone. Dispose clears Current again if it still points here, so another instance can
        ''' take the place.
        ''' </summary>
        Public Sub New(ByVal pConnectionString As String, ByVal pPlatform As PTGDBPlatform, Optional ByVal pUser As FENRIZALib.FENRIZAUser = Nothing, Optional ByVal pAsDefault As Boolean = True, Optional ByVal pCommandTimeout As Integer = 0)
            _ConnectionString = pConnectionString
            DBPlatform = pPlatform
            CurrentUser = pUser
            CommandTimeout = pCommandTimeout
            If pAsDefault AndAlso Current Is Nothing Then Current = Me
        End Sub

#Region "Connection"
        Public Function GetConnectionStringFull() As String
            Return _ConnectionString
        End Function

        ''' <summary>
        ''' If the connection string cannot be parsed, the ArgumentException is caught and an empty
        ''' name is returned instead of the error.
        ''' </summary>
        Public ReadOnly Property DatabaseName As String
            Get
                Try
                    Return New SqlConnectionStringBuilder(_ConnectionString).InitialCatalog
                Catch ex As ArgumentException
                    Return ""
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Every path that opens or hands out a connection calls this first, so choosing the
        ''' Informix platform fails with NotSupportedException before any SqlConnection is made.
        ''' </summary>
        Private Sub CheckPlatform()
            If DBPlatform <> PTGDBPlatform.MSSQL Then
                Throw New NotSupportedException("The " & DBPlatform.ToString & " database platform is not available: no driver for it is installed.")
            End If
        End Sub

        ''' <summary>
        ''' The SqlException is wrapped so callers can catch one connection failure type. The
        ''' half-made connection is disposed before the throw, so a failed open leaves nothing
        ''' behind for the caller to clean up.
        ''' </summary>
        Private Function OpenConnection() As SqlConnection
            CheckPlatform()
            Dim lConn As New SqlConnection(_ConnectionString)
            Try
                lConn.Open()
            Catch ex As SqlException
                lConn.Dispose()
                Throw New DbConnectionFailureException("Could not connect to the database: " & ex.Message, ex)
            End Try
            Return lConn
        End Function

        ''' <summary>A new, closed connection to the database, for callers that run their own commands.</summary>
        Public Function GetConnection() As IDbConnection
            CheckPlatform()
            Return New SqlConnection(_ConnectionString)
        End Function

        Public Sub ClearConnectionPools()
            ' SqlConnection.ClearAllPools empties the pools for every connection string in the
            ' process, not only this database's.
            SqlConnection.ClearAllPools()
        End Sub
#End Region

#Region "Commands and parameters"
        Public Function GetCommand(Optional ByVal pSQL As String = "") As DbCommand
            ' A CommandTimeout of 0 or below leaves the SqlCommand default untouched, so one
            ' setting here reaches every command made through this method.
            Dim lCmd As New SqlCommand(pSQL)
            If CommandTimeout > 0 Then lCmd.CommandTimeout = CommandTimeout
            Return lCmd
        End Function

        ''' <summary>A parameter; "@" is put before the name when missing, Nothing is sent as NULL.</summary>
        Public Function Param(ByVal pName As String, ByVal pValue As Object) As DbParameter
            ' For example, Param("Key", Nothing) gives a parameter named "@Key" whose value is
            ' DBNull.Value.
            If Not pName.StartsWith("@") Then pName = "@" & pName
            Return New SqlParameter(pName, If(pValue, DBNull.Value))
        End Function

        ''' <summary>The command's parameters, one "name = value" a line, for logs.</summary>
        Public Function GetParamList(ByVal pCommand As DbCommand) As String
            Dim sb As New StringBuilder
            For Each lParam As DbParameter In pCommand.Parameters
                ' Null and DBNull both print as NULL, and other values are wrapped in single
                ' quotes, for example "@Key = 'DBVersion'".
                sb.AppendLine(lParam.ParameterName & " = " & If(lParam.Value Is Nothing OrElse TypeOf lParam.Value Is DBNull, "NULL", "'" & lParam.Value.ToString & "'"))
            Next
            Return sb.ToString
        End Function

        ''' <summary>Runs the command on the open transaction's connection, or on a pooled one of its own.</summary>
        Private Function Run(Of TResult)(ByVal pCommand As DbCommand, ByVal pWork As Func(Of SqlCommand, TResult)) As TResult
            ' Both branches stop the watch in the Finally block, so Stats counts each command
            ' once, including commands that throw.
            Dim lCmd As SqlCommand = CType(pCommand, SqlCommand)
            Dim lWatch As Stopwatch = Stopwatch.StartNew
            Try
                ' While a transaction is open, the command runs with _Lock still held. This
                ' serialises every command on the one shared connection and keeps PopTrans or
                ' RollbackTransNow from closing that connection mid-command. The Return leaves the
                ' lock as it exits.
                SyncLock _Lock
                    If _Transaction IsNot Nothing Then
                        lCmd.Connection = _Connection
                        lCmd.Transaction = _Transaction
                        Return pWork(lCmd)
                    End If
                End SyncLock
                ' Without a transaction, each command opens and disposes its own connection
                ' outside the lock, so these calls can run in parallel.
                Using lConn As SqlConnection = OpenConnection()
                    lCmd.Connection = lConn
                    Try
                        Return pWork(lCmd)
                    Finally
                        ' The command is detached before the Using block disposes the connection,
                        ' so a command passed in by the caller no longer points at a closed
                        ' connection and can be run again.
                        lCmd.Connection = Nothing
                    End Try
                End Using
            Finally
                Stats.Add(lCmd.CommandText, lWatch.Elapsed)
            End Try
        End Function

        Private Function ToCommand(ByVal pSQLOrCommand As Object) As DbCommand
            ' Anything that is not a DbCommand goes through CStr and becomes SQL text, with the
            ' timeout applied by GetCommand.
            If TypeOf pSQLOrCommand Is DbCommand Then Return CType(pSQLOrCommand, DbCommand)
            Return GetCommand(CStr(pSQLOrCommand))
        End Function

        ''' <summary>A stored procedure command; its parameters are DbParameters or KeyValuePair(Of String, Object) name/value pairs.</summary>
        Private Function ToProcedure(ByVal pName As String, ByVal pParams As IEnumerable) As DbCommand
            Dim lCmd As DbCommand = GetCommand(pName)
            lCmd.CommandType = CommandType.StoredProcedure
            If pParams IsNot Nothing Then
                For Each lParam As Object In pParams
                    ' A KeyValuePair goes through Param, which adds the "@" and maps Nothing to
                    ' NULL. Any other item must be a DbParameter that implements ICloneable, or
                    ' the cast throws. It is cloned so the caller's object is never attached to
                    ' this command's collection and can be used again.
                    If TypeOf lParam Is KeyValuePair(Of String, Object) Then
                        Dim lPair = CType(lParam, KeyValuePair(Of String, Object))
                        lCmd.Parameters.Add(Param(lPair.Key, lPair.Value))
                    Else
                        lCmd.Parameters.Add(CType(CType(lParam, ICloneable).Clone, DbParameter))
                    End If
                Next
            End If
            Return lCmd
        End Function

        ''' <summary>The rows a query (text or command) returns; pShowLoad puts it on the load stack while it runs.</summary>
        Public Function GetDataSet(ByVal pSQLOrCommand As Object, Optional ByVal pShowLoad As Boolean = True) As DataSet
            Dim lCmd As DbCommand = ToCommand(pSQLOrCommand)
            Dim lWatch As Stopwatch = Stopwatch.StartNew
            ' The load is pushed before the Try, and the Finally pops it whether Fill succeeds or
            ' throws, so the load stack stays balanced.
            If pShowLoad Then PushLoad(lCmd.CommandText)
            Try
                Return Run(lCmd, Function(c)
                                     Dim lSet As New DataSet
                                     Using lAdapter As New SqlDataAdapter(c)
                                         lAdapter.Fill(lSet)
                                     End Using
                                     Return lSet
                                 End Function)
            Finally
                If pShowLoad Then
                    PopLoad()
                    ' LoadStats times the whole call, including the push and pop. Run separately
                    ' records the command time in Stats, so one shown load adds to both.
                    LoadStats.Add(lCmd.CommandText, lWatch.Elapsed)
                End If
            End Try
        End Function

        Public Function ExecuteDataSet(ByVal pCommand As DbCommand) As DataSet
            Return GetDataSet(pCommand, True)
        End Function

        Public Function ExecuteScalar(ByVal pSQLOrCommand As Object) As Object
            Return Run(ToCommand(pSQLOrCommand), Function(c) c.ExecuteScalar)
        End Function

        Public Function ExecuteNonQuery(ByVal pSQLOrCommand As Object) As Integer
            Return Run(ToCommand(pSQLOrCommand), Function(c) c.ExecuteNonQuery)
        End Function

        ''' <summary>Runs a stored procedure and hands back its rows, already read, as a reader.</summary>
        Public Function ExecuteProcedure(ByVal pName As String, ByVal ParamArray pParams() As KeyValuePair(Of String, Object)) As IDataReader
            ' The rows are read in full into a DataSet before the connection is released, so the
            ' reader works from memory. The procedure must return at least one result set for
            ' Tables(0) to exist.
            Return GetDataSet(ToProcedure(pName, pParams), True).Tables(0).CreateDataReader
        End Function

        Public Function ExecuteScalarProcedure(ByVal pName As String, ByVal pParams As IEnumerable) As Object
            Return ExecuteScalar(ToProcedure(pName, pParams))
        End Function

        Public Function GetDataSetFromProcedure(ByVal pName As String, ByVal pParams As IEnumerable) As DataSet
            Return GetDataSet(ToProcedure(pName, pParams), True)
        End Function

        ''' <summary>Inserts a row of defaults into the table and returns its new ID.</summary>
        Public Function CreateRecordReturnID(ByVal pTableName As String) As Integer
            ' Running SCOPE_IDENTITY in the same batch as the INSERT returns the identity made by
            ' this insert's own scope, not one made by a trigger.
            Return FENRIZALib.Conversion.CIntFromObj(ExecuteScalar("INSERT INTO " & pTableName & " DEFAULT VALUES; SELECT CAST(SCOPE_IDENTITY() AS int)"))
        End Function

        ''' <summary>The database server's clock.</summary>
        Public Function GetCurrentDateTime() As Date
            ' The server's clock is read instead of the local one, so every client stamps times
            ' against the same clock.
            Return CDate(ExecuteScalar("SELECT GETDATE()"))
        End Function

        ''' <summary>The version the database is at (tblSetting 'DBVersion').</summary>
        Public ReadOnly Property DBVersion As FENRIZALib.fenrizaVersion
            Get
                ' Each read of this property runs a query through GetSetting; nothing is cached.
                Return FENRIZALib.fenrizaVersion.Parse(GetSetting("DBVersion"))
            End Get
        End Property

        ''' <summary>The oldest client version the database accepts (tblSetting 'AppMinVersion').</summary>
        Public Function GetAppMinVersion() As FENRIZALib.fenrizaVersion
            Return FENRIZALib.fenrizaVersion.Parse(GetSetting("AppMinVersion"))
        End Function

        Private Function GetSetting(ByVal pKey As String) As String
            Dim lCmd As DbCommand = GetCommand("SELECT SettingValue FROM tblSetting WHERE SettingKey = @Key")
            lCmd.Parameters.Add(Param("@Key", pKey))
            ' With no matching row, ExecuteScalar returns Nothing, and that goes straight to
            ' CStrFromObj.
            Return FENRIZALib.Conversion.CStrFromObj(ExecuteScalar(lCmd))
        End Function
#End Region

#Region "Transactions and loads"
        ''' <summary>While False, PushTrans only counts and opens no database transaction.</summary>
        Public Property EnableTransactionHandling As Boolean = True

        ''' <summary>Opens a transaction, or joins the one open; pName shows who holds it.</summary>
        Public Sub PushTrans(ByVal pName As String)
            SyncLock _Lock
                ' Only the outermost push opens the connection and begins the transaction; inner
                ' pushes only add a name. With EnableTransactionHandling off, _Transaction stays
                ' Nothing, so Run gives each command its own connection, while the stack still
                ' counts depth.
                If _TransStack.Count = 0 AndAlso EnableTransactionHandling Then
                    _Connection = OpenConnection()
                    _Transaction = _Connection.BeginTransaction
                End If
                _TransStack.Push(pName)
            End SyncLock
            ' The handler is called after the lock is released and gets the live stack, not a
            ' copy.
            delTransactionChange?.Invoke(_TransStack)
        End Sub

        ''' <summary>Closes the innermost PushTrans; the outermost commits.</summary>
        Public Sub PopTrans()
            SyncLock _Lock
                ' A PopTrans with no matching push is ignored rather than throwing.
                If _TransStack.Count = 0 Then Exit Sub
                _TransStack.Pop()
                If _TransStack.Count = 0 AndAlso _Transaction IsNot Nothing Then
                    Try
                        ' If Commit throws, the Finally still closes the transaction and
                        ' connection and the error goes to the caller. The stack is already empty
                        ' by then, so the next PushTrans starts fresh.
                        _Transaction.Commit()
                    Finally
                        CloseTransaction()
                    End Try
                End If
            End SyncLock
            delTransactionChange?.Invoke(_TransStack)
        End Sub

        ''' <summary>Rolls back the whole open transaction, however deeply it was pushed.</summary>
        Public Sub RollbackTransNow()
            Dim lNames As String
            SyncLock _Lock
                If _TransStack.Count = 0 Then Exit Sub
                ' The names are captured before Clear, so the rollback message shows the whole
                ' chain, for example "Import > SaveOrder".
                lNames = _TransStack.ToString
                _TransStack.Clear()
                Try
                    ' An InvalidOperationException here is swallowed; CloseTransaction and both
                    ' handlers still run.
                    _Transaction?.Rollback()
                Catch ex As InvalidOperationException
                    ' already rolled back by the server
                Finally
                    CloseTransaction()
                End Try
            End SyncLock
            delTransactionChange?.Invoke(_TransStack)
            ' The exception is built with Fatal set to False and handed to delRollBack, never
            ' thrown. Without a handler, the rollback is silent to callers.
            delRollBack?.Invoke(New cRollBackException("The transaction was rolled back: " & lNames, False))
        End Sub

        ''' <summary>
        ''' Callers hold _Lock when calling this, so Run never sees a disposed connection still set
        ''' in _Connection.
        ''' </summary>
        Private Sub CloseTransaction()
            If _Transaction IsNot Nothing Then _Transaction.Dispose()
            If _Connection IsNot Nothing Then _Connection.Dispose()
            _Transaction = Nothing
            _Connection = Nothing
        End Sub

        Public ReadOnly Property InTransaction As Boolean
            Get
                ' This reports the stack depth, so it is True even when EnableTransactionHandling
                ' is off and no database transaction is open.
                Return _TransStack.Count > 0
            End Get
        End Property

        Public Sub PushLoad(ByVal pName As String)
            ' Loads lock on the stack object itself rather than _Lock. A load can be pushed or
            ' popped while a transactional command holds _Lock.
            SyncLock _LoadStack
                _LoadStack.Push(pName)
            End SyncLock
            delLoadChange?.Invoke(_LoadStack)
        End Sub

        Public Sub PopLoad()
            SyncLock _LoadStack
                ' Extra PopLoad calls are ignored, which matters because Stack.Pop would throw
                ' when the stack is empty.
                If _LoadStack.Count > 0 Then _LoadStack.Pop()
            End SyncLock
            delLoadChange?.Invoke(_LoadStack)
        End Sub
#End Region

#Region "Export"
        ''' <summary>A row as one CSV line; pQuote doubles inside values.</summary>
        Public Shared Function DataRowToCSV(ByVal pRow As DataRow, Optional ByVal pQuoteAll As Boolean = True, Optional ByVal pDelimiter As String = ",", Optional ByVal pQuote As String = """") As String
            Return String.Join(pDelimiter, pRow.ItemArray.Select(Function(v) QuoteCSV(FENRIZALib.Conversion.CStrFromObj(v), pQuoteAll, pDelimiter, pQuote)))
        End Function

        Private Shared Function QuoteCSV(ByVal pText As String, ByVal pQuoteAll As Boolean, ByVal pDelimiter As String, ByVal pQuote As String) As String
            ' A value is quoted when pQuoteAll is set or when it holds the delimiter, the quote or
            ' a line feed. The quote inside is doubled, so a value of 5"2 becomes "5""2".
            If pQuoteAll OrElse pText.Contains(pDelimiter) OrElse pText.Contains(pQuote) OrElse pText.Contains(vbLf) Then
                Return pQuote & pText.Replace(pQuote, pQuote & pQuote) & pQuote
            End If
            Return pText
        End Function

        ''' <summary>A header line of column names, then a line a row.</summary>
        Public Shared Function DataTableToCSV(ByVal pTable As DataTable) As String
            Dim sb As New StringBuilder
            ' Header names are always quoted with the default comma and double quote, matching the
            ' defaults DataRowToCSV is called with below.
            sb.AppendLine(String.Join(",", pTable.Columns.Cast(Of DataColumn).Select(Function(c) QuoteCSV(c.ColumnName, True, ",", """"))))
            For Each lRow As DataRow In pTable.Rows
                sb.AppendLine(DataRowToCSV(lRow))
            Next
            Return sb.ToString
        End Function

        ''' <summary>The table in the clipboard's HTML format (header with offsets, then an HTML table).</summary>
        Public Shared Function DataTableToClipboardHTML(ByVal pTable As DataTable) As String
            ' Column names and values alike are HTML-encoded, so text such as "<b>" shows as text
            ' in the table, not as markup.
            Dim lEnc As Func(Of Object, String) = Function(v) System.Net.WebUtility.HtmlEncode(FENRIZALib.Conversion.CStrFromObj(v))
            Dim sb As New StringBuilder("<table><tr>")
            For Each lCol As DataColumn In pTable.Columns
                sb.Append("<th>" & lEnc(lCol.ColumnName) & "</th>")
            Next
            sb.Append("</tr>")
            For Each lRow As DataRow In pTable.Rows
                sb.Append("<tr>" & String.Concat(lRow.ItemArray.Select(Function(v) "<td>" & lEnc(v) & "</td>")) & "</tr>")
            Next
            sb.Append("</table>")
            Const lHeader As String = "Version:0.9" & vbCrLf & "StartHTML:{0:D10}" & vbCrLf & "EndHTML:{1:D10}" & vbCrLf & "StartFragment:{2:D10}" & vbCrLf & "EndFragment:{3:D10}" & vbCrLf
            Dim lPre As String = "<html><body><!--StartFragment-->"
            Dim lPost As String = "<!--EndFragment--></body></html>"
            ' The D10 format gives each offset exactly ten digits, so the header has the same
            ' length whether it is formatted with zeros or with the real offsets. Here that is 105
            ' characters, so StartHTML is 105. StartFragment is 105 + 32 = 137, since the opening
            ' tags are 32 bytes.
            Dim lHeaderLength As Integer = String.Format(lHeader, 0, 0, 0, 0).Length
            Dim lBody As String = sb.ToString
            ' The offsets are UTF-8 byte counts, not character counts, because the clipboard HTML
            ' format measures in bytes. An encoded body with non-ASCII text moves the end offsets
            ' by more than its length.
            Dim lStartFrag As Integer = lHeaderLength + Encoding.UTF8.GetByteCount(lPre)
            Dim lEndFrag As Integer = lStartFrag + Encoding.UTF8.GetByteCount(lBody)
            Dim lEnd As Integer = lEndFrag + Encoding.UTF8.GetByteCount(lPost)
            Return String.Format(lHeader, lHeaderLength, lEnd, lStartFrag, lEndFrag) & lPre & lBody & lPost
        End Function
#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            SyncLock _Lock
                ' Disposing drops any open transaction without committing it, and clears the
                ' stack, but calls neither handler.
                CloseTransaction()
                _TransStack.Clear()
            End SyncLock
            If Current Is Me Then Current = Nothing
        End Sub

    End Class

    ''' <summary>The open transactions or loads, innermost on top.</summary>
    Public Class PTGDBStack
        Public Class PTGDBStackItem
            Public Property CurrentActiveClassName As String
            Public Property StartTime As Date
        End Class

        ''' <summary>
        ''' Stack(Of T) enumerates from the top down, which ToString reverses so the outermost name
        ''' comes first.
        ''' </summary>
        Private ReadOnly _Items As New Stack(Of PTGDBStackItem)

        Public ReadOnly Property Count As Integer
            Get
                Return _Items.Count
            End Get
        End Property

        Public Function PeekTrans() As PTGDBStackItem
            ' An empty stack gives Nothing instead of throwing, so callers can test the top item
            ' without checking Count first.
            Return If(_Items.Count = 0, Nothing, _Items.Peek)
        End Function

        Friend Sub Push(ByVal pName As String)
            _Items.Push(New PTGDBStackItem With {.CurrentActiveClassName = pName, .StartTime = Date.Now})
        End Sub

        Friend Sub Pop()
            ' This throws on an empty stack, so every caller in this file checks Count before
            ' popping.
            _Items.Pop()
        End Sub

        Friend Sub Clear()
            _Items.Clear()
        End Sub

        Public Overrides Function ToString() As String
            ' For example, after Push("A") and then Push("B"), the result is "A > B".
            Return String.Join(" > ", _Items.Reverse.Select(Function(i) i.CurrentActiveClassName))
        End Function
    End Class

    ''' <summary>How often and how long the database was used, for the support screen.</summary>
    Public Class PTGDBStats
        Private ReadOnly _Lock As New Object
        Public Property Count As Integer
        Public Property TotalTime As TimeSpan
        Public Property LongestTime As TimeSpan
        Public Property LongestText As String = ""

        ''' <summary>
        ''' The lock keeps the three updates together when commands finish on several threads. A
        ''' time equal to the current longest keeps the earlier text.
        ''' </summary>
        Friend Sub Add(ByVal pText As String, ByVal pTime As TimeSpan)
            SyncLock _Lock
                Count += 1
                TotalTime += pTime
                If pTime > LongestTime Then
                    LongestTime = pTime
                    LongestText = pText
                End If
            End SyncLock
        End Sub

        Public Function GetTextStats() As String
            ' Times are rounded to whole milliseconds, so a 0.4 ms command shows as "0 ms".
            ' LongestText is appended after the time on the same line.
            Return "Count: " & Count & vbCrLf & "Total: " & TotalTime.TotalMilliseconds.ToString("0") & " ms" & vbCrLf & "Longest: " & LongestTime.TotalMilliseconds.ToString("0") & " ms " & LongestText & vbCrLf
        End Function
    End Class

    ''' <summary>Tells that a transaction was rolled back; a Fatal one ends the program.</summary>
    Public Class cRollBackException
        Inherits ApplicationException
        Public ReadOnly Property Fatal As Boolean
        Public Sub New(ByVal pMessage As String, ByVal pFatal As Boolean)
            MyBase.New(pMessage)
            ' RollbackTransNow always passes False here, so only code elsewhere that builds this
            ' exception can mark it fatal.
            Fatal = pFatal
        End Sub
    End Class

End Namespace
