' Lists the fees whose case fees need recalculating under the current statute and lets the user
' either recalculate their disbursements now or schedule the recalculation for a chosen start
' time. SetupDisplay loads the fees through a stored procedure, and LoadGrid and RefreshRow build
' one grid row per fee, keeping the fee object in the row's UserData. The cached Schedules list is
' read by RefreshRow, so after any schedule is added or removed RefreshSchedules must run before
' rows are refreshed. Progress during an immediate update arrives through shared cFees events,
' which are attached in the constructor and detached in Disposed.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Interfaces
Imports FENRIZALib
Imports FENRIZA.SharedRemoting

Public Class frmUpdateCaseFeesPerStatute
    ''' <summary>
    ''' Each member's value is a grid column index, and fg_BeforeEdit casts e.Col straight to this
    ''' enum, so the order must match the grid's column layout, with Fixed as column 0.
    ''' </summary>
    Private Enum fgCol
        Fixed
        [Select]
        FeeCode
        CaseFeeCount
        FeeID
        Schedule
        ScheduleID
    End Enum

    Public Sub New()
        InitializeComponent()

        'setup handlers
        AddHandler cFees.FeeCodeChanged, AddressOf HandleFeeStep
        AddHandler cFees.CaseNumberChanged, AddressOf HandleCaseFeeStep

    End Sub

    ''' <summary>
    ''' Nothing means not yet loaded; the property below fills it on first access.
    ''' </summary>
    Private _schedules As List(Of cFeeStatuteChangeSchedule) = Nothing
    ''' <summary>
    ''' Loaded lazily and cached. Only schedules starting in the current minute or later that have no
    ''' completion time are kept. Clear it with RefreshSchedules after any schedule change.
    ''' </summary>
    Private ReadOnly Property Schedules() As List(Of cFeeStatuteChangeSchedule)
        Get
            If _schedules Is Nothing Then
                ' Reloads the global schedule collection from its table before filtering, so each
                ' reload reads the table afresh.
                Globals.ReloadGlobals("tblFeeStatuteChangeSchedule")
                Dim cutoff As DateTime = Database.GetCurrentDateTime
                ' Drops the seconds and ticks below one minute, so a current time of 10:42:37.5
                ' gives a cutoff of 10:42:00 and a schedule starting at 10:42:00 is still kept.
                cutoff = cutoff.AddTicks(-(cutoff.Ticks Mod TimeSpan.TicksPerMinute))
                _schedules = (From x As cFeeStatuteChangeSchedule In Globals.FeeStatuteChangeSchedules _
                              Where x.StartDateTime >= cutoff _
                              AndAlso x.CompleteDateTime = Nothing).ToList
            End If
            Return _schedules
        End Get
    End Property
    Private Sub RefreshSchedules()
        ' Setting the field to Nothing makes the next Schedules access query again.
        If _schedules IsNot Nothing Then
            _schedules.Clear()
            _schedules = Nothing
        End If
    End Sub

    Private Sub frmUpdateCaseFeesPerStatute_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Raised once per fee; steps the fee bar and resets the case fee bar so its maximum is that
    ''' fee's case fee count.
    ''' </summary>
    Private Sub HandleFeeStep(ByVal feeCode As String, ByVal numberCaseFees As Integer)
        ' when we are trying to update casefees based upon the current fees exchange - handle progress bar updating
        progFeeCode.PerformStep()
        ' The recalculation runs on the UI thread, so Invalidate followed by Update forces the
        ' repaint now instead of after the work ends.
        progFeeCode.Invalidate()
        progFeeCode.Update()

        progCaseFee.Value = 0
        progCaseFee.Maximum = numberCaseFees

        lblFeeCode.Text = feeCode
        lblFeeCode.Invalidate()
        lblFeeCode.Update()

    End Sub

    Private Sub HandleCaseFeeStep(ByVal caseNumber As String)
        ' when we are trying to update casefees based upon the current fees exchange - handle progress bar updating
        progCaseFee.PerformStep()
        progCaseFee.Invalidate()
        progCaseFee.Update()

        lblCaseNumber.Text = caseNumber
        lblCaseNumber.Invalidate()
        lblCaseNumber.Update()

        ' Pumps pending window messages so the labels and bars stay live between case fees.
        Application.DoEvents()

    End Sub


    Public Sub SetupDisplay()
        lblNoResults.Visible = False

        ' Reading Schedules here fills the cache before RefreshRow queries it once per row.
        Dim facCount As Integer = Schedules.Count

        Using fees As New cFees(Globals.Database, CType(Globals, IGlobals))
            Using command As New SqlClient.SqlCommand
                command.CommandText = "win_GetFeesToRecalculatePerCurrentStatute_2_6"
                command.CommandType = CommandType.StoredProcedure

                fees.Load(command)
            End Using

            LoadGrid(fees)
        End Using
    End Sub

    Private Sub LoadGrid(fees As cFees)
        ' The same disposal guard opens most handlers below, since events can fire while the form
        ' is closing.
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If

        ClearFG()

        ' The grid is already cleared, so an empty result leaves only the header rows and the no
        ' results label.
        If fees.Count = 0 Then
            lblNoResults.Visible = True
            Exit Sub
        Else
            lblNoResults.Visible = False
        End If

        Dim targetRow As C1.Win.C1FlexGrid.Row = Nothing
        ' Sorting first makes the rows appear in fee code order.
        fees.Sort("FeeCode")
        For Each fee As cFee In fees
            targetRow = fg.Rows.Add()
            targetRow.UserData = fee
            RefreshRow(targetRow)
        Next

        ' Unscheduled rows are already selected by RefreshRow; if the box was unchecked, this also
        ' raises CheckedChanged, which selects them again.
        chkSelectAll.Checked = True

    End Sub

    Private Sub RefreshRow(row As C1.Win.C1FlexGrid.Row)
        Dim fee As cFee = TryCast(row.UserData, cFee)
        If fee Is Nothing Then
            Exit Sub
        End If
        Dim params As New List(Of KeyValuePair(Of String, Object))
        ' Rewrites every column from the fee and the database, so it serves both the first load
        ' and refreshes after schedule changes.
        row(fgCol.FeeCode) = fee.FeeCode
        row(fgCol.Select) = True
        row(fgCol.FeeID) = fee.FeeID

        params.Clear()
        params.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@FEEID", fee.FeeID))
        ' One stored procedure call per row gives the count of case fees affected for this fee.
        row(fgCol.CaseFeeCount) = Database.ExecuteScalarProcedure("win_GetCaseFeeCountForFeeIDPerStatuteChanged_2_6", params)

        ' A scheduled fee is shown with its schedule and unselected; fg_BeforeEdit then keeps its
        ' checkbox locked.
        Dim statSchedule As cFeeStatuteChangeSchedule = (From x As cFeeStatuteChangeSchedule In Schedules Where x.FeeID = fee.FeeID).FirstOrDefault
        If statSchedule IsNot Nothing Then
            row(fgCol.Schedule) = statSchedule.ToString
            row(fgCol.ScheduleID) = statSchedule.ID
            row(fgCol.Select) = False
        Else
            row(fgCol.Schedule) = String.Empty
            ' A ScheduleID of 0 marks an unscheduled row; BeforeEdit, SelChange and the select all
            ' box all test for it.
            row(fgCol.ScheduleID) = 0
        End If
        statSchedule = Nothing
        params.Clear()
        params = Nothing
        fee = Nothing
    End Sub

    Private Sub ClearFG()
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If
        ' Releases the fee objects held in UserData before the rows are dropped.
        For i As Integer = 0 To fg.Rows.Count - 1
            fg.Rows(i).UserData = Nothing
        Next
        ' Cutting the count back to the fixed row count keeps the header rows.
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub PerformUpdateForSelectedFees()
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If

        Try
            ' Disabling the buttons and control box stops a second run or a close during the
            ' update; Finally restores them even on the early exit below or an exception.
            btnOK.Enabled = False
            btnUpdate.Enabled = False
            Me.ControlBox = False

            Dim fees As New List(Of Integer)
            'go through the rows of the flex grid and identify fees selected
            For Each row As C1.Win.C1FlexGrid.Row In fg.Rows
                If row.Index < fg.Rows.Fixed Then
                    Continue For
                End If
                If CBoolFromObj(row(fgCol.Select)) Then
                    fees.Add(CIntFromObj(row(fgCol.FeeID)))
                End If
            Next
            If fees.Count = 0 Then
                MessageBox.Show("No Fees Selected", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            progFeeCode.Value = 0
            ' HandleFeeStep steps this bar once per fee, so its maximum is the number of selected
            ' fees.
            progFeeCode.Maximum = fees.Count

            ' DO the updating here. This loops through the fees and resets the disbursements for each casefee as appropriate
            cFees.RecalculateDisbursementsAsPerTheCurrentStatute(Globals, fees)

        Finally
            btnOK.Enabled = True
            btnUpdate.Enabled = True
            Me.ControlBox = True
        End Try
    End Sub

    Private Sub fg_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fg.BeforeEdit
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If
        ' Only data rows are handled; header rows and out of range indexes are ignored.
        If e.Row < fg.Rows.Fixed OrElse e.Row >= fg.Rows.Count Then
            Exit Sub
        End If

        Dim col As fgCol = CType(e.Col, fgCol)
        Select Case col
            Case fgCol.Select
                ' Only the Select column is editable, and only on rows without a schedule; every
                ' other column is cancelled.
                If CIntFromObj(fg.Rows(e.Row)(fgCol.ScheduleID)) > 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            Case Else
                e.Cancel = True
                Exit Sub
        End Select
    End Sub

    Private Sub fg_SelChange(sender As Object, e As EventArgs) Handles fg.SelChange
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If
        If fg.Row < fg.Rows.Fixed OrElse fg.Row >= fg.Rows.Count Then
            Exit Sub
        End If

        ' The remove schedule icon shows only while the current row holds a schedule.
        picRemoveSchedule.Visible = CIntFromObj(fg.Rows(fg.Row)(fgCol.ScheduleID)) > 0

    End Sub

    Private Sub picRemoveSchedule_Click(sender As Object, e As EventArgs) Handles picRemoveSchedule.Click
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If
        If fg.Row < fg.Rows.Fixed OrElse fg.Row >= fg.Rows.Count Then
            Exit Sub
        End If

        Dim scheduleID As Integer = CIntFromObj(fg.Rows(fg.Row)(fgCol.ScheduleID))
        If Globals.FeeStatuteChangeSchedules.Contains(scheduleID) Then
            Globals.FeeStatuteChangeSchedules(scheduleID).Delete(True)
        End If

        ' The cache is cleared first so RefreshRow finds no schedule, which resets ScheduleID to 0
        ' and marks the row selected again.
        RefreshSchedules()
        RefreshRow(fg.Rows(fg.Row))

    End Sub

    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If

        If chkSelectAll.Checked Then
            For Each row As C1.Win.C1FlexGrid.Row In fg.Rows
                If row.Index < fg.Rows.Fixed Then
                    Continue For
                End If
                If CIntFromObj(row(fgCol.ScheduleID)) = 0 Then
                    row(fgCol.Select) = True
                End If
            Next
        Else
            For Each row As C1.Win.C1FlexGrid.Row In fg.Rows
                If row.Index < fg.Rows.Fixed Then
                    Continue For
                End If
                row(fgCol.Select) = False
            Next
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        PerformUpdateForSelectedFees()
    End Sub

    Private Sub btnSchedule_Click(sender As Object, e As EventArgs) Handles btnSchedule.Click
        If fg.IsDisposed OrElse fg.Disposing Then
            Exit Sub
        End If

        'get start date
        Dim startDate As DateTime = Nothing
        Dim startTime As DateTime = Nothing
        ' The dialog opens on today and accepts future dates; cancelling leaves without scheduling
        ' anything.
        Using changeDate As New frmGetDateTime("Start Time", Date.Today)
            changeDate.AllowFutureDates = True
            If changeDate.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                startDate = changeDate.dtpDate.Value
                startTime = changeDate.dtpTime.Value
            Else
                Exit Sub
            End If
        End Using
        ' A DateTime set to Nothing holds the default value, so this catches a picker that
        ' returned no value.
        If startDate = Nothing OrElse startTime = Nothing Then
            MessageBox.Show("Please select both date and time.", "Invalid Date and Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Takes the date from one picker and the time from the other and forces seconds to 00, so
        ' a time of 2:07:45 PM contributes " 02:07:00 PM".
        Dim s As String = startDate.ToString("MM/dd/yy", System.Globalization.CultureInfo.InvariantCulture) & startTime.ToString(" hh:mm:00 tt", System.Globalization.CultureInfo.InvariantCulture)
        Dim dtStartDateTime As DateTime = Nothing
        ' Parsing with the same invariant pattern turns the combined text back into a single
        ' DateTime.
        If Not DateTime.TryParseExact(s, "MM/dd/yy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, dtStartDateTime) Then
            MessageBox.Show("Could not construct a valid date and time from choices.", "Invalid Date and Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim machineName As String = System.Environment.MachineName
        Dim rows As New List(Of C1.Win.C1FlexGrid.Row)
        ' Scheduled rows are unselected and locked, so only unscheduled fees that the user left
        ' selected get a new schedule.
        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            If CBoolFromObj(r(fgCol.Select)) = False Then
                Continue For
            End If
            rows.Add(r)
            Dim schedule As cFeeStatuteChangeSchedule = Globals.FeeStatuteChangeSchedules.CreateNew
            schedule.FeeID = CIntFromObj(r(fgCol.FeeID))
            schedule.MachineName = machineName
            schedule.StartDateTime = dtStartDateTime
            schedule.Save()
        Next
        Globals.FeeStatuteChangeSchedules.Save()

        ' Reloading the cache lets RefreshRow show each new schedule and unselect its row.
        RefreshSchedules()

        For i As Integer = 0 To rows.Count - 1
            RefreshRow(rows(i))
        Next

        rows.Clear()
        rows = Nothing

        ' Asks the main form to enable its statute change timer once the schedules are saved.
        CourtGlobal.HandleToMainForm.EnableStatuteChangeTimer()

    End Sub

    Private Sub frmUpdateCaseFeesPerStatute_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Detaches the shared event handlers attached in the constructor.
        RemoveHandler cFees.FeeCodeChanged, AddressOf HandleFeeStep
        RemoveHandler cFees.CaseNumberChanged, AddressOf HandleCaseFeeStep
    End Sub

End Class
