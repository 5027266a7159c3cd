Imports System.ServiceProcess
Imports C1.Win.C1FlexGrid
Imports CitationScanTransmitterInternal
Imports CourtConstants
Imports CourtDataLayer
Imports FENRIZA.Court.Business
Imports FENRIZA.Core
Imports FENRIZA.DradaNo
Imports DradaNo

Partial Public Class frmMain
    Inherits FENRIZAForm

#Region " Methods "
    ''' <summary>
    ''' Restarts the scan service to fix issues with the Scanner.
    ''' </summary>
    Private Shared Sub RestartIMA()
        Dim sc As ServiceController
        Try
            ' get the service, stop it and start it
            sc = New ServiceController()
            sc.MachineName = "."
            sc.ServiceName = "stisvc"
            If sc.Status <> ServiceControllerStatus.Stopped Then
                sc.Stop()
            End If
            ' WaitForStatus gives up after 30 seconds, so a service that hangs while stopping holds
            ' the UI thread no longer than that. If Stop throws or the wait times out, the start is
            ' skipped, the outer Catch swallows the error and the status check below reports it.
            sc.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
            Try
                ' A failed start is ignored here; the status check below reports it to the user.
                sc.Start()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        Finally
            If sc IsNot Nothing Then sc.Dispose()
            sc = Nothing
        End Try
        Application.UseWaitCursor = True
        ' Gives the service seven seconds to come up before its status is read, with the UI thread
        ' held for that time.
        Threading.Thread.Sleep(7000)
        Application.UseWaitCursor = False

        ' do not wait - there could be a dialog.
        Try
            ' A new controller reads the status once, without waiting for any target state.
            sc = New ServiceController()
            sc.MachineName = "."
            sc.ServiceName = "stisvc"

            'restarted=Running/StartPending 
            Select Case sc.Status
                Case ServiceControllerStatus.StartPending
                    MessageBox.Show("Scanning Service is starting, please wait 1 minute.", "Service Restart", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case ServiceControllerStatus.Running
                    MessageBox.Show("Scanning Service successfully repaired.", "Service Restart", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show("Could not restart service, you may try again or reboot to repair.", "Service Restart", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        Catch ex As Exception
        Finally
            If sc IsNot Nothing Then sc.Dispose()
            sc = Nothing
        End Try
    End Sub

    Private Sub tmrStatuteChange_Tick(sender As Object, e As EventArgs) Handles tmrStatuteChange.Tick
        ' The flag stops a tick from starting a second pass while one is still running. The
        ' Finally clears it even after a failure or the early Exit Sub.
        If Not _updatingFees Then
            Try
                _updatingFees = True

                Dim now As Date = Globals.Database.GetCurrentDateTime
                Dim machineName As String = System.Environment.MachineName

                ' Only this workstation's schedules that have started and are not complete, with
                ' Date.MinValue meaning not complete, ordered by start.
                Dim scheduledRecalcs As List(Of cFeeStatuteChangeSchedule) = (From feeStatutes In Globals.FeeStatuteChangeSchedules Where feeStatutes.MachineName = machineName AndAlso feeStatutes.StartDateTime <= Date.Now AndAlso feeStatutes.CompleteDateTime = Date.MinValue Order By feeStatutes.StartDateTime).ToList
                If scheduledRecalcs.Count = 0 Then scheduledRecalcs = Nothing : Exit Sub

                Dim s As cFeeStatuteChangeSchedule = Nothing
                Dim feeIdsToUpdate As New List(Of Integer)
                For i As Integer = 0 To scheduledRecalcs.Count - 1
                    s = scheduledRecalcs.ElementAt(i)

                    ' DateDiff counts hour boundaries crossed, not whole hours elapsed. With a
                    ' start of 08:30, 13:59 gives 5 and qualifies, but 14:00 gives 6 and is
                    ' skipped after only 5.5 hours. The fee must also be loaded, and each fee is
                    ' listed only once.
                    If now >= s.StartDateTime AndAlso Math.Abs(DateDiff(DateInterval.Hour, s.StartDateTime, now)) < 6 AndAlso Globals.Fees.Contains(s.FeeID) AndAlso Not feeIdsToUpdate.Contains(s.FeeID) Then feeIdsToUpdate.Add(s.FeeID)
                Next

                scheduledRecalcs.Clear() : scheduledRecalcs = Nothing

                'see if we need to update
                For Each feeID As Integer In feeIdsToUpdate
                    ' this is a CPU intensive code and I'd rather let the app server do it.
                    cFees.RecalculateDisbursementsAsPerTheCurrentStatute(Globals, feeIdsToUpdate)

                Next
                feeIdsToUpdate.Clear() : feeIdsToUpdate = Nothing

            Finally
                _updatingFees = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Always reloads the schedules, even if the timer is already running.
    ''' </summary>
    Public Sub EnableStatuteChangeTimer()
        'reload the list of schedule statute changes since we have either restarted 
        'and this is an initial reload or our window just came into focus AND our timer wasn't running
        Globals.ReloadGlobals("tblFeeStatuteChangeSchedule")

        'enable the timer
        tmrStatuteChange.Enabled = True

        'start up the timer
        tmrStatuteChange.Start()
    End Sub

    ''' <summary>
    ''' Unlike the tick, this ignores StartDateTime, so a future schedule also arms the timer.
    ''' </summary>
    Private Sub EnableStatuteChangeTimerIfNecessary()
        Dim scheduledRecalcs As cFeeStatuteChangeSchedules = Globals.FeeStatuteChangeSchedules

        'only enable the statute change timer if we have things to do
        If (From cFeeStatuteChangeSchedule In scheduledRecalcs Where cFeeStatuteChangeSchedule.MachineName = System.Environment.MachineName AndAlso cFeeStatuteChangeSchedule.CompleteDateTime = Date.MinValue).Count > 0 Then
            EnableStatuteChangeTimer()
        End If
    End Sub

    ''' <summary>
    ''' Each top strip item only opens its matching drop-down. Admin and Tracking open only when
    ''' visible and Print only when enabled, so a hidden or disabled menu can't be reached from the
    ''' strip.
    ''' </summary>
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        Dim itemName As String = e.ClickedItem.Name

        Select Case itemName
            Case msCaseMenu.Name
                mnuCaseManagement.ShowDropDown()
            Case msmnuFile.Name
                mnuFile.ShowDropDown()
            Case msmnuAccounting.Name
                mnuAccounting.ShowDropDown()
            Case msmnuReports.Name
                mnuReports.ShowDropDown()
            Case msmnuaDmin.Name
                If mnuAdmin.Visible Then
                    mnuAdmin.ShowDropDown()
                End If
            Case msmnuTools.Name
                mnuTools.ShowDropDown()
            Case msmnuHelp.Name
                mnuHelp.ShowDropDown()
            Case msmnuPrint.Name
                If mnuPrint.Enabled Then mnuPrint.ShowDropDown()
            Case msmnuTracking.Name
                If mnuTracking.Visible Then
                    mnuTracking.ShowDropDown()
                End If
        End Select
    End Sub
#End Region
End Class
