' Lets the user choose an export type and a date range, then writes the matching court data to
' files. On load, the type list is filled from the ExportType lookup group. Both dates default to
' the database's current time, and the output folder comes from settings. The Export button
' validates the dates, asks for confirmation and passes the choice to one of three runners. Each
' runner drives a business export object through the same call order: list reports, start, load
' data, run query, count, find query, open file, read and write records, close.
Imports FENRIZA.Court
Imports FENRIZA.Court.Business

Public Class frmExport
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Internal Variables"
    ''' <summary>
    ''' When True, the Close button asks the user to confirm before closing the form.
    ''' </summary>
    Protected mbIsDirty As Boolean = False
    Protected msCountyCode As String = String.Empty
    ''' <summary>
    ''' Folder chosen by FormatFilePath for the selected export type; the file path box is seeded
    ''' from it.
    ''' </summary>
    Protected msDefaultReportPath As String = String.Empty
#End Region

#Region "Constants"
    ''' <summary>
    ''' OBTS is run with the fixed format, while CCIS and TCATS are run with the delimited format.
    ''' </summary>
    Private Const ExportFormatFixed = "FIXED"
    Private Const ExportFormatDelimited = "DELIMITED"
#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Builds the initial state: the type list, the dates, the county code and the output path,
    ''' with the progress controls hidden. Any failure is shown through CourtGlobal.ShowError, and
    ''' the form stays open.
    ''' </summary>
    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lookups As cLookups
        Try
            'populate the export types combo box
            cboExportType.BeginUpdate()
            ' BeginUpdate/EndUpdate suppress repainting while the list is rebuilt from the lookup
            ' codes.
            cboExportType.Items.Clear()

            lookups = New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
            lookups.LoadByLookupGroup("ExportType")
            For Each oLookup As cLookup In lookups
                cboExportType.Items.Add(oLookup.Code)
            Next

            ' Setting index 0 raises SelectedIndexChanged, which already calls FormatFilePath. At
            ' least one ExportType lookup must exist; with none, this line throws, EndUpdate is
            ' skipped and the Catch shows the error.
            cboExportType.SelectedIndex = 0
            cboExportType.EndUpdate()

            ' Setting the from date raises ValueChanged, which copies it into the thru date. The
            ' next line sets the same value explicitly, so both start on the database's date
            ' rather than the workstation clock.
            ptdFromDateRange.Value = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
            ptdThruDateRange.Value = ptdFromDateRange.Value

            msCountyCode = CourtGlobal.Globals.Settings.CountyCode
            ' Called again once settings are read, so the path box matches the type selected
            ' above.
            FormatFilePath()

            ' These stay hidden until a runner starts processing records and reveals them.
            lblProcessing.Visible = False
            prgExportData.Visible = False
            lblRecordsProcessed.Visible = False

            Application.UseWaitCursor = False

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
#End Region

#Region "Button Handlers"
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim exportType As String
        Try

            ' Both buttons stay disabled for the whole run because the runners call DoEvents.
            ' Without this, a second click could start another export, or Close could end the form
            ' mid-write. Refresh paints the disabled state before the long work begins.
            btnExport.Enabled = False
            btnClose.Enabled = False
            Me.Refresh()

            ' Exiting here, or after a declined confirmation, still runs Finally, so both buttons
            ' are re-enabled.
            If Not ValidFormInput() Then Exit Sub

            ' Upper-cased so the Select matches regardless of case: "obts" becomes "OBTS". The
            ' runners still receive the original text as the export type.
            exportType = cboExportType.SelectedItem.ToString().ToUpper

            Select Case exportType
                Case "OBTS"
                    ' Only OK proceeds; Cancel or closing the box leaves without exporting. The
                    ' wait cursor is switched on only after the user agrees.
                    If MessageBox.Show("Preparing to run the OBTS export report for date range " & ptdFromDateRange.Value.ToShortDateString & " to " & ptdThruDateRange.Value.ToShortDateString & vbNewLine & "Ok to Continue?", "Court", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then Exit Sub
                    Application.UseWaitCursor = True
                    ' The Boolean result is not examined here; the outcome is reported through
                    ' lblProcessing, which each runner sets in its Finally block.
                    RunExportOBTS(cboExportType.SelectedItem.ToString, ExportFormatFixed, txtFilePath.Text, ptdFromDateRange.Value, ptdThruDateRange.Value)
                    Application.UseWaitCursor = False

                Case "CCIS"
                    If MessageBox.Show("Preparing to run the CCIS export report for date range " & ptdFromDateRange.Value.ToShortDateString & " to " & ptdThruDateRange.Value.ToShortDateString & vbNewLine & "Ok to Continue?", "Court", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then Exit Sub
                    Application.UseWaitCursor = True
                    RunExportCCIS(cboExportType.SelectedItem.ToString, ExportFormatDelimited, txtFilePath.Text, ptdFromDateRange.Value, ptdThruDateRange.Value)
                    Application.UseWaitCursor = False

                Case "TCATS"
                    If MessageBox.Show("Preparing to run the TCATS export report for date range " & ptdFromDateRange.Value.ToShortDateString & " to " & ptdThruDateRange.Value.ToShortDateString & vbNewLine & "Ok to Continue?", "Court", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then Exit Sub
                    Application.UseWaitCursor = True
                    RunExportTCATS(cboExportType.SelectedItem.ToString, ExportFormatDelimited, txtFilePath.Text, ptdFromDateRange.Value, ptdThruDateRange.Value)
                    Application.UseWaitCursor = False

                ' Reached for any lookup code other than the three handled types, so new lookup
                ' entries need a matching case here.
                Case Else
                    MessageBox.Show("Invalid Report Type " & cboExportType.SelectedItem.ToString & ", unable to run report!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            btnExport.Enabled = True
            btnClose.Enabled = True
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            ' Without the dirty flag the form closes at once; with it, Cancel keeps the form open.
            If (mbIsDirty) Then
                If MessageBox.Show("Are you sure you want to cancel the export?", "Court", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then Exit Sub
            End If
            Me.Close()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Chooses the default output path for the selected type. The comparison is case-sensitive on
    ''' the raw combo text, so only exact "CCIS", "OBTS" and "TCATS" get their dedicated settings.
    ''' Any other code uses the general export path with the code appended as a subfolder. For
    ''' example, a selection of "ABC " gives DefaultExportPath &amp; "ABC\". Any user edit to the
    ''' path box is overwritten whenever the selection changes.
    ''' </summary>
    Private Sub FormatFilePath()
        Try
            Select Case cboExportType.SelectedItem.ToString
                Case "CCIS"
                    msDefaultReportPath = CourtGlobal.Globals.Settings.DefaultExportPathCCIS
                    txtFilePath.Text = msDefaultReportPath
                Case "OBTS"
                    msDefaultReportPath = CourtGlobal.Globals.Settings.DefaultExportPathOBTS
                    txtFilePath.Text = msDefaultReportPath
                Case "TCATS"
                    msDefaultReportPath = CourtGlobal.Globals.Settings.DefaultExportPathTCATS
                    txtFilePath.Text = msDefaultReportPath
                Case Else
                    msDefaultReportPath = CourtGlobal.Globals.Settings.DefaultExportPath
                    txtFilePath.Text = msDefaultReportPath & cboExportType.SelectedItem.ToString.Trim & "\"
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a newline-separated list of problems and reports them in one message box. The date
    ''' order is the only rule checked. If an exception occurs, it is shown, and the function
    ''' returns its default of False, so the export does not run.
    ''' </summary>
    Private Function ValidFormInput() As Boolean
        Dim lsMessage As String = String.Empty
        Try
            ' From 3/5 with thru 3/4 fails; equal dates pass, so a single-day range is allowed.
            If ptdFromDateRange.Value > ptdThruDateRange.Value Then lsMessage &= vbNewLine & "Invalid Date Range"

            If lsMessage = String.Empty Then
                ValidFormInput = True
            Else
                MessageBox.Show("Invalid Export Fields:" & vbNewLine & lsMessage, "Court", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ValidFormInput = False
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Function

    ''' <summary>
    ''' Run Export for OBTS reports
    ''' </summary>
    ''' <param name="psExportType"></param>
    ''' <param name="psFormatType"></param>
    ''' <param name="psFilePath"></param>
    ''' <param name="pdExportFromDate"></param>
    ''' <param name="pdExportThruDate"></param>
    ''' <returns></returns>
    Private Function RunExportOBTS(psExportType As String, psFormatType As String, psFilePath As String, pdExportFromDate As Date, pdExportThruDate As Date) As Boolean
        ' Exports only the first report type returned by GetExportReports, into a single file.
        ' Unlike the other two runners, it writes no trailer record. Every early Return still runs
        ' Finally, which replaces the label text with "Errors Exporting OBTS." because lbSuccess
        ' is False.
        Dim loExportOBTS As New cExportOBTS(Business.CourtDataLayer.DataBaseShared, Business.CourtDataLayer.GlobalsShared, psExportType, psFormatType, psFilePath, pdExportFromDate, pdExportThruDate)
        Dim lsReportExport As String = String.Empty
        Dim laExportTypes As New ArrayList
        Dim lbSuccess As Boolean = True
        Dim lbFileOpen As Boolean = False

        Try
            ' Fills laExportTypes with the report types to run; the runner stops if the list
            ' cannot be loaded.
            If Not loExportOBTS.GetExportReports(laExportTypes) Then
                MessageBox.Show("Unable to load the export reports!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting OBTS report data terminated!"
                lbSuccess = False
                Return False
            End If

            'set the report type to run and start the export report run
            If Not loExportOBTS.StartExportReport() Then
                MessageBox.Show("Unable to start export report!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting OBTS report data terminated!"
                lbSuccess = False
                Return False
            End If

            lblProcessing.Visible = True
            lblProcessing.Refresh()
            lblRecordsProcessed.Text = ""
            lblRecordsProcessed.Visible = True

            'run the DB query
            loExportOBTS.sReportType = laExportTypes.Item(0).ToString
            lblProcessing.Text = "Loading " & loExportOBTS.sReportType & " Report Data..."
            lblProcessing.Refresh()

            ' Lets the window repaint the new label before the blocking database load.
            Application.DoEvents()

            ' LoadExportReportData and GetExportReportDataByReportType both take the current
            ' report type; either failing stops the whole export before any file is opened.
            If Not loExportOBTS.LoadExportReportData(loExportOBTS.sReportType) Then
                MessageBox.Show("Unable to load export report data!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting OBTS report data terminated!"
                lbSuccess = False
                Return False
            End If

            If Not loExportOBTS.GetExportReportDataByReportType(loExportOBTS.sReportType) Then
                lblProcessing.Text = "Unable to run the query for OBTS reporting!"
                MessageBox.Show("Unable to run the query for OBTS reporting!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                lbSuccess = False
                Return False
            End If

            'else everything is good to go try to run the export now
            prgExportData.Value = 0
            prgExportData.Minimum = 0
            ' The progress bar is scaled to the record count for this report, so its Value can
            ' follow iReadTotal directly.
            prgExportData.Maximum = loExportOBTS.GetExportReportCount(loExportOBTS.sReportType)
            prgExportData.Visible = True

            If Not loExportOBTS.GetQuery Then
                'Unable to locate citation export report % query
                MessageBox.Show("Unable to locate report " & loExportOBTS.sReportType & vbNewLine & " Unable to Export!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Try skips opening any file, and lbSuccess is cleared, so Finally shows
                ' "Errors Exporting OBTS."
                lbSuccess = False
                Exit Try
            End If

            lblProcessing.Text = "Exporting " & loExportOBTS.sQueryDescription & " Records..."
            lblProcessing.Refresh()
            Application.DoEvents()
            loExportOBTS.FormatFileName(loExportOBTS.sReportType)
            ' lbFileOpen is set right after opening, so that if a later step throws, Finally
            ' closes the file.
            loExportOBTS.OpenFile()
            lbFileOpen = True

            ' ReadData advances one record and returns False at the end; ExportReportData writes
            ' the current record.
            While loExportOBTS.ReadData
                loExportOBTS.ExportReportData()
                prgExportData.Value = loExportOBTS.iReadTotal
                ' Updates the count label only every 100 records to limit repainting. For example,
                ' with 250 records the label last shows "200 Records Processed", and the format
                ' "###,###,##0" renders 1234 as "1,234".
                If loExportOBTS.iReadTotal Mod 100 = 0 Then
                    lblRecordsProcessed.Text = loExportOBTS.iReadTotal.ToString("###,###,##0") & " Records Processed"
                    lblRecordsProcessed.Refresh()
                    Application.DoEvents()
                End If
            End While
            loExportOBTS.CloseFile()
            ' Cleared after the normal close, so Finally does not close the file a second time.
            lbFileOpen = False

        Catch ex As Exception
            lbSuccess = False
            CourtGlobal.ShowError(ex, "")
        Finally
            ' lbSuccess stays True only when no step failed, so the label reports the overall
            ' outcome. On success, the running record count is also cleared.
            If lbSuccess = True Then
                lblProcessing.Text = "Finished Export of OBTS."
                lblRecordsProcessed.Text = ""
            Else
                lblProcessing.Text = "Errors Exporting OBTS."
            End If

            If lbFileOpen Then loExportOBTS.CloseFile()
            loExportOBTS = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Run Export for CCIS reports
    ''' </summary>
    ''' <param name="psExportType"></param>
    ''' <param name="psFormatType"></param>
    ''' <param name="psFilePath"></param>
    ''' <param name="pdExportFromDate"></param>
    ''' <param name="pdExportThruDate"></param>
    ''' <returns></returns>
    Private Function RunExportCCIS(psExportType As String, psFormatType As String, psFilePath As String, pdExportFromDate As Date, pdExportThruDate As Date) As Boolean
        ' Runs every report type returned by GetExportReports, each into its own file with a
        ' trailer record. The label, progress bar and record count are reset for each report.
        Dim loExportCCIS As New cExportCCIS(Business.CourtDataLayer.DataBaseShared, Business.CourtDataLayer.GlobalsShared, psExportType, psFormatType, psFilePath, pdExportFromDate, pdExportThruDate)
        Dim lsReportExport As String = String.Empty
        Dim lsReportExports As New ArrayList
        Dim lbSuccess As Boolean = True
        Dim lbFileOpen As Boolean = False

        Try
            If Not loExportCCIS.GetExportReports(lsReportExports) Then
                MessageBox.Show("Unable to load the export reports!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting CCIS report data terminated!"
                lbSuccess = False
                Return False
            End If

            'set the report type to run and start the export report run
            If Not loExportCCIS.StartExportReport() Then
                MessageBox.Show("Unable to start export report!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting CCIS report data terminated!"
                lbSuccess = False
                Return False
            End If

            lblProcessing.Visible = True
            lblProcessing.Refresh()
            lblRecordsProcessed.Text = ""
            lblRecordsProcessed.Visible = True

            ' Each pass reuses the same export object, so sReportType must be set before the load,
            ' query and count calls below.
            For Each lsReportExport In lsReportExports
                'set the report type and run the DB query
                loExportCCIS.sReportType = lsReportExport
                lblProcessing.Text = "Loading " & lsReportExport & " Report Data..."
                lblProcessing.Refresh()

                Application.DoEvents()

                ' A load or query failure on any report ends the whole run, including reports not
                ' yet processed; files already written for earlier reports remain.
                If Not loExportCCIS.LoadExportReportData(loExportCCIS.sReportType) Then
                    MessageBox.Show("Unable to load export report data!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lblProcessing.Text = "Exporting CCIS report data terminated!"
                    lbSuccess = False
                    Return False
                End If

                If Not loExportCCIS.GetExportReportDataByReportType(loExportCCIS.sReportType) Then
                    lblProcessing.Text = "Unable to run the query for CCIS reporting!"
                    MessageBox.Show("Unable to run the query for CCIS reporting!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    lbSuccess = False
                    Return False
                End If

                'else everything is good to go try to run the export now
                prgExportData.Value = 0
                prgExportData.Minimum = 0
                prgExportData.Maximum = loExportCCIS.GetExportReportCount(loExportCCIS.sReportType)
                prgExportData.Visible = True

                ' A missing query only skips this report: no file is opened and lbSuccess stays
                ' True. The run can therefore still finish with "Finished Export of CCIS."
                If Not loExportCCIS.GetQuery Then
                    'Unable to locate citation export report % query
                    MessageBox.Show("Unable to locate report " & loExportCCIS.sReportType & vbNewLine & " Unable to Export!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Continue For
                End If

                lblProcessing.Text = "Exporting " & loExportCCIS.sQueryDescription & " Records..."
                lblProcessing.Refresh()
                Application.DoEvents()

                loExportCCIS.FormatFileName(loExportCCIS.sReportType)
                loExportCCIS.OpenFile()
                lbFileOpen = True

                While loExportCCIS.ReadData
                    loExportCCIS.ExportReportData()
                    prgExportData.Value = loExportCCIS.iReadTotal
                    If loExportCCIS.iReadTotal Mod 100 = 0 Then
                        lblRecordsProcessed.Text = loExportCCIS.iReadTotal.ToString("###,###,##0") & " Records Processed"
                        lblRecordsProcessed.Refresh()
                        Application.DoEvents()
                    End If
                End While
                ' Called after the last data record and before closing, so the trailer ends each
                ' report file.
                loExportCCIS.WriteTrailerRecord()
                loExportCCIS.CloseFile()
                lbFileOpen = False

            Next lsReportExport

        Catch ex As Exception
            lbSuccess = False
            CourtGlobal.ShowError(ex, "")
        Finally
            If lbSuccess = True Then
                lblProcessing.Text = "Finished Export of CCIS."
                lblRecordsProcessed.Text = ""
            Else
                lblProcessing.Text = "Errors Exporting CCIS."
            End If

            ' Only true if an exception occurred between OpenFile and the normal CloseFile of the
            ' current report.
            If lbFileOpen Then loExportCCIS.CloseFile()
            loExportCCIS = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Run Export for TCATS reports
    ''' </summary>
    ''' <param name="psExportType"></param>
    ''' <param name="psFormatType"></param>
    ''' <param name="psFilePath"></param>
    ''' <param name="pdExportFromDate"></param>
    ''' <param name="pdExportThruDate"></param>
    ''' <returns></returns>
    Private Function RunExportTCATS(psExportType As String, psFormatType As String, psFilePath As String, pdExportFromDate As Date, pdExportThruDate As Date) As Boolean
        ' Follows the same per-report loop as the CCIS runner and writes in the delimited format.
        Dim loExportTCATS As New cExportTCATS(Business.CourtDataLayer.DataBaseShared, Business.CourtDataLayer.GlobalsShared, psExportType, psFormatType, psFilePath, pdExportFromDate, pdExportThruDate)
        Dim lsReportExport As String = String.Empty
        Dim lsReportExports As New ArrayList
        Dim lbSuccess As Boolean = True
        Dim lbFileOpen As Boolean = False

        Try
            If Not loExportTCATS.GetExportReports(lsReportExports) Then
                MessageBox.Show("Unable to load the export reports!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting TCATS report data terminated!"
                lbSuccess = False
                Return False
            End If

            'set the report type to run and start the export report run
            If Not loExportTCATS.StartExportReport() Then
                MessageBox.Show("Unable to start export report!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lblProcessing.Text = "Exporting TCATS report data terminated!"
                lbSuccess = False
                Return False
            End If

            lblProcessing.Visible = True
            lblProcessing.Refresh()
            lblRecordsProcessed.Text = ""
            lblRecordsProcessed.Visible = True

            For Each lsReportExport In lsReportExports
                'set the report type and run the DB query
                loExportTCATS.sReportType = lsReportExport
                lblProcessing.Text = "Loading " & lsReportExport & " Report Data..."
                lblProcessing.Refresh()
                Application.DoEvents()

                ' A failure here stops the remaining TCATS reports; the Finally block then shows
                ' the error status.
                If Not loExportTCATS.LoadExportReportData(loExportTCATS.sReportType) Then
                    MessageBox.Show("Unable to load export report data!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lblProcessing.Text = "Exporting TCATS report data terminated!"
                    lbSuccess = False
                    Return False
                End If

                If Not loExportTCATS.GetExportReportDataByReportType(loExportTCATS.sReportType) Then
                    lblProcessing.Text = "Unable to run the query for TCATS reporting!"
                    MessageBox.Show("Unable to run the query for TCATS reporting!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    lbSuccess = False
                    Return False
                End If

                'else everything is good to go try to run the export now
                prgExportData.Value = 0
                prgExportData.Minimum = 0
                prgExportData.Maximum = loExportTCATS.GetExportReportCount(loExportTCATS.sReportType)
                prgExportData.Visible = True

                ' Skips just this report when its query cannot be found, leaving lbSuccess
                ' unchanged.
                If Not loExportTCATS.GetQuery Then
                    'Unable to locate citation export report % query
                    MessageBox.Show("Unable to locate report " & loExportTCATS.sReportType & vbNewLine & " Unable to Export!", "Court", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Continue For
                End If

                lblProcessing.Text = "Exporting " & loExportTCATS.sQueryDescription & " Records..."
                lblProcessing.Refresh()
                Application.DoEvents()

                ' FormatFileName must run before OpenFile, so each report type gets its own output
                ' file.
                loExportTCATS.FormatFileName(loExportTCATS.sReportType)
                loExportTCATS.OpenFile()
                lbFileOpen = True

                While loExportTCATS.ReadData
                    loExportTCATS.ExportReportData()
                    prgExportData.Value = loExportTCATS.iReadTotal
                    If loExportTCATS.iReadTotal Mod 100 = 0 Then
                        lblRecordsProcessed.Text = loExportTCATS.iReadTotal.ToString("###,###,##0") & " Records Processed"
                        lblRecordsProcessed.Refresh()
                        Application.DoEvents()
                    End If
                End While
                ' Unlike CCIS, the TCATS trailer is given the report type it closes.
                loExportTCATS.WriteTrailerRecord(loExportTCATS.sReportType)
                loExportTCATS.CloseFile()
                lbFileOpen = False

            Next lsReportExport

        Catch ex As Exception
            lbSuccess = False
            CourtGlobal.ShowError(ex, "")
        Finally
            If lbSuccess = True Then
                lblProcessing.Text = "Finished Export of TCATS."
                lblRecordsProcessed.Text = ""
            Else
                lblProcessing.Text = "Errors Exporting TCATS."
            End If

            If lbFileOpen Then loExportTCATS.CloseFile()
            loExportTCATS = Nothing
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Keeps the path box in step with the selected export type; this also runs during Load when
    ''' SelectedIndex is set.
    ''' </summary>
    Private Sub cboExportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboExportType.SelectedIndexChanged
        FormatFilePath()
    End Sub

    ''' <summary>
    ''' Any change to the from date resets the thru date to the same value. To enter a range, the
    ''' from date must be picked first and then the thru date.
    ''' </summary>
    Private Sub ptdFromDateRange_ValueChanged(sender As Object, e As EventArgs) Handles ptdFromDateRange.ValueChanged
        Try
            ptdThruDateRange.Value = ptdFromDateRange.Value
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
End Class
