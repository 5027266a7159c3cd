<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlEditFENRIZAAppSettings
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
        Me.lbSettingItems = New System.Windows.Forms.ListBox()
        Me.gbConnections = New System.Windows.Forms.GroupBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.radDirect = New System.Windows.Forms.RadioButton()
        Me.lblType = New System.Windows.Forms.Label()
        Me.radRemoting = New System.Windows.Forms.RadioButton()
        Me.grpDBSettings = New System.Windows.Forms.GroupBox()
        Me.grpRemotingSettings = New System.Windows.Forms.GroupBox()
        Me.txtRemoteURL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSettingsGroup = New System.Windows.Forms.Label()
        Me.txtSettingGroup = New System.Windows.Forms.TextBox()
        Me.grpSettings = New System.Windows.Forms.GroupBox()
        Me.EncryptedCheckBox = New System.Windows.Forms.CheckBox()
        Me.CtlDBSettings1 = New FENRIZA.DradaNo.ctlDBSettings()
        Me.gbConnections.SuspendLayout()
        Me.grpDBSettings.SuspendLayout()
        Me.grpRemotingSettings.SuspendLayout()
        Me.grpSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbSettingItems
        '
        Me.lbSettingItems.FormattingEnabled = True
        Me.lbSettingItems.Location = New System.Drawing.Point(6, 19)
        Me.lbSettingItems.Name = "lbSettingItems"
        Me.lbSettingItems.Size = New System.Drawing.Size(150, 173)
        Me.lbSettingItems.TabIndex = 0
        '
        'gbConnections
        '
        Me.gbConnections.Controls.Add(Me.btnDelete)
        Me.gbConnections.Controls.Add(Me.btnAddNew)
        Me.gbConnections.Controls.Add(Me.btnDown)
        Me.gbConnections.Controls.Add(Me.btnUp)
        Me.gbConnections.Controls.Add(Me.lbSettingItems)
        Me.gbConnections.Location = New System.Drawing.Point(3, 3)
        Me.gbConnections.Name = "gbConnections"
        Me.gbConnections.Size = New System.Drawing.Size(216, 199)
        Me.gbConnections.TabIndex = 1
        Me.gbConnections.TabStop = False
        Me.gbConnections.Text = "&Connections"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(163, 134)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(46, 23)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "D&elete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(162, 105)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(47, 23)
        Me.btnAddNew.TabIndex = 3
        Me.btnAddNew.Text = "&Add"
        Me.btnAddNew.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(162, 48)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(47, 23)
        Me.btnDown.TabIndex = 2
        Me.btnDown.Text = "&Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(162, 19)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(47, 23)
        Me.btnUp.TabIndex = 1
        Me.btnUp.Text = "&Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(6, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "&Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(50, 13)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(276, 20)
        Me.txtName.TabIndex = 3
        '
        'radDirect
        '
        Me.radDirect.AutoSize = True
        Me.radDirect.Location = New System.Drawing.Point(50, 40)
        Me.radDirect.Name = "radDirect"
        Me.radDirect.Size = New System.Drawing.Size(96, 17)
        Me.radDirect.TabIndex = 4
        Me.radDirect.TabStop = True
        Me.radDirect.Text = "&Direct Connect"
        Me.radDirect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radDirect.UseVisualStyleBackColor = True
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(6, 42)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(34, 13)
        Me.lblType.TabIndex = 5
        Me.lblType.Text = "Type:"
        '
        'radRemoting
        '
        Me.radRemoting.AutoSize = True
        Me.radRemoting.Location = New System.Drawing.Point(152, 38)
        Me.radRemoting.Name = "radRemoting"
        Me.radRemoting.Size = New System.Drawing.Size(70, 17)
        Me.radRemoting.TabIndex = 6
        Me.radRemoting.TabStop = True
        Me.radRemoting.Text = "R&emoting"
        Me.radRemoting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radRemoting.UseVisualStyleBackColor = True
        '
        'grpDBSettings
        '
        Me.grpDBSettings.Controls.Add(Me.CtlDBSettings1)
        Me.grpDBSettings.Location = New System.Drawing.Point(9, 86)
        Me.grpDBSettings.Name = "grpDBSettings"
        Me.grpDBSettings.Size = New System.Drawing.Size(317, 308)
        Me.grpDBSettings.TabIndex = 8
        Me.grpDBSettings.TabStop = False
        Me.grpDBSettings.Text = "Database &Settings"
        '
        'grpRemotingSettings
        '
        Me.grpRemotingSettings.Controls.Add(Me.txtRemoteURL)
        Me.grpRemotingSettings.Controls.Add(Me.Label1)
        Me.grpRemotingSettings.Location = New System.Drawing.Point(9, 86)
        Me.grpRemotingSettings.Name = "grpRemotingSettings"
        Me.grpRemotingSettings.Size = New System.Drawing.Size(317, 102)
        Me.grpRemotingSettings.TabIndex = 9
        Me.grpRemotingSettings.TabStop = False
        Me.grpRemotingSettings.Text = "&Remoting Settings"
        Me.grpRemotingSettings.Visible = False
        '
        'txtRemoteURL
        '
        Me.txtRemoteURL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtRemoteURL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtRemoteURL.Location = New System.Drawing.Point(9, 32)
        Me.txtRemoteURL.Name = "txtRemoteURL"
        Me.txtRemoteURL.Size = New System.Drawing.Size(302, 20)
        Me.txtRemoteURL.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Remoting Ur&l:"
        '
        'lblSettingsGroup
        '
        Me.lblSettingsGroup.AutoSize = True
        Me.lblSettingsGroup.Location = New System.Drawing.Point(6, 63)
        Me.lblSettingsGroup.Name = "lblSettingsGroup"
        Me.lblSettingsGroup.Size = New System.Drawing.Size(78, 13)
        Me.lblSettingsGroup.TabIndex = 10
        Me.lblSettingsGroup.Text = "Settting Group:"
        '
        'txtSettingGroup
        '
        Me.txtSettingGroup.Location = New System.Drawing.Point(90, 60)
        Me.txtSettingGroup.Name = "txtSettingGroup"
        Me.txtSettingGroup.Size = New System.Drawing.Size(236, 20)
        Me.txtSettingGroup.TabIndex = 11
        '
        'grpSettings
        '
        Me.grpSettings.Controls.Add(Me.EncryptedCheckBox)
        Me.grpSettings.Controls.Add(Me.grpDBSettings)
        Me.grpSettings.Controls.Add(Me.lblName)
        Me.grpSettings.Controls.Add(Me.txtSettingGroup)
        Me.grpSettings.Controls.Add(Me.txtName)
        Me.grpSettings.Controls.Add(Me.lblSettingsGroup)
        Me.grpSettings.Controls.Add(Me.radDirect)
        Me.grpSettings.Controls.Add(Me.grpRemotingSettings)
        Me.grpSettings.Controls.Add(Me.lblType)
        Me.grpSettings.Controls.Add(Me.radRemoting)
        Me.grpSettings.Location = New System.Drawing.Point(225, 4)
        Me.grpSettings.Name = "grpSettings"
        Me.grpSettings.Size = New System.Drawing.Size(336, 403)
        Me.grpSettings.TabIndex = 12
        Me.grpSettings.TabStop = False
        Me.grpSettings.Text = "Setting"
        '
        'EncryptedCheckBox
        '
        Me.EncryptedCheckBox.AutoSize = True
        Me.EncryptedCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EncryptedCheckBox.Location = New System.Drawing.Point(246, 38)
        Me.EncryptedCheckBox.Name = "EncryptedCheckBox"
        Me.EncryptedCheckBox.Size = New System.Drawing.Size(77, 17)
        Me.EncryptedCheckBox.TabIndex = 12
        Me.EncryptedCheckBox.Text = "Encrypted:"
        Me.EncryptedCheckBox.UseVisualStyleBackColor = True
        '
        'CtlDBSettings1
        '
        Me.CtlDBSettings1.AccessibleDescription = "Database Settings Control"
        Me.CtlDBSettings1.AccessibleName = "DatabaseSettingsControl"
        Me.CtlDBSettings1.DBSettings = Nothing
        Me.CtlDBSettings1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDBSettings1.Location = New System.Drawing.Point(3, 16)
        Me.CtlDBSettings1.LockDBType = True
        Me.CtlDBSettings1.Name = "CtlDBSettings1"
        Me.CtlDBSettings1.Size = New System.Drawing.Size(311, 289)
        Me.CtlDBSettings1.TabIndex = 7
        '
        'ctlEditFENRIZAAppSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpSettings)
        Me.Controls.Add(Me.gbConnections)
        Me.Name = "ctlEditFENRIZAAppSettings"
        Me.Size = New System.Drawing.Size(571, 416)
        Me.gbConnections.ResumeLayout(False)
        Me.grpDBSettings.ResumeLayout(False)
        Me.grpRemotingSettings.ResumeLayout(False)
        Me.grpRemotingSettings.PerformLayout()
        Me.grpSettings.ResumeLayout(False)
        Me.grpSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbSettingItems As System.Windows.Forms.ListBox
    Friend WithEvents gbConnections As System.Windows.Forms.GroupBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents radDirect As System.Windows.Forms.RadioButton
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents radRemoting As System.Windows.Forms.RadioButton
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents CtlDBSettings1 As ctlDBSettings
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents grpDBSettings As System.Windows.Forms.GroupBox
    Friend WithEvents grpRemotingSettings As System.Windows.Forms.GroupBox
    Friend WithEvents txtRemoteURL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSettingsGroup As System.Windows.Forms.Label
    Friend WithEvents txtSettingGroup As System.Windows.Forms.TextBox
    Friend WithEvents grpSettings As System.Windows.Forms.GroupBox
    Friend WithEvents EncryptedCheckBox As System.Windows.Forms.CheckBox

End Class
