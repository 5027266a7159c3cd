<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCaseFeePayee
    Inherits System.Windows.Forms.Form
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnClearPayee = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblPayeeCheckName = New System.Windows.Forms.Label()
        Me.lblPayeeName = New System.Windows.Forms.Label()
        Me.tbPayeeCheck = New System.Windows.Forms.TextBox()
        Me.tbPayee = New System.Windows.Forms.TextBox()
        Me.btnPayeeSearch = New System.Windows.Forms.Button()
        Me.lblPayeeCaseParties = New System.Windows.Forms.Label()
        Me.cboPayee = New System.Windows.Forms.ComboBox()
        Me.lblPayeecheck = New System.Windows.Forms.Label()
        Me.lblPayeeHeader = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.btnClearPayee)
        Me.pnlMain.Controls.Add(Me.btnOk)
        Me.pnlMain.Controls.Add(Me.btnCancel)
        Me.pnlMain.Controls.Add(Me.lblPayeeCheckName)
        Me.pnlMain.Controls.Add(Me.lblPayeeName)
        Me.pnlMain.Controls.Add(Me.tbPayeeCheck)
        Me.pnlMain.Controls.Add(Me.tbPayee)
        Me.pnlMain.Controls.Add(Me.btnPayeeSearch)
        Me.pnlMain.Controls.Add(Me.lblPayeeCaseParties)
        Me.pnlMain.Controls.Add(Me.cboPayee)
        Me.pnlMain.Controls.Add(Me.lblPayeecheck)
        Me.pnlMain.Controls.Add(Me.lblPayeeHeader)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(357, 258)
        Me.pnlMain.TabIndex = 0
        '
        'btnClearPayee
        '
        Me.btnClearPayee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearPayee.Location = New System.Drawing.Point(284, 101)
        Me.btnClearPayee.Name = "btnClearPayee"
        Me.btnClearPayee.Size = New System.Drawing.Size(42, 23)
        Me.btnClearPayee.TabIndex = 14
        Me.btnClearPayee.Text = "Clear"
        Me.btnClearPayee.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(170, 219)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 13
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(251, 219)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblPayeeCheckName
        '
        Me.lblPayeeCheckName.AutoSize = True
        Me.lblPayeeCheckName.Location = New System.Drawing.Point(30, 179)
        Me.lblPayeeCheckName.Name = "lblPayeeCheckName"
        Me.lblPayeeCheckName.Size = New System.Drawing.Size(35, 13)
        Me.lblPayeeCheckName.TabIndex = 11
        Me.lblPayeeCheckName.Text = "Name"
        '
        'lblPayeeName
        '
        Me.lblPayeeName.AutoSize = True
        Me.lblPayeeName.Location = New System.Drawing.Point(30, 106)
        Me.lblPayeeName.Name = "lblPayeeName"
        Me.lblPayeeName.Size = New System.Drawing.Size(35, 13)
        Me.lblPayeeName.TabIndex = 10
        Me.lblPayeeName.Text = "Name"
        '
        'tbPayeeCheck
        '
        Me.tbPayeeCheck.Enabled = False
        Me.tbPayeeCheck.Location = New System.Drawing.Point(71, 176)
        Me.tbPayeeCheck.Name = "tbPayeeCheck"
        Me.tbPayeeCheck.ReadOnly = True
        Me.tbPayeeCheck.Size = New System.Drawing.Size(207, 20)
        Me.tbPayeeCheck.TabIndex = 9
        Me.tbPayeeCheck.Text = "NOT SELECTED"
        '
        'tbPayee
        '
        Me.tbPayee.Enabled = False
        Me.tbPayee.Location = New System.Drawing.Point(71, 103)
        Me.tbPayee.Name = "tbPayee"
        Me.tbPayee.Size = New System.Drawing.Size(207, 20)
        Me.tbPayee.TabIndex = 8
        Me.tbPayee.Text = "NOT SELECTED"
        '
        'btnPayeeSearch
        '
        Me.btnPayeeSearch.Location = New System.Drawing.Point(251, 28)
        Me.btnPayeeSearch.Name = "btnPayeeSearch"
        Me.btnPayeeSearch.Size = New System.Drawing.Size(75, 60)
        Me.btnPayeeSearch.TabIndex = 6
        Me.btnPayeeSearch.Text = "Search All Parties"
        Me.btnPayeeSearch.UseVisualStyleBackColor = True
        '
        'lblPayeeCaseParties
        '
        Me.lblPayeeCaseParties.AutoSize = True
        Me.lblPayeeCaseParties.Location = New System.Drawing.Point(30, 33)
        Me.lblPayeeCaseParties.Name = "lblPayeeCaseParties"
        Me.lblPayeeCaseParties.Size = New System.Drawing.Size(66, 13)
        Me.lblPayeeCaseParties.TabIndex = 4
        Me.lblPayeeCaseParties.Text = "Case Parties"
        '
        'cboPayee
        '
        Me.cboPayee.FormattingEnabled = True
        Me.cboPayee.Location = New System.Drawing.Point(33, 49)
        Me.cboPayee.Name = "cboPayee"
        Me.cboPayee.Size = New System.Drawing.Size(197, 21)
        Me.cboPayee.TabIndex = 2
        '
        'lblPayeecheck
        '
        Me.lblPayeecheck.AutoSize = True
        Me.lblPayeecheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayeecheck.Location = New System.Drawing.Point(12, 145)
        Me.lblPayeecheck.Name = "lblPayeecheck"
        Me.lblPayeecheck.Size = New System.Drawing.Size(82, 13)
        Me.lblPayeecheck.TabIndex = 1
        Me.lblPayeecheck.Text = "Check Payee"
        '
        'lblPayeeHeader
        '
        Me.lblPayeeHeader.AutoSize = True
        Me.lblPayeeHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayeeHeader.Location = New System.Drawing.Point(12, 9)
        Me.lblPayeeHeader.Name = "lblPayeeHeader"
        Me.lblPayeeHeader.Size = New System.Drawing.Size(87, 13)
        Me.lblPayeeHeader.TabIndex = 0
        Me.lblPayeeHeader.Text = "Display Payee"
        '
        'frmSelectCaseFeePayee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(357, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSelectCaseFeePayee"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Case Fee Payee"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblPayeecheck As System.Windows.Forms.Label
    Friend WithEvents lblPayeeHeader As System.Windows.Forms.Label
    Friend WithEvents lblPayeeCaseParties As System.Windows.Forms.Label
    Friend WithEvents cboPayee As System.Windows.Forms.ComboBox
    Friend WithEvents btnPayeeSearch As System.Windows.Forms.Button
    Friend WithEvents lblPayeeCheckName As System.Windows.Forms.Label
    Friend WithEvents lblPayeeName As System.Windows.Forms.Label
    Friend WithEvents tbPayeeCheck As System.Windows.Forms.TextBox
    Friend WithEvents tbPayee As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnClearPayee As System.Windows.Forms.Button
End Class
