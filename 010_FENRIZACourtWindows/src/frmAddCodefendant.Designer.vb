<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddCodefendant
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddCodefendant))
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.TheCodefendants = New FENRIZA.Court.Windows.ucCodefendantSelection
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 413)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(646, 36)
        Me.pnlBottom.TabIndex = 1
        '
        'TheCodefendants
        '
        Me.TheCodefendants.AddCodefendantVisible = False
        Me.TheCodefendants.BackColor = System.Drawing.Color.AliceBlue
        Me.TheCodefendants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TheCodefendants.Location = New System.Drawing.Point(0, 0)
        Me.TheCodefendants.Name = "TheCodefendants"
        Me.TheCodefendants.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TheCodefendants.ParentCase = Nothing
        Me.TheCodefendants.Size = New System.Drawing.Size(646, 413)
        Me.TheCodefendants.TabIndex = 2
        Me.TheCodefendants.ViewCaseVisible = True
        '
        'frmAddCodefendant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 449)
        Me.Controls.Add(Me.TheCodefendants)
        Me.Controls.Add(Me.pnlBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAddCodefendant"
        Me.Text = "View/Add Codefendant Cases"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TheCodefendants As FENRIZA.Court.Windows.ucCodefendantSelection
End Class
