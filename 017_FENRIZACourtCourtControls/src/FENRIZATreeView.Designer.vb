<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FENRIZATreeView
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tvTree = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'tvTree
        '
        Me.tvTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTree.Location = New System.Drawing.Point(0, 0)
        Me.tvTree.Name = "tvTree"
        Me.tvTree.Size = New System.Drawing.Size(429, 390)
        Me.tvTree.TabIndex = 0
        '
        'ucTreeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tvTree)
        Me.Name = "ucTreeView"
        Me.Size = New System.Drawing.Size(429, 390)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tvTree As System.Windows.Forms.TreeView
End Class
