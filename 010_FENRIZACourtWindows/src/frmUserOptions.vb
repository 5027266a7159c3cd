' Dialog that shows two user preference checkboxes from the shared Globals.UserPreferences on load
' and writes them back only when OK is pressed, so Cancel discards checkbox edits; a separate
' button resets stored UI settings at once.
Imports CourtGlobal

Public Class frmUserOptions

    Private Sub frmUserOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The scanning group is shown only when the global settings, read as cBaseSettings, have
        ' CentralScanImprint set.
        ugbScanning.Visible = CType(Globals.Settings, FENRIZA.Court.Business.cBaseSettings).CentralScanImprint

        PopulateData()
    End Sub

    Private Sub frmUserOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Switches off the application-wide wait cursor once the dialog is visible.
        Application.UseWaitCursor = False
    End Sub

    Protected Overridable Sub PopulateData()
        chkAutoPrintCaseLabel.Checked = Globals.UserPreferences.AutoLabelPrint
        chkTimeStamp.Checked = Globals.UserPreferences.TimeStampEnabled
    End Sub

    Protected Sub SaveUserOptions()
        Globals.UserPreferences.AutoLabelPrint = chkAutoPrintCaseLabel.Checked
		Globals.UserPreferences.TimeStampEnabled = chkTimeStamp.Checked
	End Sub

    Private Sub btnResetUI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetUI.Click
        Cursor.Current = Cursors.WaitCursor
        ' Takes effect immediately rather than on OK, so Cancel does not undo it.
        Globals.UserPreferences.ClearUI(True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveUserOptions()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
