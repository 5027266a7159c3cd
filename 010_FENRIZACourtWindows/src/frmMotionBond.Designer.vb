<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMotionBond
    Inherits System.Windows.Forms.Form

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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.radDollarAmount = New System.Windows.Forms.RadioButton
        Me.radPercentage = New System.Windows.Forms.RadioButton
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblDollar = New System.Windows.Forms.Label
        Me.lblPercent = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.lblPercent)
        Me.pnlBase.Controls.Add(Me.lblDollar)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.txtAmount)
        Me.pnlBase.Controls.Add(Me.lblAmount)
        Me.pnlBase.Controls.Add(Me.radPercentage)
        Me.pnlBase.Controls.Add(Me.radDollarAmount)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(367, 114)
        Me.pnlBase.TabIndex = 0
        '
        'radDollarAmount
        '
        Me.radDollarAmount.AutoSize = True
        Me.radDollarAmount.Checked = True
        Me.radDollarAmount.Location = New System.Drawing.Point(34, 23)
        Me.radDollarAmount.Name = "radDollarAmount"
        Me.radDollarAmount.Size = New System.Drawing.Size(91, 17)
        Me.radDollarAmount.TabIndex = 0
        Me.radDollarAmount.TabStop = True
        Me.radDollarAmount.Text = "Dollar Amount"
        Me.radDollarAmount.UseVisualStyleBackColor = True
        '
        'radPercentage
        '
        Me.radPercentage.AutoSize = True
        Me.radPercentage.Location = New System.Drawing.Point(34, 46)
        Me.radPercentage.Name = "radPercentage"
        Me.radPercentage.Size = New System.Drawing.Size(80, 17)
        Me.radPercentage.TabIndex = 1
        Me.radPercentage.Text = "Percentage"
        Me.radPercentage.UseVisualStyleBackColor = True
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(201, 25)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 2
        Me.lblAmount.Text = "Amount"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(204, 45)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TabIndex = 3
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 76)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(367, 38)
        Me.pnlButtons.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(285, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(204, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblDollar
        '
        Me.lblDollar.AutoSize = True
        Me.lblDollar.Location = New System.Drawing.Point(185, 48)
        Me.lblDollar.Name = "lblDollar"
        Me.lblDollar.Size = New System.Drawing.Size(13, 13)
        Me.lblDollar.TabIndex = 5
        Me.lblDollar.Text = "$"
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(310, 48)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(15, 13)
        Me.lblPercent.TabIndex = 6
        Me.lblPercent.Text = "%"
        Me.lblPercent.Visible = False
        '
        'frmMotionBond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(367, 114)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmMotionBond"
        Me.Text = "Amount To Set Aside"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblDollar As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents radPercentage As System.Windows.Forms.RadioButton
    Friend WithEvents radDollarAmount As System.Windows.Forms.RadioButton
End Class
