<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRightsEditor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ucRoles = New FENRIZA.Court.Windows.ucRoleEditor()
        Me.SuspendLayout()
        '
        'ucRoles
        '
        Me.ucRoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucRoles.Name = "ucRoles"
        '
        'frmRightsEditor
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.ucRoles)
        Me.Name = "frmRightsEditor"
        Me.Text = "Admin > Roles and Rights"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ucRoles As FENRIZA.Court.Windows.ucRoleEditor
End Class
