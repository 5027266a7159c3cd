<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.Description("Control that allows you to pick a database and server listing.")> _
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(ctlDBSettings), "DataBlueEdit.bmp")> _
Partial Public Class ctlDBSettings
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.cboDbType = New System.Windows.Forms.ComboBox
        Me.lblDbType = New System.Windows.Forms.Label
        Me.lblServer = New System.Windows.Forms.Label
        Me.lblDb = New System.Windows.Forms.Label
        Me.lblUsername = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.cbUseNtAuth = New System.Windows.Forms.CheckBox
        Me.cboServer = New System.Windows.Forms.ComboBox
        Me.cboDatabase = New System.Windows.Forms.ComboBox
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.lblHost = New System.Windows.Forms.Label
        Me.txtProtocol = New System.Windows.Forms.TextBox
        Me.txtService = New System.Windows.Forms.TextBox
        Me.lblProtocol = New System.Windows.Forms.Label
        Me.lblService = New System.Windows.Forms.Label
        Me.chPooling = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cboDbType
        '
        Me.cboDbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDbType.FormattingEnabled = True
        Me.cboDbType.Location = New System.Drawing.Point(98, 10)
        Me.cboDbType.Name = "cboDbType"
        Me.cboDbType.Size = New System.Drawing.Size(193, 21)
        Me.cboDbType.TabIndex = 0
        '
        'lblDbType
        '
        Me.lblDbType.AutoSize = True
        Me.lblDbType.Location = New System.Drawing.Point(12, 13)
        Me.lblDbType.Name = "lblDbType"
        Me.lblDbType.Size = New System.Drawing.Size(83, 13)
        Me.lblDbType.TabIndex = 1
        Me.lblDbType.Text = "Database &Type:"
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Location = New System.Drawing.Point(54, 43)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(41, 13)
        Me.lblServer.TabIndex = 2
        Me.lblServer.Text = "&Server:"
        '
        'lblDb
        '
        Me.lblDb.AutoSize = True
        Me.lblDb.Location = New System.Drawing.Point(39, 69)
        Me.lblDb.Name = "lblDb"
        Me.lblDb.Size = New System.Drawing.Size(56, 13)
        Me.lblDb.TabIndex = 5
        Me.lblDb.Text = "&Database:"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(37, 97)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(58, 13)
        Me.lblUsername.TabIndex = 6
        Me.lblUsername.Text = "&Username:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(98, 94)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(193, 20)
        Me.txtUsername.TabIndex = 7
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(98, 123)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(193, 20)
        Me.txtPassword.TabIndex = 9
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(39, 126)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 8
        Me.lblPassword.Text = "&Password:"
        '
        'cbUseNtAuth
        '
        Me.cbUseNtAuth.AutoSize = True
        Me.cbUseNtAuth.Location = New System.Drawing.Point(98, 149)
        Me.cbUseNtAuth.Name = "cbUseNtAuth"
        Me.cbUseNtAuth.Size = New System.Drawing.Size(200, 17)
        Me.cbUseNtAuth.TabIndex = 10
        Me.cbUseNtAuth.Text = "Use &NT Authentication (MSSQL only)"
        Me.cbUseNtAuth.UseVisualStyleBackColor = True
        '
        'cboServer
        '
        Me.cboServer.FormattingEnabled = True
        Me.cboServer.Location = New System.Drawing.Point(98, 40)
        Me.cboServer.Name = "cboServer"
        Me.cboServer.Size = New System.Drawing.Size(193, 21)
        Me.cboServer.TabIndex = 11
        '
        'cboDatabase
        '
        Me.cboDatabase.FormattingEnabled = True
        Me.cboDatabase.Location = New System.Drawing.Point(98, 66)
        Me.cboDatabase.Name = "cboDatabase"
        Me.cboDatabase.Size = New System.Drawing.Size(193, 21)
        Me.cboDatabase.TabIndex = 12
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(97, 171)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(193, 20)
        Me.txtHost.TabIndex = 14
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Location = New System.Drawing.Point(63, 171)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(32, 13)
        Me.lblHost.TabIndex = 13
        Me.lblHost.Text = "&Host:"
        '
        'txtProtocol
        '
        Me.txtProtocol.Location = New System.Drawing.Point(97, 197)
        Me.txtProtocol.Name = "txtProtocol"
        Me.txtProtocol.Size = New System.Drawing.Size(193, 20)
        Me.txtProtocol.TabIndex = 15
        '
        'txtService
        '
        Me.txtService.Location = New System.Drawing.Point(97, 223)
        Me.txtService.Name = "txtService"
        Me.txtService.Size = New System.Drawing.Size(193, 20)
        Me.txtService.TabIndex = 16
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(46, 197)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(49, 13)
        Me.lblProtocol.TabIndex = 17
        Me.lblProtocol.Text = "&Protocol:"
        '
        'lblService
        '
        Me.lblService.AutoSize = True
        Me.lblService.Location = New System.Drawing.Point(49, 223)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(46, 13)
        Me.lblService.TabIndex = 18
        Me.lblService.Text = "Ser&vice:"
        '
        'chPooling
        '
        Me.chPooling.AutoSize = True
        Me.chPooling.Location = New System.Drawing.Point(97, 249)
        Me.chPooling.Name = "chPooling"
        Me.chPooling.Size = New System.Drawing.Size(81, 17)
        Me.chPooling.TabIndex = 19
        Me.chPooling.Text = "Use Pooling"
        Me.chPooling.UseVisualStyleBackColor = True
        '
        'ctlDBSettings
        '
        Me.AccessibleDescription = "Database Settings Control"
        Me.AccessibleName = "DatabaseSettingsControl"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chPooling)
        Me.Controls.Add(Me.lblService)
        Me.Controls.Add(Me.lblProtocol)
        Me.Controls.Add(Me.txtService)
        Me.Controls.Add(Me.txtProtocol)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.cboDatabase)
        Me.Controls.Add(Me.cboServer)
        Me.Controls.Add(Me.cbUseNtAuth)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.lblDb)
        Me.Controls.Add(Me.lblServer)
        Me.Controls.Add(Me.lblDbType)
        Me.Controls.Add(Me.cboDbType)
        Me.Name = "ctlDBSettings"
        Me.Size = New System.Drawing.Size(309, 294)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboDbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDbType As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents lblDb As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents cbUseNtAuth As System.Windows.Forms.CheckBox
    Friend WithEvents cboServer As System.Windows.Forms.ComboBox
    Friend WithEvents cboDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents txtProtocol As System.Windows.Forms.TextBox
    Friend WithEvents txtService As System.Windows.Forms.TextBox
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents lblService As System.Windows.Forms.Label
    Friend WithEvents chPooling As System.Windows.Forms.CheckBox
End Class
