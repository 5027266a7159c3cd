' Hosts one ucDashboard that fills the base panel and loads its persisted data when the form is
' first shown. It can also refresh the dashboard on a background thread, with the period taken
' from the dashboard auto-refresh setting in minutes. Manual and timed refreshes both go through
' the toolbar click handler. Closing the form saves the grid layout and stops the thread.
Option Explicit On
Option Strict On

Imports FENRIZA.Court.Business

Public Class frmDashboard
    Private _workerThread As Threading.Thread
    Private _interval As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetupDisplay()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Constructor / Form Events"

    Private Sub SetupDisplay()
        ' This guard keeps the panel to a single control, since the other methods reach the
        ' dashboard through Controls(0).
        If Me.pnlBase.Controls.Count() = 0 Then
            Me.pnlBase.Controls.Add(New ucDashboard)
            Me.pnlBase.Controls(0).Dock = DockStyle.Fill
            Me.pnlBase.Controls(0).BringToFront()
        End If
    End Sub

    Private Sub StartRefreshTimer()
        Dim interval As Integer = CourtGlobal.Globals.Settings.DashboardAutoRefreshInterval
        ' The setting is in minutes and Thread.Sleep takes milliseconds, so a setting of 5 becomes
        ' 5*60*1000 = 300000.
        _interval = interval * 60 * 1000
        _workerThread = New Threading.Thread(AddressOf AutoRefresh)
        _workerThread.IsBackground = True
        _workerThread.Start()
    End Sub

    Private Sub RefreshItems()
        ' Passing the string "Refresh" as sender meets the handler's first test, so OrElse never
        ' reads the Nothing event args.
        utmMain_ToolClick("Refresh", Nothing)
    End Sub

    Private Sub AutoRefresh()
        Do
            'Sleep for the interval
            System.Threading.Thread.Sleep(_interval)
            ' RefreshData touches UI controls, so the call is marshalled onto the form's thread
            ' instead of running on the worker.
            Invoke(New MethodInvoker(AddressOf RefreshItems))
        Loop
    End Sub

    Private Sub frmDashboard_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Visible = False
        If Me.Parent IsNot Nothing Then Me.MdiParent = Nothing
    End Sub

    Private Sub frmDashboard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveGridLayout()
        ' The worker loop has no exit condition, so it is aborted here when the form closes.
        If _workerThread IsNot Nothing Then _workerThread.Abort()
    End Sub

    Private Sub SaveGridLayout()
        Dim ctl As ucDashboard = TryCast(Me.pnlBase.Controls(0), ucDashboard)
        If (ctl IsNot Nothing) Then
            ctl.SaveGridLayout()
        End If
    End Sub


    Private Sub frmDashboard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.pnlBase.Controls.Count > 0 Then
            PersistLoadControlData(Me.pnlBase.Controls(0), "")
            ' A zero or negative interval turns auto-refresh off, and the dashboard only refreshes
            ' on demand.
            If CourtGlobal.Globals.Settings.DashboardAutoRefreshInterval > 0 Then
                StartRefreshTimer()
            End If
        End If
    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        If sender.ToString = "Refresh" OrElse e.Tool.Key.ToLower = "btnrefresh" Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim ctl As ucDashboard = TryCast(Me.pnlBase.Controls(0), ucDashboard)
                If ctl IsNot Nothing Then
                    ctl.RefreshData()
                End If
            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

#End Region
End Class
