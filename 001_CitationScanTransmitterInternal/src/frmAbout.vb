''' <summary>
''' The program's name, version and copyright.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "About " & My.Application.Info.Title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(360, 150)
        ' All three lines come from the assembly attributes through My.Application.Info, so the
        ' box changes only when those attributes do.
        Dim lbl As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
            .Text = My.Application.Info.ProductName & vbNewLine & "Version " & My.Application.Info.Version.ToString() & vbNewLine & My.Application.Info.Copyright}
        ' When the form is shown modally, the button's DialogResult closes it, and AcceptButton
        ' makes Enter do the same.
        Dim btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.AddRange(New Control() {lbl, btnOk})
        AcceptButton = btnOk
    End Sub
End Class
