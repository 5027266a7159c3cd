''' <summary>
''' Asks for a new storage location's details and how many locations to create. The caller reads
''' the boxes after OK and creates the locations.
''' </summary>
Public Class frmAddLocation

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If txtDescription.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a description.", "Description Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescription.Focus()
        ElseIf FENRIZALib.Conversion.CIntFromString(txtCount.Text) < 1 Then
            MessageBox.Show("Please enter how many locations to add (1 or more).", "Invalid Count", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCount.Focus()
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
