''' <summary>
''' Asks for a comment, remark or reason. Comments holds the text entered, or Nothing when the
''' dialog is cancelled.
''' </summary>
Public Class frmComments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control is created where it is declared, so the constructor only has to place them on
    ''' the form.
    ''' </summary>
    Private WithEvents txtComments As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(10, 30), .Size = New Size(380, 110)}
    ''' <summary>
    ''' OK carries DialogResult OK, so a click closes the dialog without a Click handler.
    ''' </summary>
    Private WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(234, 150)}
    Private WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(315, 150)}

    Public Sub New()
        Me.New("Comments", "Comments:")
    End Sub

    Public Sub New(ByVal psCaption As String, ByVal psPrompt As String)
        Me.Text = psCaption
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(400, 185)
        ' Escape closes through btnCancel, whose result is Cancel, so Comments then gives Nothing.
        Me.CancelButton = btnCancel
        Me.Controls.AddRange(New Control() {New Label With {.Text = psPrompt, .Location = New Point(10, 10), .AutoSize = True}, txtComments, btnOK, btnCancel})
    End Sub

    Public ReadOnly Property Comments As String
        Get
            ' The result is read from DialogResult, so this is Nothing while the dialog is still
            ' open or after Cancel or the close box. OK with an empty box gives an empty string,
            ' not Nothing.
            If Me.DialogResult <> DialogResult.OK Then Return Nothing
            Return txtComments.Text.Trim
        End Get
    End Property

End Class
