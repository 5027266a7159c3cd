''' <summary>
''' A modal message dialog: InfoBox.ShowInfoBox fills a new frmInfoBox's caption and text box, shows
''' it modally, then disposes it after OK closes it.
''' </summary>
Public Class frmInfoBox

	Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
		Me.Close()
	End Sub
End Class

Public Class InfoBox
	Public Shared Sub ShowInfoBox(ByVal psText As String, Optional ByVal psCaption As String = "Information Box")
		Dim frm As New frmInfoBox
		frm.Text = psCaption
		frm.txtMessage.Text = psText
		frm.ShowDialog()
		frm.Dispose()
	End Sub
End Class
