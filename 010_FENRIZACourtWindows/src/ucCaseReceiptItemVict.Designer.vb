<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseReceiptItemVict
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblVictim = New System.Windows.Forms.Label()
        Me.lblRelatedCase = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblVictim
        '
        Me.lblVictim.BackColor = System.Drawing.Color.Transparent
        Me.lblVictim.Location = New System.Drawing.Point(69, 3)
        Me.lblVictim.Name = "lblVictim"
        Me.lblVictim.Size = New System.Drawing.Size(273, 16)
        Me.lblVictim.TabIndex = 16
        Me.lblVictim.Text = "VICT:  HARVEY WALLBANGER"
        Me.lblVictim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRelatedCase
        '
        Me.lblRelatedCase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRelatedCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRelatedCase.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblRelatedCase.Image = My.Resources.Resources.Folder_Documents_16
        Me.lblRelatedCase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRelatedCase.Location = New System.Drawing.Point(104, 22)
        Me.lblRelatedCase.Name = "lblRelatedCase"
        Me.lblRelatedCase.Size = New System.Drawing.Size(192, 16)
        Me.lblRelatedCase.TabIndex = 17
        Me.lblRelatedCase.Text = "     Other Responsible Cases"
        Me.lblRelatedCase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucCaseReceiptItemVict
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblRelatedCase)
        Me.Controls.Add(Me.lblVictim)
        Me.Name = "ucCaseReceiptItemVict"
        Me.Size = New System.Drawing.Size(603, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVictim As System.Windows.Forms.Label
    Friend WithEvents lblRelatedCase As System.Windows.Forms.Label

End Class
