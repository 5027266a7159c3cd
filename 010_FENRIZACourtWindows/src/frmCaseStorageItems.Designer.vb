<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseStorageItems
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlCaseTracking = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnlCaseTracking
        '
        Me.pnlCaseTracking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseTracking.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseTracking.Name = "pnlCaseTracking"
        Me.pnlCaseTracking.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlCaseTracking.Size = New System.Drawing.Size(692, 425)
        Me.pnlCaseTracking.TabIndex = 0
        '
        'frmCaseStorageItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(692, 425)
        Me.Controls.Add(Me.pnlCaseTracking)
        Me.Name = "frmCaseStorageItems"
        Me.Text = "Storage Items"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCaseTracking As System.Windows.Forms.Panel
End Class
