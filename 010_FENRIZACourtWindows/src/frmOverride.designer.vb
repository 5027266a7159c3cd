<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverride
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOverride))
        Me.txtOverrideReason = New System.Windows.Forms.TextBox()
        Me.lblOverrideReason = New System.Windows.Forms.Label()
        Me.txtOverrideType = New System.Windows.Forms.TextBox()
        Me.lblOverrideType = New System.Windows.Forms.Label()
        Me.txtUserPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtUserLogin = New System.Windows.Forms.TextBox()
        Me.lblUserCode = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.CenterPanel = New System.Windows.Forms.Panel()
        Me.pnlBottom.SuspendLayout()
        Me.TopPanel.SuspendLayout()
        Me.CenterPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOverrideReason
        '
        Me.txtOverrideReason.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOverrideReason.Location = New System.Drawing.Point(10, 13)
        Me.txtOverrideReason.Multiline = True
        Me.txtOverrideReason.Name = "txtOverrideReason"
        Me.txtOverrideReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOverrideReason.Size = New System.Drawing.Size(314, 114)
        Me.txtOverrideReason.TabIndex = 7
        '
        'lblOverrideReason
        '
        Me.lblOverrideReason.AutoSize = True
        Me.lblOverrideReason.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOverrideReason.Location = New System.Drawing.Point(10, 0)
        Me.lblOverrideReason.Name = "lblOverrideReason"
        Me.lblOverrideReason.Size = New System.Drawing.Size(87, 13)
        Me.lblOverrideReason.TabIndex = 6
        Me.lblOverrideReason.Text = "Override &Reason"
        '
        'txtOverrideType
        '
        Me.txtOverrideType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOverrideType.Location = New System.Drawing.Point(107, 64)
        Me.txtOverrideType.Multiline = True
        Me.txtOverrideType.Name = "txtOverrideType"
        Me.txtOverrideType.ReadOnly = True
        Me.txtOverrideType.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOverrideType.Size = New System.Drawing.Size(215, 76)
        Me.txtOverrideType.TabIndex = 5
        Me.txtOverrideType.TabStop = False
        '
        'lblOverrideType
        '
        Me.lblOverrideType.AutoSize = True
        Me.lblOverrideType.Location = New System.Drawing.Point(12, 67)
        Me.lblOverrideType.Name = "lblOverrideType"
        Me.lblOverrideType.Size = New System.Drawing.Size(74, 13)
        Me.lblOverrideType.TabIndex = 4
        Me.lblOverrideType.Text = "Override &Type"
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserPassword.Location = New System.Drawing.Point(107, 38)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(215, 20)
        Me.txtUserPassword.TabIndex = 3
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(12, 41)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "&Password"
        '
        'txtUserLogin
        '
        Me.txtUserLogin.AcceptsReturn = True
        Me.txtUserLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserLogin.Location = New System.Drawing.Point(107, 12)
        Me.txtUserLogin.MaxLength = 50
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.Size = New System.Drawing.Size(215, 20)
        Me.txtUserLogin.TabIndex = 1
        '
        'lblUserCode
        '
        Me.lblUserCode.AutoSize = True
        Me.lblUserCode.Location = New System.Drawing.Point(12, 15)
        Me.lblUserCode.Name = "lblUserCode"
        Me.lblUserCode.Size = New System.Drawing.Size(33, 13)
        Me.lblUserCode.TabIndex = 0
        Me.lblUserCode.Text = "&Login"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 277)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(334, 35)
        Me.pnlBottom.TabIndex = 14
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(172, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(253, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.txtOverrideType)
        Me.TopPanel.Controls.Add(Me.lblUserCode)
        Me.TopPanel.Controls.Add(Me.txtUserLogin)
        Me.TopPanel.Controls.Add(Me.lblPassword)
        Me.TopPanel.Controls.Add(Me.lblOverrideType)
        Me.TopPanel.Controls.Add(Me.txtUserPassword)
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(334, 150)
        Me.TopPanel.TabIndex = 15
        '
        'CenterPanel
        '
        Me.CenterPanel.Controls.Add(Me.txtOverrideReason)
        Me.CenterPanel.Controls.Add(Me.lblOverrideReason)
        Me.CenterPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CenterPanel.Location = New System.Drawing.Point(0, 150)
        Me.CenterPanel.Name = "CenterPanel"
        Me.CenterPanel.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.CenterPanel.Size = New System.Drawing.Size(334, 127)
        Me.CenterPanel.TabIndex = 16
        '
        'frmOverride
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(334, 312)
        Me.Controls.Add(Me.CenterPanel)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.pnlBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(350, 350)
        Me.Name = "frmOverride"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supervisor Override"
        Me.pnlBottom.ResumeLayout(False)
        Me.TopPanel.ResumeLayout(False)
        Me.TopPanel.PerformLayout()
        Me.CenterPanel.ResumeLayout(False)
        Me.CenterPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtOverrideReason As System.Windows.Forms.TextBox
    Friend WithEvents lblOverrideReason As System.Windows.Forms.Label
    Friend WithEvents txtOverrideType As System.Windows.Forms.TextBox
    Friend WithEvents lblOverrideType As System.Windows.Forms.Label
    Friend WithEvents txtUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtUserLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblUserCode As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents CenterPanel As System.Windows.Forms.Panel
End Class
