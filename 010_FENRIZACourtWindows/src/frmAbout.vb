Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version label joins three parts in order: the assembly version, the data layer
        ' postfix, then the database version string.
        lblVersionNumber.Text = My.Application.Info.Version.ToString & DataLayerVersion.VersionPostfix & "     DB Version:  " _
            & Database.DBVersion.VersionString

        lblConnectedTo.Text = GetConnectedToString()
        ' The cast throws InvalidCastException if Settings is not a cBaseSettings.
        lblCountyName.Text = CType(Settings, cBaseSettings).CountyName

        ' The year comes from today's date, so the notice moves forward on its own each year.
        lblCopyright.Text = String.Format("Copyright © {0} Example Software Co.", Date.Today.Year.ToString)
        ' UseWaitCursor is application-wide, so it stays on for every form until it is cleared.
        Application.UseWaitCursor = False
    End Sub

    Private Sub llFENRIZA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llFENRIZA.LinkClicked
        Process.Start(My.Resources.FENRIZAWebsite)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub pbCourtLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCourtLogo.Click
        txtVersionInfo.Text = GetAppInfoText()
        pbCourtLogo.Visible = False
        ' With wrapping off and both scroll bars shown, long lines stay whole for reading and
        ' copying.
        txtVersionInfo.WordWrap = False
        txtVersionInfo.ScrollBars = ScrollBars.Both
        txtVersionInfo.Visible = True
        btnCopyLog.Visible = True

    End Sub

    Private Sub txtVersionInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVersionInfo.DoubleClick
        pbCourtLogo.Visible = True
        txtVersionInfo.Visible = False
        btnCopyLog.Visible = False
    End Sub

    Private Sub btnCopyLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyLog.Click
        Clipboard.SetText(txtVersionInfo.Text)

    End Sub

    Private Sub lblCopyright_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCopyright.DoubleClick
        ' The prompt appears only while debug mode is off. Cancel leaves it off, and any other
        ' dialog result turns it on.
        If InDebugMode = False Then
            Using override As New frmOverride(Nothing, "Enter Debug Mode")
                If override.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

                InDebugMode = True
            End Using
        End If


    End Sub
End Class
