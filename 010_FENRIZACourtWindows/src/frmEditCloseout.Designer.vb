<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCloseout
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
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblEndingCashAmount = New System.Windows.Forms.Label
        Me.txtEndingCashAmount = New System.Windows.Forms.TextBox
        Me.txtCheckCount = New System.Windows.Forms.TextBox
        Me.lblCheckCount = New System.Windows.Forms.Label
        Me.txtCheckAmount = New System.Windows.Forms.TextBox
        Me.lblCheckAmount = New System.Windows.Forms.Label
        Me.txtStartingCashAmount = New System.Windows.Forms.TextBox
        Me.lblStartingCashAmount = New System.Windows.Forms.Label
        Me.lblTotalCashLabel = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.lblTotalCash = New System.Windows.Forms.Label
        Me.chkReconciled = New System.Windows.Forms.CheckBox
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 92)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(449, 36)
        Me.pnlBottom.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(368, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(287, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblEndingCashAmount
        '
        Me.lblEndingCashAmount.AutoSize = True
        Me.lblEndingCashAmount.Location = New System.Drawing.Point(19, 34)
        Me.lblEndingCashAmount.Name = "lblEndingCashAmount"
        Me.lblEndingCashAmount.Size = New System.Drawing.Size(106, 13)
        Me.lblEndingCashAmount.TabIndex = 1
        Me.lblEndingCashAmount.Text = "Ending Cash Amount"
        '
        'txtEndingCashAmount
        '
        Me.txtEndingCashAmount.Location = New System.Drawing.Point(131, 31)
        Me.txtEndingCashAmount.Name = "txtEndingCashAmount"
        Me.txtEndingCashAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtEndingCashAmount.TabIndex = 2
        '
        'txtCheckCount
        '
        Me.txtCheckCount.Location = New System.Drawing.Point(338, 5)
        Me.txtCheckCount.Name = "txtCheckCount"
        Me.txtCheckCount.Size = New System.Drawing.Size(100, 20)
        Me.txtCheckCount.TabIndex = 4
        '
        'lblCheckCount
        '
        Me.lblCheckCount.AutoSize = True
        Me.lblCheckCount.Location = New System.Drawing.Point(263, 8)
        Me.lblCheckCount.Name = "lblCheckCount"
        Me.lblCheckCount.Size = New System.Drawing.Size(69, 13)
        Me.lblCheckCount.TabIndex = 3
        Me.lblCheckCount.Text = "Check Count"
        '
        'txtCheckAmount
        '
        Me.txtCheckAmount.Location = New System.Drawing.Point(338, 31)
        Me.txtCheckAmount.Name = "txtCheckAmount"
        Me.txtCheckAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtCheckAmount.TabIndex = 6
        '
        'lblCheckAmount
        '
        Me.lblCheckAmount.AutoSize = True
        Me.lblCheckAmount.Location = New System.Drawing.Point(255, 34)
        Me.lblCheckAmount.Name = "lblCheckAmount"
        Me.lblCheckAmount.Size = New System.Drawing.Size(77, 13)
        Me.lblCheckAmount.TabIndex = 5
        Me.lblCheckAmount.Text = "Check Amount"
        '
        'txtStartingCashAmount
        '
        Me.txtStartingCashAmount.Location = New System.Drawing.Point(131, 5)
        Me.txtStartingCashAmount.Name = "txtStartingCashAmount"
        Me.txtStartingCashAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtStartingCashAmount.TabIndex = 8
        '
        'lblStartingCashAmount
        '
        Me.lblStartingCashAmount.AutoSize = True
        Me.lblStartingCashAmount.Location = New System.Drawing.Point(16, 8)
        Me.lblStartingCashAmount.Name = "lblStartingCashAmount"
        Me.lblStartingCashAmount.Size = New System.Drawing.Size(109, 13)
        Me.lblStartingCashAmount.TabIndex = 7
        Me.lblStartingCashAmount.Text = "Starting Cash Amount"
        '
        'lblTotalCashLabel
        '
        Me.lblTotalCashLabel.AutoSize = True
        Me.lblTotalCashLabel.Location = New System.Drawing.Point(19, 58)
        Me.lblTotalCashLabel.Name = "lblTotalCashLabel"
        Me.lblTotalCashLabel.Size = New System.Drawing.Size(58, 13)
        Me.lblTotalCashLabel.TabIndex = 9
        Me.lblTotalCashLabel.Text = "Total Cash"
        '
        'lblLine
        '
        Me.lblLine.AutoSize = True
        Me.lblLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLine.Location = New System.Drawing.Point(128, 42)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(106, 13)
        Me.lblLine.TabIndex = 10
        Me.lblLine.Text = "                                 "
        '
        'lblTotalCash
        '
        Me.lblTotalCash.Location = New System.Drawing.Point(128, 58)
        Me.lblTotalCash.Name = "lblTotalCash"
        Me.lblTotalCash.Size = New System.Drawing.Size(103, 13)
        Me.lblTotalCash.TabIndex = 11
        Me.lblTotalCash.Text = "$0.00"
        Me.lblTotalCash.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkReconciled
        '
        Me.chkReconciled.AutoSize = True
        Me.chkReconciled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReconciled.Location = New System.Drawing.Point(272, 57)
        Me.chkReconciled.Name = "chkReconciled"
        Me.chkReconciled.Size = New System.Drawing.Size(80, 17)
        Me.chkReconciled.TabIndex = 12
        Me.chkReconciled.Text = "Reconciled"
        Me.chkReconciled.UseVisualStyleBackColor = True
        '
        'frmEditCloseout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(449, 128)
        Me.Controls.Add(Me.chkReconciled)
        Me.Controls.Add(Me.lblTotalCash)
        Me.Controls.Add(Me.lblTotalCashLabel)
        Me.Controls.Add(Me.txtStartingCashAmount)
        Me.Controls.Add(Me.lblStartingCashAmount)
        Me.Controls.Add(Me.txtCheckAmount)
        Me.Controls.Add(Me.lblCheckAmount)
        Me.Controls.Add(Me.txtCheckCount)
        Me.Controls.Add(Me.lblCheckCount)
        Me.Controls.Add(Me.txtEndingCashAmount)
        Me.Controls.Add(Me.lblEndingCashAmount)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblLine)
        Me.Name = "frmEditCloseout"
        Me.Text = "Edit Closeout"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblEndingCashAmount As System.Windows.Forms.Label
    Friend WithEvents txtEndingCashAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtCheckCount As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckCount As System.Windows.Forms.Label
    Friend WithEvents txtCheckAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckAmount As System.Windows.Forms.Label
    Friend WithEvents txtStartingCashAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblStartingCashAmount As System.Windows.Forms.Label
    Friend WithEvents lblTotalCashLabel As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents lblTotalCash As System.Windows.Forms.Label
    Friend WithEvents chkReconciled As System.Windows.Forms.CheckBox
End Class
