''' <summary>
''' Edits an HTML message body (admin messages and notification types). msHTML holds the edited
''' HTML after OK.
''' </summary>
Public Class frmHTMLEditor

    Public msHTML As String = String.Empty

    Public Sub New(ByVal psHTML As String)
        InitializeComponent()

        msHTML = If(psHTML, String.Empty)
        htmlEditor.InnerHtml = msHTML
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        msHTML = htmlEditor.InnerHtml
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
