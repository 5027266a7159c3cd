<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not cboConnection Is Nothing Then
            cboConnection.Items.Clear()
        End If
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.txtUserCode = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTaxYear = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboConnection = New System.Windows.Forms.ComboBox()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.chkWindowsAuth = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.pbLoginStatus = New System.Windows.Forms.ProgressBar()
        Me.lblLoginProgress = New System.Windows.Forms.Label()
        Me.btnEditDB = New System.Windows.Forms.Button()
        Me.lblPrerelease = New System.Windows.Forms.Label()
        Me.lblWhatsNew = New System.Windows.Forms.Label()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUserCode
        '
        Me.txtUserCode.Location = New System.Drawing.Point(360, 119)
        Me.txtUserCode.MaxLength = 50
        Me.txtUserCode.Name = "txtUserCode"
        Me.txtUserCode.Size = New System.Drawing.Size(164, 20)
        Me.txtUserCode.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(360, 145)
        Me.txtPassword.MaxLength = 255
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(164, 20)
        Me.txtPassword.TabIndex = 4
        '
        'btnLogin
        '
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.Location = New System.Drawing.Point(360, 221)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 9
        Me.btnLogin.Text = "&Log In"
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(449, 221)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(291, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "&User Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(291, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "&Password:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(215, 436)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Tax Year:"
        Me.Label3.Visible = False
        '
        'cboTaxYear
        '
        Me.cboTaxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxYear.FormattingEnabled = True
        Me.cboTaxYear.Items.AddRange(New Object() {"2004", "2005", "2006"})
        Me.cboTaxYear.Location = New System.Drawing.Point(293, 436)
        Me.cboTaxYear.Name = "cboTaxYear"
        Me.cboTaxYear.Size = New System.Drawing.Size(100, 21)
        Me.cboTaxYear.TabIndex = 7
        Me.cboTaxYear.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(291, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "&Database:"
        '
        'cboConnection
        '
        Me.cboConnection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConnection.DropDownWidth = 250
        Me.cboConnection.FormattingEnabled = True
        Me.cboConnection.Location = New System.Drawing.Point(360, 171)
        Me.cboConnection.Name = "cboConnection"
        Me.cboConnection.Size = New System.Drawing.Size(119, 21)
        Me.cboConnection.TabIndex = 6
        '
        'chkWindowsAuth
        '
        Me.chkWindowsAuth.AutoSize = True
        Me.chkWindowsAuth.BackColor = System.Drawing.Color.Transparent
        Me.chkWindowsAuth.Checked = True
        Me.chkWindowsAuth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWindowsAuth.Location = New System.Drawing.Point(363, 198)
        Me.chkWindowsAuth.Name = "chkWindowsAuth"
        Me.chkWindowsAuth.Size = New System.Drawing.Size(163, 17)
        Me.chkWindowsAuth.TabIndex = 8
        Me.chkWindowsAuth.Text = "Use Windows &Authentication"
        Me.chkWindowsAuth.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.lblCopyright)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 296)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(535, 24)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(457, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblCopyright
        '
        Me.lblCopyright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCopyright.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblCopyright.Location = New System.Drawing.Point(0, 0)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(535, 24)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "Copyright 20xx Northwind Systems.  All Rights Reserved."
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbLoginStatus
        '
        Me.pbLoginStatus.BackColor = System.Drawing.Color.White
        Me.pbLoginStatus.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.pbLoginStatus.Location = New System.Drawing.Point(14, 277)
        Me.pbLoginStatus.Name = "pbLoginStatus"
        Me.pbLoginStatus.Size = New System.Drawing.Size(509, 16)
        Me.pbLoginStatus.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbLoginStatus.TabIndex = 11
        Me.pbLoginStatus.Text = "[Formatted]"
        Me.pbLoginStatus.Visible = False
        '
        'lblLoginProgress
        '
        Me.lblLoginProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblLoginProgress.Location = New System.Drawing.Point(13, 261)
        Me.lblLoginProgress.Name = "lblLoginProgress"
        Me.lblLoginProgress.Size = New System.Drawing.Size(341, 13)
        Me.lblLoginProgress.TabIndex = 12
        '
        'btnEditDB
        '
        Me.btnEditDB.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEditDB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditDB.ForeColor = System.Drawing.Color.White
        Me.btnEditDB.Location = New System.Drawing.Point(485, 171)
        Me.btnEditDB.Name = "btnEditDB"
        Me.btnEditDB.Size = New System.Drawing.Size(39, 21)
        Me.btnEditDB.TabIndex = 7
        Me.btnEditDB.Text = "&Edit"
        Me.btnEditDB.UseVisualStyleBackColor = False
        '
        'lblPrerelease
        '
        Me.lblPrerelease.BackColor = System.Drawing.Color.Transparent
        Me.lblPrerelease.Font = New System.Drawing.Font("Century Schoolbook", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrerelease.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPrerelease.Location = New System.Drawing.Point(213, 33)
        Me.lblPrerelease.Name = "lblPrerelease"
        Me.lblPrerelease.Size = New System.Drawing.Size(313, 25)
        Me.lblPrerelease.TabIndex = 15
        Me.lblPrerelease.Text = "Pre-Release"
        Me.lblPrerelease.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPrerelease.Visible = False
        '
        'lblWhatsNew
        '
        Me.lblWhatsNew.BackColor = System.Drawing.Color.Transparent
        Me.lblWhatsNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWhatsNew.Font = New System.Drawing.Font("Century Schoolbook", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhatsNew.ForeColor = System.Drawing.Color.Blue
        Me.lblWhatsNew.Location = New System.Drawing.Point(439, 95)
        Me.lblWhatsNew.Name = "lblWhatsNew"
        Me.lblWhatsNew.Size = New System.Drawing.Size(85, 21)
        Me.lblWhatsNew.TabIndex = 16
        Me.lblWhatsNew.Text = "What's New"
        Me.lblWhatsNew.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmLogin
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.CourtLogin
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(535, 320)
        Me.Controls.Add(Me.lblWhatsNew)
        Me.Controls.Add(Me.lblPrerelease)
        Me.Controls.Add(Me.btnEditDB)
        Me.Controls.Add(Me.lblLoginProgress)
        Me.Controls.Add(Me.pbLoginStatus)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkWindowsAuth)
        Me.Controls.Add(Me.cboConnection)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboTaxYear)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserCode)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benchmark Log In"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUserCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTaxYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboConnection As System.Windows.Forms.ComboBox
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Protected Friend WithEvents chkWindowsAuth As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents pbLoginStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents lblLoginProgress As System.Windows.Forms.Label
    Friend WithEvents btnEditDB As System.Windows.Forms.Button
    Friend WithEvents lblPrerelease As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblWhatsNew As System.Windows.Forms.Label

End Class
