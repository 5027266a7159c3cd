''' <summary>
''' Asks for a new storage container's details, its type and how many containers to create. The
''' caller reads the boxes and SelectedContainerEnum after OK and creates the containers.
''' </summary>
Public Class frmAddContainer

    ''' <summary>
    ''' The chosen container type, stored as text in the container's ContainerType.
    ''' </summary>
    Public ReadOnly Property SelectedContainerEnum As String
        Get
            Return cboContainerType.Text.Trim
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If txtDescription.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a description.", "Description Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescription.Focus()
        ElseIf FENRIZALib.Conversion.CIntFromString(txtCount.Text) < 1 Then
            MessageBox.Show("Please enter how many containers to add (1 or more).", "Invalid Count", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCount.Focus()
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
