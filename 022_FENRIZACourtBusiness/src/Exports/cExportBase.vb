' The state report exporters of 010's export screen (frmExport): OBTS, CCIS and TCATS.
' The report types of an export type are the active saved queries (tblQuery) whose QueryType is the
' export type, each named by its QueryKey; a report's rows are its query run for the date range
' (@FromDate, @ThruDate), written one line a row to a file under the export path: FIXED joins the
' values as the query gives them (the query sizes its columns), DELIMITED joins them with commas.
Imports System.IO

Namespace FENRIZA.Court.Business

    Public MustInherit Class cExportBase

        Protected _DB As FENRIZADataBase
        Protected _Globals As cGlobal
        Protected msExportType As String
        Protected msFormatType As String
        Protected msFilePath As String
        Protected mdFromDate As Date
        Protected mdThruDate As Date
        Protected msFileName As String
        Protected moQuery As cQuery
        Protected moData As DataTable
        Protected moWriter As StreamWriter

        Public Property sReportType As String
        Public Property sQueryDescription As String
        Public Property iReadTotal As Integer

        Public Sub New(ByVal db As FENRIZADataBase, ByVal globals As cGlobal, ByVal psExportType As String, ByVal psFormatType As String, ByVal psFilePath As String, ByVal pdExportFromDate As Date, ByVal pdExportThruDate As Date)
            _DB = db
            _Globals = globals
            msExportType = psExportType
            msFormatType = psFormatType
            msFilePath = If(psFilePath, "")
            mdFromDate = pdExportFromDate.Date
            mdThruDate = pdExportThruDate.Date
        End Sub

        ''' <summary>Fills the list with the export type's report types; False when it has none.</summary>
        Public Function GetExportReports(ByVal paReports As ArrayList) As Boolean
            For Each lRow As DataRow In Table(_DB, "SELECT QueryKey FROM tblQuery WHERE QueryType = @ExportType AND Active = 1 ORDER BY QueryID", "@ExportType", msExportType).Rows
                paReports.Add(CStrFromObj(lRow("QueryKey")))
            Next
            Return paReports.Count > 0
        End Function

        ''' <summary>Makes sure the export folder exists.</summary>
        Public Function StartExportReport() As Boolean
            If msFilePath = "" Then Return False
            Directory.CreateDirectory(msFilePath)
            Return True
        End Function

        ''' <summary>Loads the saved query of the report type (none when it is missing or inactive).</summary>
        Public Function LoadExportReportData(ByVal psReportType As String) As Boolean
            moQuery = Nothing
            moData = Nothing
            Dim lID As Integer = CIntFromObj(Scalar(_DB, "SELECT MIN(QueryID) FROM tblQuery WHERE QueryType = @ExportType AND QueryKey = @ReportType AND Active = 1", "@ExportType", msExportType, "@ReportType", psReportType))
            If lID > 0 Then
                moQuery = New cQuery(_DB, _Globals)
                If moQuery.Load(lID) = 0 Then moQuery = Nothing
            End If
            Return True
        End Function

        ''' <summary>Runs the report type's query for the date range; no query gives no rows.</summary>
        Public Function GetExportReportDataByReportType(ByVal psReportType As String) As Boolean
            iReadTotal = 0
            moData = New DataTable
            If moQuery Is Nothing Then Return True
            Dim lCmd As Common.DbCommand = moQuery.RunQuery_ReturnCommand()
            SetParameter(lCmd, "@FromDate", mdFromDate)
            SetParameter(lCmd, "@ThruDate", mdThruDate)
            moData = _DB.GetDataSet(lCmd, True).Tables(0)
            Return True
        End Function

        Private Sub SetParameter(ByVal pCmd As Common.DbCommand, ByVal pName As String, ByVal pValue As Date)
            If pCmd.Parameters.Contains(pName) Then
                pCmd.Parameters(pName).Value = pValue
            Else
                pCmd.Parameters.Add(_DB.Param(pName, pValue))
            End If
        End Sub

        Public Function GetExportReportCount(ByVal psReportType As String) As Integer
            Return If(moData Is Nothing, 0, moData.Rows.Count)
        End Function

        ''' <summary>Whether the report type has its query; its description names the report.</summary>
        Public Function GetQuery() As Boolean
            If moQuery Is Nothing Then Return False
            sQueryDescription = moQuery.Description
            Return True
        End Function

        ''' <summary>The file of the report type: ReportType_From_Thru.txt in the export folder.</summary>
        Public Sub FormatFileName(ByVal psReportType As String)
            Dim lFolder As String = msFilePath
            If Not lFolder.EndsWith("\") AndAlso Not lFolder.EndsWith("/") Then lFolder &= "\"
            msFileName = lFolder & psReportType.Trim & "_" & mdFromDate.ToString("yyyyMMdd") & "_" & mdThruDate.ToString("yyyyMMdd") & ".txt"
        End Sub

        Public Sub OpenFile()
            moWriter = New StreamWriter(msFileName, False)
        End Sub

        ''' <summary>Moves to the next row; False after the last.</summary>
        Public Function ReadData() As Boolean
            If moData Is Nothing OrElse iReadTotal >= moData.Rows.Count Then Return False
            iReadTotal += 1
            Return True
        End Function

        ''' <summary>Writes the current row as one line.</summary>
        Public Sub ExportReportData()
            WriteLine(moData.Rows(iReadTotal - 1).ItemArray)
        End Sub

        ''' <summary>The closing line: TRAILER, the report type when given, and the number of rows.</summary>
        Public Sub WriteTrailerRecord(Optional ByVal psReportType As String = Nothing)
            If psReportType Is Nothing Then
                WriteLine({"TRAILER", iReadTotal})
            Else
                WriteLine({"TRAILER", psReportType, iReadTotal})
            End If
        End Sub

        Private Sub WriteLine(ByVal pValues As Object())
            Dim lValues As IEnumerable(Of String) = pValues.Select(Function(v) CStrFromObj(v))
            If String.Equals(msFormatType, "FIXED", StringComparison.OrdinalIgnoreCase) Then
                moWriter.WriteLine(String.Concat(lValues))
            Else
                moWriter.WriteLine(String.Join(",", lValues.Select(Function(s) If(s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & s.Replace("""", """""") & """", s))))
            End If
        End Sub

        Public Sub CloseFile()
            If moWriter IsNot Nothing Then moWriter.Close()
            moWriter = Nothing
        End Sub

    End Class

    Public Class cExportOBTS
        Inherits cExportBase
        Public Sub New(ByVal db As FENRIZADataBase, ByVal globals As cGlobal, ByVal psExportType As String, ByVal psFormatType As String, ByVal psFilePath As String, ByVal pdExportFromDate As Date, ByVal pdExportThruDate As Date)
            MyBase.New(db, globals, psExportType, psFormatType, psFilePath, pdExportFromDate, pdExportThruDate)
        End Sub
    End Class

    Public Class cExportCCIS
        Inherits cExportBase
        Public Sub New(ByVal db As FENRIZADataBase, ByVal globals As cGlobal, ByVal psExportType As String, ByVal psFormatType As String, ByVal psFilePath As String, ByVal pdExportFromDate As Date, ByVal pdExportThruDate As Date)
            MyBase.New(db, globals, psExportType, psFormatType, psFilePath, pdExportFromDate, pdExportThruDate)
        End Sub
    End Class

    Public Class cExportTCATS
        Inherits cExportBase
        Public Sub New(ByVal db As FENRIZADataBase, ByVal globals As cGlobal, ByVal psExportType As String, ByVal psFormatType As String, ByVal psFilePath As String, ByVal pdExportFromDate As Date, ByVal pdExportThruDate As Date)
            MyBase.New(db, globals, psExportType, psFormatType, psFilePath, pdExportFromDate, pdExportThruDate)
        End Sub
    End Class

End Namespace
