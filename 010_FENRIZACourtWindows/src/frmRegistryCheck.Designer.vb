<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistryCheck
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
    Me.components = New System.ComponentModel.Container()
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.pnlBase = New System.Windows.Forms.Panel()
    Me.ugbDefendant = New Infragistics.Win.Misc.UltraGroupBox()
    Me.pnlDefendantInformation = New System.Windows.Forms.Panel()
    Me.CaseDocketsCheckedListBox = New System.Windows.Forms.CheckedListBox()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtAddress1 = New System.Windows.Forms.TextBox()
    Me.chkImmediate = New System.Windows.Forms.CheckBox()
    Me.txtAddress2 = New System.Windows.Forms.TextBox()
    Me.txtComment = New System.Windows.Forms.TextBox()
    Me.txtName = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtCity = New System.Windows.Forms.TextBox()
    Me.txtAmount = New System.Windows.Forms.TextBox()
    Me.btnSearchParty = New System.Windows.Forms.Button()
    Me.txtState = New System.Windows.Forms.TextBox()
    Me.lblCountry = New System.Windows.Forms.Label()
    Me.lblCityStateZip = New System.Windows.Forms.Label()
    Me.txtCountry = New System.Windows.Forms.TextBox()
    Me.txtZip = New System.Windows.Forms.TextBox()
    Me.lblName = New System.Windows.Forms.Label()
    Me.lblAddress2 = New System.Windows.Forms.Label()
    Me.lblAddress1 = New System.Windows.Forms.Label()
    Me.lblPayeeCaseParties = New System.Windows.Forms.Label()
    Me.cboPayee = New System.Windows.Forms.ComboBox()
    Me.pnlButtons = New System.Windows.Forms.Panel()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.frmToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.pnlBase.SuspendLayout()
    CType(Me.ugbDefendant, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ugbDefendant.SuspendLayout()
    Me.pnlDefendantInformation.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.pnlButtons.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlBase
    '
    Me.pnlBase.Controls.Add(Me.ugbDefendant)
    Me.pnlBase.Controls.Add(Me.pnlButtons)
    Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlBase.Location = New System.Drawing.Point(0, 0)
    Me.pnlBase.Name = "pnlBase"
    Me.pnlBase.Size = New System.Drawing.Size(484, 412)
    Me.pnlBase.TabIndex = 0
    '
    'ugbDefendant
    '
    Me.ugbDefendant.Controls.Add(Me.pnlDefendantInformation)
    Me.ugbDefendant.Dock = System.Windows.Forms.DockStyle.Fill
    Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance1.FontData.BoldAsString = "True"
    Appearance1.FontData.Name = "Tahoma"
    Me.ugbDefendant.HeaderAppearance = Appearance1
    Me.ugbDefendant.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbDefendant.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbDefendant.Location = New System.Drawing.Point(0, 0)
    Me.ugbDefendant.Name = "ugbDefendant"
    Me.ugbDefendant.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.ugbDefendant.Size = New System.Drawing.Size(484, 374)
    Me.ugbDefendant.TabIndex = 4
    Me.ugbDefendant.Text = "Make a Payment to:"
    Me.ugbDefendant.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
    '
    'pnlDefendantInformation
    '
    Me.pnlDefendantInformation.Controls.Add(Me.CaseDocketsCheckedListBox)
    Me.pnlDefendantInformation.Controls.Add(Me.Panel1)
    Me.pnlDefendantInformation.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlDefendantInformation.Location = New System.Drawing.Point(3, 21)
    Me.pnlDefendantInformation.Name = "pnlDefendantInformation"
    Me.pnlDefendantInformation.Size = New System.Drawing.Size(478, 350)
    Me.pnlDefendantInformation.TabIndex = 5
    '
    'CaseDocketsCheckedListBox
    '
    Me.CaseDocketsCheckedListBox.CheckOnClick = True
    Me.CaseDocketsCheckedListBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.CaseDocketsCheckedListBox.FormattingEnabled = True
    Me.CaseDocketsCheckedListBox.Location = New System.Drawing.Point(0, 300)
    Me.CaseDocketsCheckedListBox.Name = "CaseDocketsCheckedListBox"
    Me.CaseDocketsCheckedListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CaseDocketsCheckedListBox.Size = New System.Drawing.Size(478, 50)
    Me.CaseDocketsCheckedListBox.TabIndex = 32
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.Label2)
    Me.Panel1.Controls.Add(Me.Label5)
    Me.Panel1.Controls.Add(Me.txtAddress1)
    Me.Panel1.Controls.Add(Me.chkImmediate)
    Me.Panel1.Controls.Add(Me.txtAddress2)
    Me.Panel1.Controls.Add(Me.txtComment)
    Me.Panel1.Controls.Add(Me.txtName)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Controls.Add(Me.txtCity)
    Me.Panel1.Controls.Add(Me.txtAmount)
    Me.Panel1.Controls.Add(Me.btnSearchParty)
    Me.Panel1.Controls.Add(Me.txtState)
    Me.Panel1.Controls.Add(Me.lblCountry)
    Me.Panel1.Controls.Add(Me.lblCityStateZip)
    Me.Panel1.Controls.Add(Me.txtCountry)
    Me.Panel1.Controls.Add(Me.txtZip)
    Me.Panel1.Controls.Add(Me.lblName)
    Me.Panel1.Controls.Add(Me.lblAddress2)
    Me.Panel1.Controls.Add(Me.lblAddress1)
    Me.Panel1.Controls.Add(Me.lblPayeeCaseParties)
    Me.Panel1.Controls.Add(Me.cboPayee)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(478, 300)
    Me.Panel1.TabIndex = 33
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(9, 279)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(120, 13)
    Me.Label2.TabIndex = 32
    Me.Label2.Text = "Choose a Case Docket:"
    Me.frmToolTip.SetToolTip(Me.Label2, "Choose a the actual case docket that contains the disbursement order of the targe" & _
        "t check.")
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(9, 10)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(43, 13)
    Me.Label5.TabIndex = 29
    Me.Label5.Text = "Amount"
    '
    'txtAddress1
    '
    Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtAddress1.Location = New System.Drawing.Point(82, 84)
    Me.txtAddress1.Name = "txtAddress1"
    Me.txtAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtAddress1.Size = New System.Drawing.Size(296, 20)
    Me.txtAddress1.TabIndex = 5
    '
    'chkImmediate
    '
    Me.chkImmediate.AutoSize = True
    Me.chkImmediate.Location = New System.Drawing.Point(252, 9)
    Me.chkImmediate.Name = "chkImmediate"
    Me.chkImmediate.Size = New System.Drawing.Size(125, 17)
    Me.chkImmediate.TabIndex = 2
    Me.chkImmediate.Text = "Disburse Immediately"
    Me.chkImmediate.UseVisualStyleBackColor = True
    '
    'txtAddress2
    '
    Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtAddress2.Location = New System.Drawing.Point(82, 107)
    Me.txtAddress2.Name = "txtAddress2"
    Me.txtAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtAddress2.Size = New System.Drawing.Size(296, 20)
    Me.txtAddress2.TabIndex = 6
    '
    'txtComment
    '
    Me.txtComment.Location = New System.Drawing.Point(81, 176)
    Me.txtComment.Multiline = True
    Me.txtComment.Name = "txtComment"
    Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment.Size = New System.Drawing.Size(297, 93)
    Me.txtComment.TabIndex = 11
    '
    'txtName
    '
    Me.txtName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtName.Location = New System.Drawing.Point(82, 61)
    Me.txtName.Name = "txtName"
    Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtName.Size = New System.Drawing.Size(296, 20)
    Me.txtName.TabIndex = 4
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(9, 179)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(51, 13)
    Me.Label1.TabIndex = 31
    Me.Label1.Text = "Comment"
    '
    'txtCity
    '
    Me.txtCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtCity.Location = New System.Drawing.Point(82, 130)
    Me.txtCity.Name = "txtCity"
    Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtCity.Size = New System.Drawing.Size(149, 20)
    Me.txtCity.TabIndex = 7
    '
    'txtAmount
    '
    Me.txtAmount.Location = New System.Drawing.Point(82, 7)
    Me.txtAmount.Name = "txtAmount"
    Me.txtAmount.Size = New System.Drawing.Size(122, 20)
    Me.txtAmount.TabIndex = 1
    Me.txtAmount.Text = "75.00"
    '
    'btnSearchParty
    '
    Me.btnSearchParty.Location = New System.Drawing.Point(389, 33)
    Me.btnSearchParty.Name = "btnSearchParty"
    Me.btnSearchParty.Size = New System.Drawing.Size(75, 23)
    Me.btnSearchParty.TabIndex = 26
    Me.btnSearchParty.TabStop = False
    Me.btnSearchParty.Text = "Search"
    Me.btnSearchParty.UseVisualStyleBackColor = True
    '
    'txtState
    '
    Me.txtState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtState.Location = New System.Drawing.Point(234, 130)
    Me.txtState.Name = "txtState"
    Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtState.Size = New System.Drawing.Size(40, 20)
    Me.txtState.TabIndex = 8
    '
    'lblCountry
    '
    Me.lblCountry.AutoSize = True
    Me.lblCountry.Location = New System.Drawing.Point(9, 156)
    Me.lblCountry.Name = "lblCountry"
    Me.lblCountry.Size = New System.Drawing.Size(43, 13)
    Me.lblCountry.TabIndex = 28
    Me.lblCountry.Text = "Country"
    '
    'lblCityStateZip
    '
    Me.lblCityStateZip.AutoSize = True
    Me.lblCityStateZip.Location = New System.Drawing.Point(9, 133)
    Me.lblCityStateZip.Name = "lblCityStateZip"
    Me.lblCityStateZip.Size = New System.Drawing.Size(59, 13)
    Me.lblCityStateZip.TabIndex = 3
    Me.lblCityStateZip.Text = "City/St/Zip"
    '
    'txtCountry
    '
    Me.txtCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtCountry.Location = New System.Drawing.Point(81, 153)
    Me.txtCountry.Name = "txtCountry"
    Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtCountry.Size = New System.Drawing.Size(297, 20)
    Me.txtCountry.TabIndex = 10
    '
    'txtZip
    '
    Me.txtZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtZip.Location = New System.Drawing.Point(278, 130)
    Me.txtZip.Name = "txtZip"
    Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtZip.Size = New System.Drawing.Size(100, 20)
    Me.txtZip.TabIndex = 9
    '
    'lblName
    '
    Me.lblName.AutoSize = True
    Me.lblName.Location = New System.Drawing.Point(9, 64)
    Me.lblName.Name = "lblName"
    Me.lblName.Size = New System.Drawing.Size(35, 13)
    Me.lblName.TabIndex = 0
    Me.lblName.Text = "Name"
    '
    'lblAddress2
    '
    Me.lblAddress2.AutoSize = True
    Me.lblAddress2.Location = New System.Drawing.Point(9, 110)
    Me.lblAddress2.Name = "lblAddress2"
    Me.lblAddress2.Size = New System.Drawing.Size(51, 13)
    Me.lblAddress2.TabIndex = 2
    Me.lblAddress2.Text = "Address2"
    '
    'lblAddress1
    '
    Me.lblAddress1.AutoSize = True
    Me.lblAddress1.Location = New System.Drawing.Point(9, 87)
    Me.lblAddress1.Name = "lblAddress1"
    Me.lblAddress1.Size = New System.Drawing.Size(51, 13)
    Me.lblAddress1.TabIndex = 1
    Me.lblAddress1.Text = "Address1"
    '
    'lblPayeeCaseParties
    '
    Me.lblPayeeCaseParties.AutoSize = True
    Me.lblPayeeCaseParties.Location = New System.Drawing.Point(9, 37)
    Me.lblPayeeCaseParties.Name = "lblPayeeCaseParties"
    Me.lblPayeeCaseParties.Size = New System.Drawing.Size(66, 13)
    Me.lblPayeeCaseParties.TabIndex = 4
    Me.lblPayeeCaseParties.Text = "Case Parties"
    '
    'cboPayee
    '
    Me.cboPayee.FormattingEnabled = True
    Me.cboPayee.Location = New System.Drawing.Point(82, 34)
    Me.cboPayee.Name = "cboPayee"
    Me.cboPayee.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboPayee.Size = New System.Drawing.Size(296, 21)
    Me.cboPayee.TabIndex = 2
    '
    'pnlButtons
    '
    Me.pnlButtons.Controls.Add(Me.btnOK)
    Me.pnlButtons.Controls.Add(Me.btnCancel)
    Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlButtons.Location = New System.Drawing.Point(0, 374)
    Me.pnlButtons.Name = "pnlButtons"
    Me.pnlButtons.Size = New System.Drawing.Size(484, 38)
    Me.pnlButtons.TabIndex = 0
    '
    'btnOK
    '
    Me.btnOK.Location = New System.Drawing.Point(302, 8)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 20
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Location = New System.Drawing.Point(392, 8)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 30
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'frmToolTip
    '
    Me.frmToolTip.AutomaticDelay = 250
    Me.frmToolTip.ToolTipTitle = "Registry"
    '
    'frmRegistryCheck
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClientSize = New System.Drawing.Size(484, 412)
    Me.Controls.Add(Me.pnlBase)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MaximumSize = New System.Drawing.Size(500, 800)
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(500, 450)
    Me.Name = "frmRegistryCheck"
    Me.ShowIcon = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Registry"
    Me.pnlBase.ResumeLayout(False)
    CType(Me.ugbDefendant, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ugbDefendant.ResumeLayout(False)
    Me.pnlDefendantInformation.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.pnlButtons.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlBase As System.Windows.Forms.Panel
  Friend WithEvents pnlButtons As System.Windows.Forms.Panel
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents ugbDefendant As Infragistics.Win.Misc.UltraGroupBox
  Friend WithEvents pnlDefendantInformation As System.Windows.Forms.Panel
  Friend WithEvents txtAmount As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents lblCountry As System.Windows.Forms.Label
  Friend WithEvents txtCountry As System.Windows.Forms.TextBox
  Friend WithEvents lblName As System.Windows.Forms.Label
  Friend WithEvents lblAddress1 As System.Windows.Forms.Label
  Friend WithEvents lblAddress2 As System.Windows.Forms.Label
  Friend WithEvents txtZip As System.Windows.Forms.TextBox
  Friend WithEvents lblCityStateZip As System.Windows.Forms.Label
  Friend WithEvents txtState As System.Windows.Forms.TextBox
  Friend WithEvents btnSearchParty As System.Windows.Forms.Button
  Friend WithEvents txtCity As System.Windows.Forms.TextBox
  Friend WithEvents txtName As System.Windows.Forms.TextBox
  Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
  Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
  Friend WithEvents txtComment As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents chkImmediate As System.Windows.Forms.CheckBox
  Friend WithEvents CaseDocketsCheckedListBox As System.Windows.Forms.CheckedListBox
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents frmToolTip As System.Windows.Forms.ToolTip
  Friend WithEvents cboPayee As System.Windows.Forms.ComboBox
  Friend WithEvents lblPayeeCaseParties As System.Windows.Forms.Label
End Class
