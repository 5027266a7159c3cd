<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.LoginButton = New System.Windows.Forms.Button()
        Me.UserCodeTextBox = New System.Windows.Forms.TextBox()
        Me.UserCodeLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ConnectionLabel = New System.Windows.Forms.Label()
        Me.ConnectionComboBox = New System.Windows.Forms.ComboBox()
        Me.EditDBButton = New System.Windows.Forms.Button()
        Me.CancButton = New System.Windows.Forms.Button()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.WindowsAuthCheckBox = New System.Windows.Forms.CheckBox()
        Me.LoginStatusProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lblPrerelease = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.LoginProgressLabel = New System.Windows.Forms.Label()
        Me.ByPassButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LoginButton
        '
        Me.LoginButton.Location = New System.Drawing.Point(357, 214)
        Me.LoginButton.Name = "LoginButton"
        Me.LoginButton.Size = New System.Drawing.Size(75, 23)
        Me.LoginButton.TabIndex = 6
        Me.LoginButton.Text = "&Login"
        Me.LoginButton.UseVisualStyleBackColor = True
        '
        'UserCodeTextBox
        '
        Me.UserCodeTextBox.Location = New System.Drawing.Point(371, 112)
        Me.UserCodeTextBox.Name = "UserCodeTextBox"
        Me.UserCodeTextBox.Size = New System.Drawing.Size(142, 20)
        Me.UserCodeTextBox.TabIndex = 1
        '
        'UserCodeLabel
        '
        Me.UserCodeLabel.AutoSize = True
        Me.UserCodeLabel.Location = New System.Drawing.Point(302, 115)
        Me.UserCodeLabel.Name = "UserCodeLabel"
        Me.UserCodeLabel.Size = New System.Drawing.Size(63, 13)
        Me.UserCodeLabel.TabIndex = 20
        Me.UserCodeLabel.Text = "&User Name:"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(302, 141)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(56, 13)
        Me.PasswordLabel.TabIndex = 21
        Me.PasswordLabel.Text = "&Password:"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(371, 138)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(142, 20)
        Me.PasswordTextBox.TabIndex = 2
        '
        'ConnectionLabel
        '
        Me.ConnectionLabel.AutoSize = True
        Me.ConnectionLabel.Location = New System.Drawing.Point(302, 167)
        Me.ConnectionLabel.Name = "ConnectionLabel"
        Me.ConnectionLabel.Size = New System.Drawing.Size(56, 13)
        Me.ConnectionLabel.TabIndex = 22
        Me.ConnectionLabel.Text = "&Database:"
        '
        'ConnectionComboBox
        '
        Me.ConnectionComboBox.FormattingEnabled = True
        Me.ConnectionComboBox.Location = New System.Drawing.Point(371, 164)
        Me.ConnectionComboBox.Name = "ConnectionComboBox"
        Me.ConnectionComboBox.Size = New System.Drawing.Size(97, 21)
        Me.ConnectionComboBox.TabIndex = 3
        '
        'EditDBButton
        '
        Me.EditDBButton.Location = New System.Drawing.Point(474, 164)
        Me.EditDBButton.Name = "EditDBButton"
        Me.EditDBButton.Size = New System.Drawing.Size(39, 21)
        Me.EditDBButton.TabIndex = 4
        Me.EditDBButton.Text = "&Edit"
        Me.EditDBButton.UseVisualStyleBackColor = True
        Me.EditDBButton.Visible = False
        '
        'CancButton
        '
        Me.CancButton.Location = New System.Drawing.Point(438, 214)
        Me.CancButton.Name = "CancButton"
        Me.CancButton.Size = New System.Drawing.Size(75, 23)
        Me.CancButton.TabIndex = 7
        Me.CancButton.Text = "&Cancel"
        Me.CancButton.UseVisualStyleBackColor = True
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CopyrightLabel.Location = New System.Drawing.Point(0, 281)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(525, 29)
        Me.CopyrightLabel.TabIndex = 9
        Me.CopyrightLabel.Text = "Copyright 20xx Contoso Ltd.  All Rights Reserved."
        Me.CopyrightLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WindowsAuthCheckBox
        '
        Me.WindowsAuthCheckBox.AutoSize = True
        Me.WindowsAuthCheckBox.Location = New System.Drawing.Point(350, 191)
        Me.WindowsAuthCheckBox.Name = "WindowsAuthCheckBox"
        Me.WindowsAuthCheckBox.Size = New System.Drawing.Size(163, 17)
        Me.WindowsAuthCheckBox.TabIndex = 5
        Me.WindowsAuthCheckBox.Text = "Use Windows Authentication"
        Me.WindowsAuthCheckBox.UseVisualStyleBackColor = True
        '
        'LoginStatusProgressBar
        '
        Me.LoginStatusProgressBar.Location = New System.Drawing.Point(7, 262)
        Me.LoginStatusProgressBar.Name = "LoginStatusProgressBar"
        Me.LoginStatusProgressBar.Size = New System.Drawing.Size(509, 16)
        Me.LoginStatusProgressBar.TabIndex = 8
        Me.LoginStatusProgressBar.Visible = False
        '
        'lblPrerelease
        '
        Me.lblPrerelease.BackColor = System.Drawing.Color.Transparent
        Me.lblPrerelease.Font = New System.Drawing.Font("Century Schoolbook", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrerelease.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPrerelease.Location = New System.Drawing.Point(200, 48)
        Me.lblPrerelease.Name = "lblPrerelease"
        Me.lblPrerelease.Size = New System.Drawing.Size(313, 25)
        Me.lblPrerelease.TabIndex = 16
        Me.lblPrerelease.Text = "Pre-Release"
        Me.lblPrerelease.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPrerelease.Visible = False
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Location = New System.Drawing.Point(371, 112)
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(142, 20)
        Me.UserNameTextBox.TabIndex = 1
        '
        'LoginProgressLabel
        '
        Me.LoginProgressLabel.BackColor = System.Drawing.Color.Transparent
        Me.LoginProgressLabel.Location = New System.Drawing.Point(7, 240)
        Me.LoginProgressLabel.Name = "LoginProgressLabel"
        Me.LoginProgressLabel.Size = New System.Drawing.Size(509, 19)
        Me.LoginProgressLabel.TabIndex = 23
        Me.LoginProgressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ByPassButton
        '
        Me.ByPassButton.Location = New System.Drawing.Point(276, 214)
        Me.ByPassButton.Name = "ByPassButton"
        Me.ByPassButton.Size = New System.Drawing.Size(75, 23)
        Me.ByPassButton.TabIndex = 24
        Me.ByPassButton.Text = "ByPass"
        Me.ByPassButton.UseVisualStyleBackColor = True
        Me.ByPassButton.Visible = False
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(525, 310)
        Me.Controls.Add(Me.ByPassButton)
        Me.Controls.Add(Me.LoginProgressLabel)
        Me.Controls.Add(Me.lblPrerelease)
        Me.Controls.Add(Me.LoginStatusProgressBar)
        Me.Controls.Add(Me.WindowsAuthCheckBox)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.CancButton)
        Me.Controls.Add(Me.EditDBButton)
        Me.Controls.Add(Me.ConnectionComboBox)
        Me.Controls.Add(Me.ConnectionLabel)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UserCodeLabel)
        Me.Controls.Add(Me.UserCodeTextBox)
        Me.Controls.Add(Me.LoginButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(541, 348)
        Me.MinimumSize = New System.Drawing.Size(541, 348)
        Me.Name = "frmLogin"
        Me.Text = "Citation Scan Transmitter Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LoginButton As System.Windows.Forms.Button
    Friend WithEvents UserCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserCodeLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectionLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EditDBButton As System.Windows.Forms.Button
    Friend WithEvents CancButton As System.Windows.Forms.Button
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents WindowsAuthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LoginStatusProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPrerelease As System.Windows.Forms.Label
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoginProgressLabel As System.Windows.Forms.Label
    Friend WithEvents ByPassButton As System.Windows.Forms.Button
End Class
