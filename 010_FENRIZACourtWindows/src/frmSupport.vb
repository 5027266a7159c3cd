' A support window that shows the open cases, open parties, the in-memory application log, runtime
' statistics and recent database activity, and also runs ad-hoc SQL queries and decodes error
' report numbers. Shown fills every grid first and only then subscribes to the global log, case
' and party change events. Those handlers marshal their refresh onto the UI thread with Invoke,
' and FormClosed unsubscribes them again. The case and party refreshes share a five-second
' throttle kept in _LastSCI and _LastSPI. The refresh timer clears those stamps to force a redraw
' and also repaints the stats or activity tab while it is selected.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court
Imports FENRIZA.Court.Windows.Docketing
Imports FENRIZALib
Imports FENRIZA.DradaNo
Imports System.Windows.Forms
Imports FENRIZA.Court.Data
Imports C1.Win.C1FlexGrid

Public Class frmSupport


    Private _Eval As New FENRIZALib.FENRIZAParser(False, False)
    ''' <summary>
    ''' Captured in Load so that progress and pause suffixes can be appended to the caption and
    ''' later removed.
    ''' </summary>
    Private _StartupCaption As String = ""
    ''' <summary>
    ''' Database time of the last party grid refresh; Date.MinValue means no refresh has happened or
    ''' one is being forced.
    ''' </summary>
    Private _LastSPI As Date = Date.MinValue
    Private _LastSCI As Date = Date.MinValue


    Private _IterParties As cParties

    ''' <summary>
    ''' Unhooking the global events stops them from calling Invoke on this form after it has closed;
    ''' any error during cleanup is ignored.
    ''' </summary>
    Private Sub frmSupport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Dim bG As cGlobal = CourtGlobal.Globals
            RemoveHandler CourtGlobal.LogItemAdded, AddressOf LogItemAddedHandler
            ' LogItemAdded is unhooked unconditionally, but the case and party events need Globals
            ' to exist.
            If bG IsNot Nothing Then
                RemoveHandler CourtGlobal.Globals.OpenCasesChanged, AddressOf OpenCasesChangedHandler
                RemoveHandler CourtGlobal.Globals.OpenPartiesChanged, AddressOf OpenPartiesChangedHandler
            End If
        Catch

        End Try
    End Sub

    Private Sub frmSupport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Pause toggles the refresh timer, and the caption shows whether updating is paused.
        If e.KeyData = Keys.Pause Then
            If tmrRefresh.Enabled Then
                Me.Text = _StartupCaption & " (Updating Paused)"
                tmrRefresh.Stop()
            Else
                Me.Text = _StartupCaption
                tmrRefresh.Start()
            End If
        End If
    End Sub

    Private Sub frmCornTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _StartupCaption = Me.Text
        ' Outside debug mode the docket parsing, activity and other-items pages are removed, so
        ' later code must not assume they are still in TabControl1.
        If Not CourtGlobal.InDebugMode Then
            TabControl1.TabPages.Remove(tabDocketParsing)
            TabControl1.TabPages.Remove(tabActivity)
            TabControl1.TabPages.Remove(tabOtherItems)
        End If

    End Sub

    Private Sub frmSupport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Each step writes its progress into the caption, because the form is already visible
        ' while the data loads.
        Me.Text = _StartupCaption & " - Init Docket Parsing..."

        Dim ucDoc As New ucDocketParseTest

        ucDoc.Dock = DockStyle.Fill
        tabDocketParsing.Controls.Add(ucDoc)


        Me.Text = _StartupCaption & " - Getting Open Case Info..."
        ShowCasesInfo()

        Me.Text = _StartupCaption & " - Getting Open Parties Info..."
        ShowPartiesInfo()

        Me.Text = _StartupCaption & " - Getting Log Items..."
        ShowLogItems()

        Me.Text = _StartupCaption & " - Getting Stats..."
        ShowStats()

        fgLogItems.AllowEditing = False
        fgOpenCases.AllowEditing = False

        ' Subscriptions are added only after the initial fill, so no event refresh can run before
        ' the grids exist.
        AddHandler CourtGlobal.LogItemAdded, AddressOf LogItemAddedHandler


        AddHandler CourtGlobal.Globals.OpenCasesChanged, AddressOf OpenCasesChangedHandler
        AddHandler CourtGlobal.Globals.OpenPartiesChanged, AddressOf OpenPartiesChangedHandler


        Me.Text = _StartupCaption
    End Sub

    Sub LogItemAddedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not CourtGlobal.SuppressBGUIUpdates Then
            ' Invoke blocks the raising thread until ShowLogItems finishes on the UI thread.
            Invoke(New MethodInvoker(AddressOf ShowLogItems))
        End If
    End Sub

    Protected Sub OpenPartiesChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not CourtGlobal.SuppressBGUIUpdates Then
            Invoke(New MethodInvoker(AddressOf ShowPartiesInfo))
        End If
    End Sub

    Protected Sub OpenCasesChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not CourtGlobal.SuppressBGUIUpdates Then
            Invoke(New MethodInvoker(AddressOf ShowCasesInfo))
        End If
    End Sub

    Private Sub fgLogItems_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLogItems.RowColChange
        ' Row 0 and column 0 are excluded, so selecting a header cell leaves the detail box
        ' unchanged.
        If fgLogItems.Row > 0 And fgLogItems.Col > 0 Then
            txtLogDetail.Text = StringUtils.GetString(fgLogItems.Rows(fgLogItems.Row)(fgLogItems.Col), "")
        End If
    End Sub

    Private Sub fgOpenCases_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgOpenCases.DoubleClick

        If Me.fgOpenCases.Row < 0 Then Return
        ' Column 1 of the open-case grid holds the case ID, and only a positive ID opens the case.
        ' The case is opened just long enough to show its audit tree and is then closed again.
        Dim liID As Integer = Conversion.CIntFromObj(fgOpenCases.Rows(Me.fgOpenCases.Row).Item(1))
        If liID > 0 Then
            Dim lbCase As cCase = CourtGlobal.Globals.OpenGlobalCase(liID)
            If Not lbCase Is Nothing Then
                CourtGlobal.ShowAuditTree(lbCase)
                CourtGlobal.Globals.CloseGlobalCase(lbCase, False)
            End If
        End If

    End Sub

    Private Sub fgOpenCases_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgOpenCases.KeyDown
        Select Case e.KeyData
            ' Both audit keys do the same thing as a double-click.
            Case CourtGlobal.CourtKeys.ViewAudit, CourtGlobal.CourtKeys.ViewAuditTree
                If Me.fgOpenCases.Row < 0 Then Return
                Dim liID As Integer = Conversion.CIntFromObj(fgOpenCases.Rows(Me.fgOpenCases.Row).Item(1))
                If liID > 0 Then
                    Dim lbCase As cCase = CourtGlobal.Globals.OpenGlobalCase(liID)
                    If Not lbCase Is Nothing Then
                        CourtGlobal.ShowAuditTree(lbCase)
                        CourtGlobal.Globals.CloseGlobalCase(lbCase, False)
                    End If
                End If
        End Select
    End Sub

    Private Sub fgOpenParties_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgOpenParties.DoubleClick
        If Me.fgOpenParties.Row < 0 Then Return
        ' Column 1 of the party grid holds the party ID; the party is opened to show its audit
        ' tree and then closed.
        Dim liID As Integer = Conversion.CIntFromObj(fgOpenParties.Rows(Me.fgOpenParties.Row).Item(1))
        If liID > 0 Then
            Dim lbParty As cParty = CourtGlobal.Globals.OpenGlobalParty(liID)
            If Not lbParty Is Nothing Then
                CourtGlobal.ShowAuditTree(lbParty)
                CourtGlobal.Globals.CloseGlobalParty(lbParty)
            End If
        End If

    End Sub

    Private Sub fgOpenParties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgOpenParties.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.ViewAudit, CourtGlobal.CourtKeys.ViewAuditTree
                If Me.fgOpenParties.Row < 0 Then Return
                Dim liID As Integer = Conversion.CIntFromObj(fgOpenParties.Rows(Me.fgOpenParties.Row).Item(1))
                If liID > 0 Then
                    Dim lbParty As cParty = CourtGlobal.Globals.OpenGlobalParty(liID)
                    If Not lbParty Is Nothing Then
                        CourtGlobal.ShowAuditTree(lbParty)
                        CourtGlobal.Globals.CloseGlobalParty(lbParty)
                    End If
                End If
        End Select
    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        ' A set stamp is reset to MinValue so that ShowPartiesInfo passes its throttle. For
        ' example, MinValue plus five seconds is always at or before the current time, so each
        ' tick after the first refresh reloads the grid.
        If _LastSPI <> Date.MinValue Then
            _LastSPI = Date.MinValue
            ShowPartiesInfo()
        End If

        If _LastSCI <> Date.MinValue Then
            _LastSCI = Date.MinValue
            ShowCasesInfo()
        End If

        ' Stats and activity are recomputed only while their tab is visible.
        If TabControl1.SelectedTab Is tabStats Then
            ShowStats()
        End If

        If TabControl1.SelectedTab Is tabActivity Then
            ShowActivityLog()
        End If
    End Sub

    Protected Sub ShowActivityLog()
        ' The count is the number of default-height rows that fit below the header. For example, a
        ' height of 400 with 20-pixel rows gives (400-20)\20 = 19.
        Dim liCount As Integer = (fgActivity.Height - fgActivity.Rows.DefaultSize) \ fgActivity.Rows.DefaultSize

        Try
            Using ds As DataSet = cAdmin.ShowActivity(liCount)
                CourtGlobal.FreezePainting(fgActivity, True)
                fgActivity.AllowEditing = False
                fgActivity.AutoGenerateColumns = True
                fgActivity.DataSource = ds.Tables(0)
                fgActivity.Cols("CreateDate").Format = "hh:mm:ss MM/dd"
            End Using
        Catch
        End Try
        ' Painting is unfrozen after the Try block, so the grid redraws even when the query fails.
        CourtGlobal.FreezePainting(fgActivity, False)
    End Sub


    Protected Sub ShowLogItems()
        ' Clearing the binding first forces the grid to rebind, because CourtGlobal.LogItems may
        ' be the same object as before.
        fgLogItems.DataSource = Nothing
        fgLogItems.DataSource = CourtGlobal.LogItems
        ' The columns are configured only when the grid has more than the header row.
        If fgLogItems.Rows.Count > 1 Then
            fgLogItems.Cols("Exception").Visible = False
            fgLogItems.Cols("ItemType").Visible = False
            fgLogItems.Cols("ExceptionText").Visible = False
            fgLogItems.Cols("Time").Format = "t"
            fgLogItems.Sort(SortFlags.Ascending, fgLogItems.Cols("Time").Index)
        End If
        ' The header row is excluded from the count, so a grid with 4 rows shows "App Log (3)".
        tabLog.Text = "App Log (" & CStr(fgLogItems.Rows.Count - 1) & ")"

    End Sub

    Protected Sub ShowCasesInfo()
        ' The refresh is throttled by database time. If the last refresh was at 10:00:00, a call
        ' at 10:00:03 is skipped and a call at 10:00:05 reloads the grid.
        If _LastSCI.AddSeconds(5) <= CourtGlobal.DataLayer.DataBase.GetCurrentDateTime Then
            Dim ldt As DataTable = CourtGlobal.Globals.GetOpenCasesTable
            fgOpenCases.DataSource = ldt
            tabOpenCases.Text = "Open Cases (" & ldt.Rows.Count & ")"
            _LastSCI = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        End If
    End Sub

    Protected Sub ShowPartiesInfo()
        If _LastSPI.AddSeconds(5) <= CourtGlobal.DataLayer.DataBase.GetCurrentDateTime Then
            Dim ldt As DataTable = CourtGlobal.Globals.GetOpenPartysTable()
            fgOpenParties.DataSource = ldt
            tabOpenParties.Text = "Open Parties (" & ldt.Rows.Count & ")"
            _LastSPI = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        End If
    End Sub

    Private Sub ShowStats()
        txtStats.Text = "Loads: " & CourtGlobal.LoadCount & " Saves: " & CourtGlobal.Globals.SaveCount & vbCrLf & _
                        CourtGlobal.GetCLRMemoryStats & _
                        CourtGlobal.Database.Stats.GetTextStats & _
                        CourtGlobal.Globals.GetGlobalStats() & _
                        CourtGlobal.Database.LoadStats.GetTextStats
    End Sub

    ''' <summary>
    ''' psTabName must name a page still in TabControl1; the debug-only pages are gone outside debug
    ''' mode.
    ''' </summary>
    Public Sub ShowTab(ByVal psTabName As String)
        TabControl1.SelectTab(psTabName)
    End Sub

    Private Sub btnButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnButton1.Click

    End Sub

    ''' <summary>
    ''' Does a linear scan of _IterParties and returns the first party with a matching ID, or
    ''' Nothing when none matches.
    ''' </summary>
    Function SlowGet(ByVal piID As Integer) As cParty
        For Each lbParty As cParty In _IterParties
            If lbParty.ID = piID Then Return lbParty
        Next
        Return Nothing
    End Function

    Sub AddResultsLine(ByVal psString As String)
        ' Putting the caret at the end and replacing the empty selection appends the text without
        ' rewriting the whole box.
        txtCommandResults.SelectionStart = txtCommandResults.Text.Length
        txtCommandResults.SelectedText = psString & vbCrLf
    End Sub

    Private Sub fgActivity_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgActivity.DoubleClick
        ' Rows.Fixed excludes the header rows, and the DataRowView check ensures the row is bound
        ' to a data row before its source table and ID are read.
        If fgActivity.Row >= fgActivity.Rows.Fixed Then
            If TypeOf fgActivity.Rows(fgActivity.Row).DataSource Is DataRowView Then
                Dim ldrv As DataRowView = fgActivity.Rows(fgActivity.Row).DataSource
                CourtGlobal.ShowAudit(ldrv.Item("SourceTableName"), CIntFromObj(ldrv.Item("SourceTableID")))
            End If
        End If
    End Sub

    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        'take query text and create a datatable from it
        Dim ldb As FENRIZA.SharedRemoting.FENRIZADataBase = Nothing
        ' Connecting has its own Try block, so a failed connection is reported and the query is
        ' never attempted. The same connection string box serves both platforms, chosen by the
        ' checkbox.
        Try
            If chkMSSQL.Checked Then
                AddResultsLine("Attempting to Connect to MSSQL...")
                ldb = New FENRIZA.SharedRemoting.FENRIZADataBase(txtIFXConnString.Text, FENRIZA.SharedRemoting.FENRIZADataBase.PTGDBPlatform.MSSQL)
            Else
                AddResultsLine("Attempting to Connect to Informix...")
                ldb = New FENRIZA.SharedRemoting.FENRIZADataBase(txtIFXConnString.Text, FENRIZA.SharedRemoting.FENRIZADataBase.PTGDBPlatform.Informix)
            End If
        Catch ex As Exception
            AddResultsLine("Connect Failed: " & ex.ToString)
            Return
        End Try

        AddResultsLine("Running Query")
        Try
            ' The results always open modally under the Informix title, whichever platform was
            ' used; any failure is written in full to the results box.
            Dim ds As DataSet = ldb.GetDataSet(txtQuery.Text, False)
            Using lfrm As New frmGenericGrid
                lfrm.DataSource = ds
                lfrm.Text = "Informix Query Results"
                lfrm.ShowDialog()
            End Using
        Catch ex As Exception
            AddResultsLine("Query Failed: " & ex.ToString)
            Return
        End Try

    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        Try
            ' The trimmed text is parsed into its raw value, report time and login history ID. The
            ' output replaces the contents of the query box, and any parse failure shows the
            ' exception message instead.
            Dim errNum As New ErrorReportNumber(txtErrorReportNo.Text.Trim())
            txtQuery.Text = "Raw#: " & errNum.LongValue & vbCrLf
            txtQuery.Text &= "Report Date: " & errNum.ReportTime.ToString & vbCrLf
            txtQuery.Text &= "Login History ID: " & errNum.LoginHistoryID & vbCrLf
        Catch ex As Exception
            txtQuery.Text = "Invalid Error Report# " & vbCrLf & ex.Message
        End Try
    End Sub

    Private Sub btnButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTurnOffdebugMode.Click
        ' Debug mode is switched off globally before closing, so the next time this form opens,
        ' Load removes the debug-only tabs.
        CourtGlobal.InDebugMode = False
        Close()

    End Sub
End Class
