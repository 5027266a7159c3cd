' Tests of the state report exporters (022_FENRIZACourtBusiness/src/Exports) that 010's export
' screen runs, against the SQL Server stand-in through the fixture of BusinessTests.vb.
Imports FENRIZA.Court.Business

Public Class ExportsTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    <Fact>
    Public Sub CcisExportWritesTheReportQueryRowsForTheDateRangeAndATrailer()
        Dim lType As String = "X" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' Two rows of a unique query type: an active DISP query that returns two rows only when
        ' @FromDate <= @ThruDate, one of them with a comma in its value, and an inactive OLD
        ' query.
        Dim lCmd = _DL.DataBase.GetCommand("INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, QueryText) VALUES (1, 'Dispositions', 'DISP', @Type, 'SELECT ''A1'' AS Code, ''x,y'' AS Note WHERE @FromDate <= @ThruDate UNION ALL SELECT ''A2'', ''z'' WHERE @FromDate <= @ThruDate'), (0, 'Old', 'OLD', @Type, 'SELECT 1')")
        lCmd.Parameters.Add(_DL.DataBase.Param("@Type", lType))
        _DL.DataBase.ExecuteNonQuery(lCmd)
        ' The trailing separator is needed because the file name is appended straight onto the
        ' folder.
        Dim lFolder As String = IO.Path.Combine(IO.Path.GetTempPath, lType) & IO.Path.DirectorySeparatorChar
        Dim lExport As New cExportCCIS(_DL.DataBase, _DL.Globals, lType, "DELIMITED", lFolder, New Date(2026, 1, 1), New Date(2026, 1, 31))

        Dim lReports As New ArrayList
        ' Only the active report key is listed.
        Assert.True(lExport.GetExportReports(lReports))
        Assert.Equal({"DISP"}, lReports.Cast(Of String).ToArray)
        ' The export runs in this order: load the report, fetch its rows, read the query, name and
        ' open the file, write each row, then the trailer, then close.
        Assert.True(lExport.StartExportReport())
        Assert.True(lExport.LoadExportReportData("DISP"))
        Assert.True(lExport.GetExportReportDataByReportType("DISP"))
        Assert.Equal(2, lExport.GetExportReportCount("DISP"))
        Assert.True(lExport.GetQuery())
        Assert.Equal("Dispositions", lExport.sQueryDescription)
        lExport.FormatFileName("DISP")
        lExport.OpenFile()
        While lExport.ReadData
            lExport.ExportReportData()
        End While
        lExport.WriteTrailerRecord()
        lExport.CloseFile()
        ' The file name is built from the key and both dates as yyyyMMdd; the value with a comma
        ' is quoted, and the trailer carries the row count, 2.
        Assert.Equal({"A1,""x,y""", "A2,z", "TRAILER,2"}, IO.File.ReadAllLines(lFolder & "DISP_20260101_20260131.txt"))

        ' The thru date before the from date selects nothing, and an inactive report has no query.
        Dim lEmpty As New cExportTCATS(_DL.DataBase, _DL.Globals, lType, "DELIMITED", lFolder, New Date(2026, 2, 1), New Date(2026, 1, 1))
        ' The thru date comes before the from date, so the query returns no rows.
        lEmpty.LoadExportReportData("DISP")
        lEmpty.GetExportReportDataByReportType("DISP")
        Assert.Equal(0, lEmpty.GetExportReportCount("DISP"))
        lEmpty.LoadExportReportData("OLD")
        ' The inactive OLD report yields no query.
        Assert.False(lEmpty.GetQuery())
    End Sub

End Class
