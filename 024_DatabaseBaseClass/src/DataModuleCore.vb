' Wraps SqlClient access for data modules: a subclass gets a DataCommand for a stored procedure or
' SQL text, adds inputs through NewParameter, runs it, and reads rows through DataReader or output
' values through Output. Each DataCommand owns one SqlConnection and one SqlCommand, opens the
' connection only when first executed and releases both on Dispose. DataParameters and DataOutput
' wrap the same SqlCommand, so an output declared with Int32OutParameter is read back by name from
' that command after it has run.
Namespace Database

    ''' <summary>
    ''' Base of the citation scan transmitter's data modules: each command opens its own
    ''' connection to SQL Server and closes it when the command is disposed, so a module holds
    ''' nothing to release itself.
    ''' </summary>
    Public MustInherit Class DataModuleCore
        Implements IDisposable

        ''' <summary>
        ''' The only state a module keeps; it is handed to each new command.
        ''' </summary>
        Private ReadOnly _connectionString As String

        Protected Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>A call of the stored procedure named.</summary>
        Protected Function NewCommand(ByVal procedureName As String) As DataCommand
            Return New DataCommand(_connectionString, procedureName, CommandType.StoredProcedure)
        End Function

        ''' <summary>A command of SQL text.</summary>
        Protected Function NewSqlCommand(ByVal sql As String) As DataCommand
            Return New DataCommand(_connectionString, sql, CommandType.Text)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class DataCommand
        Implements IDisposable

        Private ReadOnly _connection As SqlConnection
        Private ReadOnly _command As SqlCommand

        ''' <summary>
        ''' The connection is created here but not opened; opening waits for the first Execute call.
        ''' </summary>
        Friend Sub New(ByVal connectionString As String, ByVal text As String, ByVal type As CommandType)
            _connection = New SqlConnection(connectionString)
            _command = New SqlCommand(text, _connection) With {.CommandType = type}
            NewParameter = New DataParameters(_command)
            Output = New DataOutput(_command)
        End Sub

        Public ReadOnly Property NewParameter As DataParameters
        Public ReadOnly Property Output As DataOutput

        Private Sub Open()
            ' The state check lets several Execute calls on one command share the open connection.
            If _connection.State <> ConnectionState.Open Then _connection.Open()
        End Sub

        Public Function ExecuteReader() As DataReader
            Open()
            ' The reader needs the open connection, so read it to the end before the DataCommand
            ' is disposed.
            Return New DataReader(_command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Open()
            ' Returns the row count SqlClient reports, which is -1 when the statement reports no
            ' counts.
            Return _command.ExecuteNonQuery()
        End Function

        ''' <summary>The first column of the first row as an Integer; 0 when there is none or it is NULL.</summary>
        Public Function ExecuteScalarInt() As Integer
            Open()
            Dim value = _command.ExecuteScalar()
            ' Convert.ToInt32 rounds a fractional value to even, so 3.6 gives 4 and 2.5 gives 2.
            Return If(value Is Nothing OrElse IsDBNull(value), 0, Convert.ToInt32(value))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _command.Dispose()
            _connection.Dispose()
        End Sub
    End Class

    Public Class DataParameters
        Private ReadOnly _command As SqlCommand

        Friend Sub New(ByVal command As SqlCommand)
            _command = command
        End Sub

        Private Sub Add(ByVal name As String, ByVal type As SqlDbType, ByVal value As Object)
            ' If(value, DBNull.Value) sends a Nothing string or byte array as SQL NULL. A boxed
            ' Integer, Date or Boolean is never Nothing, so it is sent as it is; Date.MinValue
            ' falls before the DateTime range, which starts in 1753, and fails when the command
            ' runs.
            _command.Parameters.Add(name, type).Value = If(value, DBNull.Value)
        End Sub

        Public Sub StringParameter(ByVal name As String, ByVal value As String)
            Add(name, SqlDbType.NVarChar, value)
        End Sub

        Public Sub Int32Parameter(ByVal name As String, ByVal value As Integer)
            Add(name, SqlDbType.Int, value)
        End Sub

        Public Sub DateTimeParameter(ByVal name As String, ByVal value As Date)
            Add(name, SqlDbType.DateTime, value)
        End Sub

        Public Sub BoolParameter(ByVal name As String, ByVal value As Boolean)
            Add(name, SqlDbType.Bit, value)
        End Sub

        Public Sub BinaryParameter(ByVal name As String, ByVal value As Byte())
            Add(name, SqlDbType.VarBinary, value)
        End Sub

        Public Sub Int32OutParameter(ByVal name As String)
            ' Declare it before executing; after ExecuteReader its value arrives only once the
            ' reader is closed.
            _command.Parameters.Add(name, SqlDbType.Int).Direction = ParameterDirection.Output
        End Sub
    End Class

    ''' <summary>The output parameters of a command once it has run, found by name without regard to case.</summary>
    Public Class DataOutput
        Private ReadOnly _command As SqlCommand

        Friend Sub New(ByVal command As SqlCommand)
            _command = command
        End Sub

        Public Function GetOutInt32(ByVal name As String) As Integer
            ' The comparison ignores case, so "@ID" finds "@id", but the name must carry the same
            ' prefix as when it was added. An unknown name throws; a NULL value reads as 0.
            For Each p As SqlParameter In _command.Parameters
                If String.Compare(p.ParameterName, name, True) = 0 Then
                    Return If(IsDBNull(p.Value) OrElse p.Value Is Nothing, 0, Convert.ToInt32(p.Value))
                End If
            Next
            Throw New ArgumentException("No parameter " & name)
        End Function
    End Class

    ''' <summary>Reads columns by name; a NULL reads as the type's empty value.</summary>
    Public Class DataReader
        Implements IDisposable

        Private ReadOnly _reader As SqlDataReader

        Friend Sub New(ByVal reader As SqlDataReader)
            _reader = reader
        End Sub

        Public Function Read() As Boolean
            Return _reader.Read()
        End Function

        Private Function Value(ByVal column As String) As Object
            ' An unknown column name throws here; a DBNull becomes Nothing.
            Dim v = _reader(column)
            Return If(IsDBNull(v), Nothing, v)
        End Function

        Public Function ReadString(ByVal column As String) As String
            Return ReadString(column, String.Empty)
        End Function

        ''' <summary>The text of the column, or nullValue when it is NULL.</summary>
        Public Function ReadString(ByVal column As String, ByVal nullValue As String) As String
            Return If(Value(column)?.ToString(), nullValue)
        End Function

        Public Function ReadInt32(ByVal column As String) As Integer
            Dim v = Value(column)
            ' A value beyond Integer range, such as a large bigint, throws OverflowException.
            Return If(v Is Nothing, 0, Convert.ToInt32(v))
        End Function

        Public Function ReadDateTime(ByVal column As String) As Date
            Dim v = Value(column)
            ' A NULL reads as Date.MinValue.
            Return If(v Is Nothing, Date.MinValue, Convert.ToDateTime(v))
        End Function

        Public Function ReadBoolean(ByVal column As String) As Boolean
            Dim v = Value(column)
            Return v IsNot Nothing AndAlso Convert.ToBoolean(v)
        End Function

        Public Function ReadBytes(ByVal column As String) As Byte()
            ' TryCast gives Nothing both for NULL and for a column whose value is not a byte
            ' array.
            Return TryCast(Value(column), Byte())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Closing the reader is what makes output parameters readable.
            _reader.Dispose()
        End Sub
    End Class

End Namespace
