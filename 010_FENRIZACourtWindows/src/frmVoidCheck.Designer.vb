<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVoidCheck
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.ugbActions = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlUnvoid = New System.Windows.Forms.Panel
        Me.chkUnVoid = New System.Windows.Forms.CheckBox
        Me.pnlReissue = New System.Windows.Forms.Panel
        Me.chkReIssue = New System.Windows.Forms.CheckBox
        Me.pnlVoid = New System.Windows.Forms.Panel
        Me.chkVoid = New System.Windows.Forms.CheckBox
        Me.ugbCheckInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btnSearchParty = New System.Windows.Forms.Button
        Me.btnChangeRemittance = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.txtState = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtCheckName = New System.Windows.Forms.TextBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblCheckName = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCheckNumber = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        CType(Me.ugbActions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbActions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlUnvoid.SuspendLayout()
        Me.pnlReissue.SuspendLayout()
        Me.pnlVoid.SuspendLayout()
        CType(Me.ugbCheckInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCheckInfo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.ugbActions)
        Me.pnlBase.Controls.Add(Me.ugbCheckInfo)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(591, 345)
        Me.pnlBase.TabIndex = 0
        '
        'ugbActions
        '
        Me.ugbActions.Controls.Add(Me.Panel1)
        Me.ugbActions.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbActions.HeaderAppearance = Appearance1
        Me.ugbActions.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbActions.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbActions.Location = New System.Drawing.Point(0, 156)
        Me.ugbActions.Name = "ugbActions"
        Me.ugbActions.Size = New System.Drawing.Size(591, 149)
        Me.ugbActions.TabIndex = 11
        Me.ugbActions.Text = "Actions"
        Me.ugbActions.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 305)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(591, 40)
        Me.pnlButtons.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(416, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(507, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlUnvoid)
        Me.Panel1.Controls.Add(Me.pnlReissue)
        Me.Panel1.Controls.Add(Me.pnlVoid)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(585, 125)
        Me.Panel1.TabIndex = 6
        '
        'pnlUnvoid
        '
        Me.pnlUnvoid.Controls.Add(Me.chkUnVoid)
        Me.pnlUnvoid.Location = New System.Drawing.Point(28, 79)
        Me.pnlUnvoid.Name = "pnlUnvoid"
        Me.pnlUnvoid.Size = New System.Drawing.Size(160, 29)
        Me.pnlUnvoid.TabIndex = 10
        '
        'chkUnVoid
        '
        Me.chkUnVoid.AutoSize = True
        Me.chkUnVoid.Location = New System.Drawing.Point(7, 6)
        Me.chkUnVoid.Name = "chkUnVoid"
        Me.chkUnVoid.Size = New System.Drawing.Size(95, 17)
        Me.chkUnVoid.TabIndex = 0
        Me.chkUnVoid.Text = "UnVoid Check"
        Me.chkUnVoid.UseVisualStyleBackColor = True
        '
        'pnlReissue
        '
        Me.pnlReissue.Controls.Add(Me.chkReIssue)
        Me.pnlReissue.Location = New System.Drawing.Point(28, 43)
        Me.pnlReissue.Name = "pnlReissue"
        Me.pnlReissue.Size = New System.Drawing.Size(160, 29)
        Me.pnlReissue.TabIndex = 9
        '
        'chkReIssue
        '
        Me.chkReIssue.AutoSize = True
        Me.chkReIssue.Location = New System.Drawing.Point(7, 6)
        Me.chkReIssue.Name = "chkReIssue"
        Me.chkReIssue.Size = New System.Drawing.Size(99, 17)
        Me.chkReIssue.TabIndex = 0
        Me.chkReIssue.Text = "ReIssue Check"
        Me.chkReIssue.UseVisualStyleBackColor = True
        '
        'pnlVoid
        '
        Me.pnlVoid.Controls.Add(Me.chkVoid)
        Me.pnlVoid.Location = New System.Drawing.Point(28, 8)
        Me.pnlVoid.Name = "pnlVoid"
        Me.pnlVoid.Size = New System.Drawing.Size(160, 29)
        Me.pnlVoid.TabIndex = 8
        '
        'chkVoid
        '
        Me.chkVoid.AutoSize = True
        Me.chkVoid.Location = New System.Drawing.Point(7, 6)
        Me.chkVoid.Name = "chkVoid"
        Me.chkVoid.Size = New System.Drawing.Size(81, 17)
        Me.chkVoid.TabIndex = 0
        Me.chkVoid.Text = "Void Check"
        Me.chkVoid.UseVisualStyleBackColor = True
        '
        'ugbCheckInfo
        '
        Me.ugbCheckInfo.Controls.Add(Me.Panel4)
        Me.ugbCheckInfo.Dock = System.Windows.Forms.DockStyle.Top
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbCheckInfo.HeaderAppearance = Appearance2
        Me.ugbCheckInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCheckInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCheckInfo.Location = New System.Drawing.Point(0, 0)
        Me.ugbCheckInfo.Name = "ugbCheckInfo"
        Me.ugbCheckInfo.Size = New System.Drawing.Size(591, 156)
        Me.ugbCheckInfo.TabIndex = 10
        Me.ugbCheckInfo.Text = "Check Information"
        Me.ugbCheckInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnSearchParty)
        Me.Panel4.Controls.Add(Me.btnChangeRemittance)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.txtZip)
        Me.Panel4.Controls.Add(Me.txtState)
        Me.Panel4.Controls.Add(Me.txtCity)
        Me.Panel4.Controls.Add(Me.txtAddress2)
        Me.Panel4.Controls.Add(Me.txtAddress1)
        Me.Panel4.Controls.Add(Me.txtCheckName)
        Me.Panel4.Controls.Add(Me.lblInfo)
        Me.Panel4.Controls.Add(Me.lblStatus)
        Me.Panel4.Controls.Add(Me.lblAddress1)
        Me.Panel4.Controls.Add(Me.lblCheckName)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lblCheckNumber)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 21)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(585, 132)
        Me.Panel4.TabIndex = 6
        '
        'btnSearchParty
        '
        Me.btnSearchParty.Location = New System.Drawing.Point(429, 102)
        Me.btnSearchParty.Name = "btnSearchParty"
        Me.btnSearchParty.Size = New System.Drawing.Size(141, 23)
        Me.btnSearchParty.TabIndex = 27
        Me.btnSearchParty.Text = "Search Party"
        Me.btnSearchParty.UseVisualStyleBackColor = True
        '
        'btnChangeRemittance
        '
        Me.btnChangeRemittance.Location = New System.Drawing.Point(288, 102)
        Me.btnChangeRemittance.Name = "btnChangeRemittance"
        Me.btnChangeRemittance.Size = New System.Drawing.Size(141, 23)
        Me.btnChangeRemittance.TabIndex = 26
        Me.btnChangeRemittance.Text = "Change Remittance Info"
        Me.btnChangeRemittance.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(197, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Cty/St/Zip"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(197, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Address2"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(485, 78)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.ReadOnly = True
        Me.txtZip.Size = New System.Drawing.Size(93, 20)
        Me.txtZip.TabIndex = 23
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(443, 78)
        Me.txtState.Name = "txtState"
        Me.txtState.ReadOnly = True
        Me.txtState.Size = New System.Drawing.Size(36, 20)
        Me.txtState.TabIndex = 22
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(280, 78)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.ReadOnly = True
        Me.txtCity.Size = New System.Drawing.Size(157, 20)
        Me.txtCity.TabIndex = 21
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(280, 55)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.ReadOnly = True
        Me.txtAddress2.Size = New System.Drawing.Size(298, 20)
        Me.txtAddress2.TabIndex = 20
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(280, 32)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.ReadOnly = True
        Me.txtAddress1.Size = New System.Drawing.Size(298, 20)
        Me.txtAddress1.TabIndex = 19
        '
        'txtCheckName
        '
        Me.txtCheckName.Location = New System.Drawing.Point(280, 9)
        Me.txtCheckName.Name = "txtCheckName"
        Me.txtCheckName.ReadOnly = True
        Me.txtCheckName.Size = New System.Drawing.Size(298, 20)
        Me.txtCheckName.TabIndex = 18
        '
        'lblInfo
        '
        Me.lblInfo.AutoEllipsis = True
        Me.lblInfo.Location = New System.Drawing.Point(24, 52)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(149, 13)
        Me.lblInfo.TabIndex = 17
        Me.lblInfo.Text = "Reissue Info"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(88, 31)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(44, 13)
        Me.lblStatus.TabIndex = 16
        Me.lblStatus.Text = "Mailed"
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(197, 35)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(51, 13)
        Me.lblAddress1.TabIndex = 15
        Me.lblAddress1.Text = "Address1"
        '
        'lblCheckName
        '
        Me.lblCheckName.AutoSize = True
        Me.lblCheckName.Location = New System.Drawing.Point(197, 12)
        Me.lblCheckName.Name = "lblCheckName"
        Me.lblCheckName.Size = New System.Drawing.Size(66, 13)
        Me.lblCheckName.TabIndex = 14
        Me.lblCheckName.Text = "CheckName"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Status"
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.AutoSize = True
        Me.lblCheckNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckNumber.Location = New System.Drawing.Point(88, 12)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(35, 13)
        Me.lblCheckNumber.TabIndex = 12
        Me.lblCheckNumber.Text = "5002"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Check #"
        '
        'frmVoidCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(591, 345)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmVoidCheck"
        Me.ShowIcon = False
        Me.Text = "Please Select Option(s)"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.ugbActions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbActions.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlUnvoid.ResumeLayout(False)
        Me.pnlUnvoid.PerformLayout()
        Me.pnlReissue.ResumeLayout(False)
        Me.pnlReissue.PerformLayout()
        Me.pnlVoid.ResumeLayout(False)
        Me.pnlVoid.PerformLayout()
        CType(Me.ugbCheckInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCheckInfo.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ugbCheckInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblCheckName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCheckNumber As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ugbActions As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlUnvoid As System.Windows.Forms.Panel
    Friend WithEvents pnlReissue As System.Windows.Forms.Panel
    Friend WithEvents pnlVoid As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkUnVoid As System.Windows.Forms.CheckBox
    Friend WithEvents chkReIssue As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoid As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents txtCheckName As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeRemittance As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearchParty As System.Windows.Forms.Button
End Class
