' Shows court events in a maximized grid. On load it fills a cEvents collection from the shared
' database and globals, binds it to the grid, and hides every band-0 column whose header caption
' is not in a fixed list. On activation it gives the MDI tab an icon, and on closing it disposes
' the grid.
Imports FENRIZA.Court.Business

Public Class frmCalendarGrid

    Private Sub frmCalendarGrid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ugEvents.Dispose()
    End Sub

    Private Sub frmCalendarGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Calendar Grid"
            Dim cEvents As New Business.cEvents(CourtGlobal.Database, CourtGlobal.Globals)
            cEvents.Load()
            ugEvents.DataSource = cEvents
            Me.WindowState = FormWindowState.Maximized

            ' Each caption is padded with spaces before the Contains check, so only whole captions
            ' match; for example, "Type" fails because " Type " is not in the list.
            Dim VisibleColumnsList As String = " Judge EventType StartDateTime CourtRoom "

            For Each c As Infragistics.Win.UltraWinGrid.UltraGridColumn In Me.ugEvents.DisplayLayout.Bands(0).Columns

                If Not VisibleColumnsList.Contains(" " & c.Header.Caption & " ") Then

                    c.Hidden = True
                End If
            Next


        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

   
    Private Sub frmCalendarGrid_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' DirectCast throws if the MDI parent is not a frmMain. The image is only set while the
        ' tab has none, so later activations leave it alone.
        Dim mdiTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = DirectCast(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
        If mdiTab.Settings.TabAppearance.Image Is Nothing Then
            mdiTab.Settings.TabAppearance.Image = My.Resources.Calendar_24
        End If
    End Sub
End Class
