<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverrideRights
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOverrideRights))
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
        Me.lblRight = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOverrideReason
        '
        Me.txtOverrideReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOverrideReason.Location = New System.Drawing.Point(7, 193)
        Me.txtOverrideReason.Multiline = True
        Me.txtOverrideReason.Name = "txtOverrideReason"
        Me.txtOverrideReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOverrideReason.Size = New System.Drawing.Size(284, 118)
        Me.txtOverrideReason.TabIndex = 7
        '
        'lblOverrideReason
        '
        Me.lblOverrideReason.AutoSize = True
        Me.lblOverrideReason.Location = New System.Drawing.Point(12, 177)
        Me.lblOverrideReason.Name = "lblOverrideReason"
        Me.lblOverrideReason.Size = New System.Drawing.Size(44, 13)
        Me.lblOverrideReason.TabIndex = 6
        Me.lblOverrideReason.Text = "&Reason"
        '
        'txtOverrideType
        '
        Me.txtOverrideType.Location = New System.Drawing.Point(83, 98)
        Me.txtOverrideType.Multiline = True
        Me.txtOverrideType.Name = "txtOverrideType"
        Me.txtOverrideType.ReadOnly = True
        Me.txtOverrideType.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOverrideType.Size = New System.Drawing.Size(188, 76)
        Me.txtOverrideType.TabIndex = 5
        Me.txtOverrideType.TabStop = False
        '
        'lblOverrideType
        '
        Me.lblOverrideType.AutoSize = True
        Me.lblOverrideType.Location = New System.Drawing.Point(4, 101)
        Me.lblOverrideType.Name = "lblOverrideType"
        Me.lblOverrideType.Size = New System.Drawing.Size(34, 13)
        Me.lblOverrideType.TabIndex = 4
        Me.lblOverrideType.Text = " &Type"
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Location = New System.Drawing.Point(83, 29)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(188, 20)
        Me.txtUserPassword.TabIndex = 3
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(4, 32)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "&Password"
        '
        'txtUserLogin
        '
        Me.txtUserLogin.AcceptsReturn = True
        Me.txtUserLogin.Location = New System.Drawing.Point(83, 3)
        Me.txtUserLogin.MaxLength = 50
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.Size = New System.Drawing.Size(188, 20)
        Me.txtUserLogin.TabIndex = 1
        '
        'lblUserCode
        '
        Me.lblUserCode.AutoSize = True
        Me.lblUserCode.Location = New System.Drawing.Point(4, 6)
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
        Me.pnlBottom.Location = New System.Drawing.Point(0, 319)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(298, 35)
        Me.pnlBottom.TabIndex = 14
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(136, 6)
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
        Me.btnCancel.Location = New System.Drawing.Point(217, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblRight
        '
        Me.lblRight.AutoSize = True
        Me.lblRight.Location = New System.Drawing.Point(80, 52)
        Me.lblRight.Name = "lblRight"
        Me.lblRight.Size = New System.Drawing.Size(194, 13)
        Me.lblRight.TabIndex = 15
        Me.lblRight.Text = "(Enter a Login/Password with Rights to:"
        '
        'frmOverrideRights
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(298, 354)
        Me.Controls.Add(Me.lblRight)
        Me.Controls.Add(Me.txtOverrideReason)
        Me.Controls.Add(Me.lblOverrideReason)
        Me.Controls.Add(Me.txtOverrideType)
        Me.Controls.Add(Me.lblOverrideType)
        Me.Controls.Add(Me.txtUserPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUserLogin)
        Me.Controls.Add(Me.lblUserCode)
        Me.Controls.Add(Me.pnlBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOverrideRights"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Insufficient Rights"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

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
    Friend WithEvents lblRight As System.Windows.Forms.Label
End Class
