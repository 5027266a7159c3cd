''' <summary>
''' Asks, when a charge's initial status becomes a sworn complaint, whether the case is to be
''' hidden from the web. Yes or No is the dialog's result.
''' </summary>
Public Class frmMessageBox

    Private Sub frmMessageBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        picIcon.Image = SystemIcons.Question.ToBitmap
    End Sub

End Class
