<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyUserInfo
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fenriZaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.ugbPartyUser = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnEditPartyUser = New System.Windows.Forms.Panel()
        Me.btnSetPasswordSecurity = New System.Windows.Forms.Button()
        Me.btnExpirePassword = New System.Windows.Forms.Button()
        Me.lblCountLogin = New System.Windows.Forms.Label()
        Me.btnResetPassword = New System.Windows.Forms.Button()
        Me.lblLoginCount = New System.Windows.Forms.Label()
        Me.pttRole = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblRole = New System.Windows.Forms.Label()
        Me.chkLoginActive = New System.Windows.Forms.CheckBox()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.lblLogin = New System.Windows.Forms.Label()
        CType(Me.ugbPartyUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyUser.SuspendLayout()
        Me.btnEditPartyUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'fenriZaClassAssigner1
        '
        Me.fenriZaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.fenriZaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ugbPartyUser
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugbPartyUser.Appearance = Appearance1
        Me.ugbPartyUser.Controls.Add(Me.btnEditPartyUser)
        Me.ugbPartyUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbPartyUser.Location = New System.Drawing.Point(0, 0)
        Me.ugbPartyUser.Name = "ugbPartyUser"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ugbPartyUser, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ugbPartyUser, "")
        Me.ugbPartyUser.Size = New System.Drawing.Size(529, 142)
        Me.ugbPartyUser.TabIndex = 0
        Me.ugbPartyUser.Text = "User Information"
        Me.ugbPartyUser.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'btnEditPartyUser
        '
        Me.btnEditPartyUser.Controls.Add(Me.btnSetPasswordSecurity)
        Me.btnEditPartyUser.Controls.Add(Me.btnExpirePassword)
        Me.btnEditPartyUser.Controls.Add(Me.lblCountLogin)
        Me.btnEditPartyUser.Controls.Add(Me.btnResetPassword)
        Me.btnEditPartyUser.Controls.Add(Me.lblLoginCount)
        Me.btnEditPartyUser.Controls.Add(Me.pttRole)
        Me.btnEditPartyUser.Controls.Add(Me.lblRole)
        Me.btnEditPartyUser.Controls.Add(Me.chkLoginActive)
        Me.btnEditPartyUser.Controls.Add(Me.txtLogin)
        Me.btnEditPartyUser.Controls.Add(Me.lblLogin)
        Me.btnEditPartyUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditPartyUser.Location = New System.Drawing.Point(2, 18)
        Me.btnEditPartyUser.Name = "btnEditPartyUser"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnEditPartyUser, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnEditPartyUser, "")
        Me.btnEditPartyUser.Size = New System.Drawing.Size(525, 122)
        Me.btnEditPartyUser.TabIndex = 0
        '
        'btnSetPasswordSecurity
        '
        Me.btnSetPasswordSecurity.Location = New System.Drawing.Point(414, 8)
        Me.btnSetPasswordSecurity.Name = "btnSetPasswordSecurity"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnSetPasswordSecurity, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnSetPasswordSecurity, Nothing)
        Me.btnSetPasswordSecurity.Size = New System.Drawing.Size(101, 23)
        Me.btnSetPasswordSecurity.TabIndex = 10
        Me.btnSetPasswordSecurity.Text = "Secure Password"
        Me.btnSetPasswordSecurity.UseVisualStyleBackColor = True
        '
        'btnExpirePassword
        '
        Me.btnExpirePassword.Location = New System.Drawing.Point(414, 40)
        Me.btnExpirePassword.Name = "btnExpirePassword"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnExpirePassword, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnExpirePassword, Nothing)
        Me.btnExpirePassword.Size = New System.Drawing.Size(101, 23)
        Me.btnExpirePassword.TabIndex = 9
        Me.btnExpirePassword.Text = "Expire Password"
        Me.btnExpirePassword.UseVisualStyleBackColor = True
        '
        'lblCountLogin
        '
        Me.lblCountLogin.AutoSize = True
        Me.lblCountLogin.Location = New System.Drawing.Point(346, 46)
        Me.lblCountLogin.Name = "lblCountLogin"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblCountLogin, "UserLoginCount")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblCountLogin, "Party")
        Me.lblCountLogin.Size = New System.Drawing.Size(41, 13)
        Me.lblCountLogin.TabIndex = 8
        Me.lblCountLogin.Text = "(Count)"
        '
        'btnResetPassword
        '
        Me.btnResetPassword.Location = New System.Drawing.Point(20, 78)
        Me.btnResetPassword.Name = "btnResetPassword"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnResetPassword, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnResetPassword, "")
        Me.btnResetPassword.Size = New System.Drawing.Size(140, 23)
        Me.btnResetPassword.TabIndex = 7
        Me.btnResetPassword.Text = "Reset &Password"
        Me.btnResetPassword.UseVisualStyleBackColor = True
        '
        'lblLoginCount
        '
        Me.lblLoginCount.AutoSize = True
        Me.lblLoginCount.Location = New System.Drawing.Point(273, 46)
        Me.lblLoginCount.Name = "lblLoginCount"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblLoginCount, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblLoginCount, "")
        Me.lblLoginCount.Size = New System.Drawing.Size(67, 13)
        Me.lblLoginCount.TabIndex = 5
        Me.lblLoginCount.Text = "Login Count:"
        '
        'pttRole
        '
        Me.pttRole.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttRole.DisplayClassObject = Nothing
        Me.pttRole.Location = New System.Drawing.Point(59, 43)
        Me.pttRole.Name = "pttRole"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttRole, "UserRoleID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttRole, "Party")
        Me.pttRole.FENRIZADisplayClass = "G.Roles"
        Me.pttRole.FENRIZADisplayMember = "RoleName"
        Me.pttRole.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.ctInteger
        Me.pttRole.FENRIZAFilter.Field = Nothing
        Me.pttRole.FENRIZAFilter.Value = Nothing
        Me.pttRole.FENRIZAValueMember = "RoleID"
        Me.pttRole.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttRole.Size = New System.Drawing.Size(175, 20)
        Me.pttRole.TabIndex = 4
        Me.pttRole.Value = ""
        '
        'lblRole
        '
        Me.lblRole.AutoSize = True
        Me.lblRole.Location = New System.Drawing.Point(17, 46)
        Me.lblRole.Name = "lblRole"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblRole, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblRole, "")
        Me.lblRole.Size = New System.Drawing.Size(32, 13)
        Me.lblRole.TabIndex = 3
        Me.lblRole.Text = "&Role:"
        '
        'chkLoginActive
        '
        Me.chkLoginActive.AutoSize = True
        Me.chkLoginActive.Location = New System.Drawing.Point(276, 14)
        Me.chkLoginActive.Name = "chkLoginActive"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkLoginActive, "UserActive")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkLoginActive, "Party")
        Me.chkLoginActive.Size = New System.Drawing.Size(85, 17)
        Me.chkLoginActive.TabIndex = 2
        Me.chkLoginActive.Text = "Login &Active"
        Me.chkLoginActive.UseVisualStyleBackColor = True
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(59, 11)
        Me.txtLogin.Name = "txtLogin"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtLogin, "UserLogin")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtLogin, "Party")
        Me.txtLogin.Size = New System.Drawing.Size(175, 20)
        Me.txtLogin.TabIndex = 1
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Location = New System.Drawing.Point(17, 14)
        Me.lblLogin.Name = "lblLogin"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblLogin, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblLogin, "")
        Me.lblLogin.Size = New System.Drawing.Size(36, 13)
        Me.lblLogin.TabIndex = 0
        Me.lblLogin.Text = "&Login:"
        '
        'ucPartyUserInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ugbPartyUser)
        Me.Name = "ucPartyUserInfo"
        Me.Size = New System.Drawing.Size(529, 142)
        CType(Me.ugbPartyUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyUser.ResumeLayout(False)
        Me.btnEditPartyUser.ResumeLayout(False)
        Me.btnEditPartyUser.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fenriZaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents ugbPartyUser As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnEditPartyUser As Panel
    Friend WithEvents lblRole As Label
    Friend WithEvents chkLoginActive As CheckBox
    Friend WithEvents txtLogin As TextBox
    Friend WithEvents lblLogin As Label
    Friend WithEvents btnResetPassword As Button
    Friend WithEvents lblLoginCount As Label
    Friend WithEvents pttRole As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Friend WithEvents lblCountLogin As Label
    Friend WithEvents btnExpirePassword As Button
    Friend WithEvents btnSetPasswordSecurity As Button
End Class
