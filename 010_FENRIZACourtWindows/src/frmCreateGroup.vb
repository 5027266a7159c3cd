''' <summary>
''' Asks for the name of a new group of storage items; the caller reads txtGroupName on OK. The
''' name suggested last time, when there is one, can be taken with one click.
''' </summary>
Public Class frmCreateGroup

    Private _suggestName As String

    Public Sub New(ByVal pSuggestName As String)
        InitializeComponent()
        _suggestName = If(pSuggestName, String.Empty).Trim
        lnkSuggestion.Visible = _suggestName.Length > 0
        lnkSuggestion.Text = "Use: " & _suggestName
    End Sub

    Private Sub lnkSuggestion_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkSuggestion.LinkClicked
        txtGroupName.Text = _suggestName
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If txtGroupName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a group name.", "Create Group", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtGroupName.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
