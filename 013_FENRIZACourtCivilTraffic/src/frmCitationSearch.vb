' The citation search that citation entry opens: the user types a full citation number, and the
' citation of that number is checked out to the user (bCitation.CheckOutCitation) and handed back.
Imports FENRIZA.Court.Business

Public Class frmCitationSearch
    Inherits System.Windows.Forms.Form

    Private WithEvents txtCitationNumber As New TextBox With {.CharacterCasing = CharacterCasing.Upper, .Location = New Point(110, 12), .Size = New Size(170, 20)}
    Private WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(124, 44), .Size = New Size(75, 23)}
    Private btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(205, 44), .Size = New Size(75, 23)}

    ''' <summary>The citation found and checked out; Nothing until OK finds one.</summary>
    Public Property Citation As cCitation

    Public Sub New()
        Text = "Citation Search"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(292, 79)
        Controls.Add(New Label With {.Text = "Citation Number", .AutoSize = True, .Location = New Point(12, 15)})
        Controls.AddRange(New Control() {txtCitationNumber, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If txtCitationNumber.Text.Trim.Length = 0 Then Return
        Citation = bCitation.CheckOutCitation(txtCitationNumber.Text.Trim)
        If Citation Is Nothing Then
            MessageBox.Show(String.Format("Citation {0} was not found.", txtCitationNumber.Text.Trim), "Citation Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCitationNumber.SelectAll()
            txtCitationNumber.Focus()
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

End Class
