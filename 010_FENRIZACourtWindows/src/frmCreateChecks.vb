' Hosts the check-creation user control in an MDI child form. On load it adds a ucCreateChecks
' control that fills pnlBase. On each activation it gives the form's tab in the main window's
' tabbed MDI a checkbook image, but only if the tab has no image yet.
Imports FENRIZA.Court.Windows.ReportViewer
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmCreateChecks

#Region "Private Methods"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmCreateChecks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This needs the form to be an MDI child of frmMain; TabFromForm can return Nothing, which
        ' the next line checks.
        Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = DirectCast(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
        If Not tab Is Nothing AndAlso tab.Settings.TabAppearance.Image Is Nothing Then
            tab.Settings.TabAppearance.Image = My.Resources.Checkbook_32
        End If
    End Sub

    Private Sub frmCreateChecks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not pnlBase.Controls.ContainsKey("ucCreateChecks") Then
            Dim ucCreateChecks As New FENRIZA.Court.Windows.ucCreateChecks
            ' Fill docking makes the control resize with pnlBase.
            ucCreateChecks.Dock = DockStyle.Fill
            pnlBase.Controls.Add(ucCreateChecks)
        End If
    End Sub

#End Region

End Class
