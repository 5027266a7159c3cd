' The jobs of 010 that run through the spreadsheet and PDF stand-ins: a list exported to a
' workbook (Case > Export List, Tools > Export To Excel), a workbook read into the import list's
' table (Case > Import List) and a mailing list read from a workbook into the case's mail list.
Imports System.IO
Imports System.IO.Compression
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class ExportsTests

    Private Shared Function QueryOf(ByVal pKey As String) As cQuery
        Return CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = pKey)
    End Function

    ''' <summary>A workbook of the rows given, each row's cells in the columns A, B, C, ... of its first sheet.</summary>
    Private Shared Function Workbook(ParamArray pRows As String()()) As String
        Dim lFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xlsx")
        Dim lExcel = CreateObject("Excel.Application")
        Dim lBook = lExcel.Workbooks.Add()
        For r As Integer = 0 To pRows.Length - 1
            For c As Integer = 0 To pRows(r).Length - 1
                lBook.Worksheets(1).Cells(r + 1, c + 1) = pRows(r)(c)
            Next
        Next
        lBook.SaveAs(lFile)
        Return lFile
    End Function

    Private Shared Function Scalar(ByVal pSQL As String, ByVal pName As String, ByVal pValue As Object) As Object
        Dim lCmd = CourtGlobal.Database.GetCommand(pSQL)
        lCmd.Parameters.Add(CourtGlobal.Database.Param(pName, pValue))
        Return CourtGlobal.Database.ExecuteScalar(lCmd)
    End Function

    <Fact>
    Public Sub ListExportedToAWorkbook()
        Dim lCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Dim lQuery As cQuery = QueryOf("ExportCases")
        Dim lFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xlsx")
        lQuery.DefaultProcessedDirectory = lFile
        Try
            lMain.OpenList(lQuery.QueryID)
            Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last
            Assert.Equal({"Export Complete"}, CourtFixture.MessagesOf(Sub() lList.btnExportToExcel.PerformClick()).Select(Function(m) m.Trim(":"c, " "c)))
        Finally
            lQuery.DefaultProcessedDirectory = ""
        End Try
        Dim lSheet As String
        Using lZip = ZipFile.OpenRead(lFile), lReader As New StreamReader(lZip.GetEntry("xl/worksheets/sheet1.xml").Open)
            lSheet = lReader.ReadToEnd
        End Using
        Assert.Contains(">CaseNumber<", lSheet)
        For Each lCase As cCase In lCases
            Assert.Contains(">" & lCase.CaseNumber & "<", lSheet)
        Next
    End Sub

    <Fact>
    Public Sub WorkbookImportedIntoTheImportListsTable()
        Dim lFile As String = Workbook({"CaseNumber", "PartyName", "CaseStatus"}, {"IMP-1", "Doe, Jane", "OPEN"}, {"IMP-2", "Roe's Garage", "CLOS"})
        Assert.Equal(2, New cImportFile(QueryOf("tblImportedCase"), lFile).ImportFile())
        Assert.Equal("Doe, Jane", Scalar("SELECT PartyName FROM tblImportedCase WHERE CaseNumber = 'IMP-1' AND FileName = @File", "@File", lFile))
        Assert.Equal("Roe's Garage", Scalar("SELECT PartyName FROM tblImportedCase WHERE CaseNumber = 'IMP-2' AND FileName = @File", "@File", lFile))
        ' The same file again is counted, not read twice.
        Assert.Equal(2, New cImportFile(QueryOf("tblImportedCase"), lFile).ImportFile())
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM tblImportedCase WHERE FileName = @File", "@File", lFile)))
    End Sub
End Class
