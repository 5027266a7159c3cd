' The data layer's identities, procedures and errors through the SQL Server stand-in, loaded with
' the schema scripts (COURT_TEST_DB, else 127.0.0.1:1433), as the program runs them.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports Xunit

Public Class DataLayerProcedureTests
    ''' <summary>
    ''' Each test gets a fresh instance of this class from xUnit, so each test opens its own
    ''' FENRIZADataBase on the same database.
    ''' </summary>
    Private ReadOnly _DB As FENRIZADataBase

    Public Sub New()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        _DB = New FENRIZADataBase(lConnection, FENRIZADataBase.PTGDBPlatform.MSSQL, Nothing, False)
    End Sub

    <Fact>
    Public Sub CreateRecordReturnsTheNewIdentity()
        ' Two inserts in a row must yield positive and strictly increasing identities. The count
        ' of rows holding either ID must then be 2, so an ID returned without a row behind it
        ' fails here.
        Dim lFirst As Integer = _DB.CreateRecordReturnID("tblSetting")
        Dim lSecond As Integer = _DB.CreateRecordReturnID("tblSetting")
        Assert.True(lFirst > 0)
        Assert.True(lSecond > lFirst)
        Dim lCmd As DbCommand = _DB.GetCommand("SELECT COUNT(*) FROM tblSetting WHERE SettingID IN (@First, @Second)")
        lCmd.Parameters.Add(_DB.Param("First", lFirst))
        lCmd.Parameters.Add(_DB.Param("Second", lSecond))
        Assert.Equal(2, Conversion.CIntFromObj(_DB.ExecuteScalar(lCmd)))
    End Sub

    <Fact>
    Public Sub AProcedureHandsBackItsRowsAndOutputParameters()
        ' ExecuteProcedure takes the parameters as name and value pairs and hands back a reader.
        ' Read must succeed before BatchID can be taken from the first row.
        Dim lBatch = _DB.ExecuteProcedure("dbo.CreateBatchEx3", New KeyValuePair(Of String, Object)("@agency", "TESTPD"),
            New KeyValuePair(Of String, Object)("@createby", "test"), New KeyValuePair(Of String, Object)("@CountyBranchID", 1),
            New KeyValuePair(Of String, Object)("@OfficerID", 0), New KeyValuePair(Of String, Object)("@ECitationBatch", False),
            New KeyValuePair(Of String, Object)("@IgnoreCheckDigit", True))
        Assert.True(lBatch.Read())
        Dim lBatchID As Integer = Conversion.CIntFromObj(lBatch("BatchID"))

        ' The cast to SqlCommand allows AddWithValue and SqlDbType output parameters, and it holds
        ' because the constructor chose the MSSQL platform.
        Dim lCmd = CType(_DB.GetCommand("dbo.CreateCitationFromBatchEx"), SqlCommand)
        lCmd.CommandType = CommandType.StoredProcedure
        ' Eight random hex digits keep each run's citation number distinct.
        lCmd.Parameters.AddWithValue("@citationNumber", "T" & Guid.NewGuid.ToString("N").Substring(0, 8))
        lCmd.Parameters.AddWithValue("@checkDigit", "")
        lCmd.Parameters.AddWithValue("@agency", "TESTPD")
        lCmd.Parameters.AddWithValue("@batchId", lBatchID)
        lCmd.Parameters.AddWithValue("@officerID", 0)
        lCmd.Parameters.AddWithValue("@templateID", 0)
        lCmd.Parameters.AddWithValue("@templateHighlightID", 0)
        ' Output parameters need their direction set before the call. Only @citationID is kept,
        ' because ExecuteNonQuery fills its Value and the check below reads it.
        Dim lCitationID = lCmd.Parameters.Add("@citationID", SqlDbType.Int)
        lCitationID.Direction = ParameterDirection.Output
        lCmd.Parameters.Add("@casedocketID", SqlDbType.Int).Direction = ParameterDirection.Output
        lCmd.Parameters.Add("@startpagesequence", SqlDbType.Int).Direction = ParameterDirection.Output
        _DB.ExecuteNonQuery(lCmd)

        ' Reading the citation back proves the procedure tied it to the batch made above.
        Dim lCheck As DbCommand = _DB.GetCommand("SELECT BatchID FROM tblCitation WHERE CitationID = @ID")
        lCheck.Parameters.Add(_DB.Param("ID", lCitationID.Value))
        Assert.Equal(lBatchID, Conversion.CIntFromObj(_DB.ExecuteScalar(lCheck)))
    End Sub

    <Fact>
    Public Sub AnErrorReachesTheCallerAsASqlException()
        ' Record.Exception returns the exception instead of failing the test. The SqlException may
        ' come directly or wrapped once, so the InnerException is tried when the direct cast gives
        ' Nothing.
        Dim lError = Record.Exception(Sub() _DB.ExecuteScalar("SELECT COUNT(*) FROM tblNoSuchTable"))
        Dim lSql = TryCast(lError, SqlException)
        If lSql Is Nothing AndAlso lError IsNot Nothing Then lSql = TryCast(lError.InnerException, SqlException)
        Assert.NotNull(lSql)
        ' SQL Server raises error 208 for an invalid object name, here the missing table.
        Assert.Equal(208, lSql.Number)
    End Sub
End Class
