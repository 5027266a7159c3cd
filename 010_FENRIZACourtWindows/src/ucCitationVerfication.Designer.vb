<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCitationVerfication
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCitationVerfication))
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.ugbFees = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel3 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.picAddFeeGroup = New System.Windows.Forms.PictureBox()
        Me.picDeleteFee = New System.Windows.Forms.PictureBox()
        Me.picAddFee = New System.Windows.Forms.PictureBox()
        Me.pnlCitationGrid = New System.Windows.Forms.Panel()
        Me.ugbeParty = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.txtDOB = New System.Windows.Forms.TextBox()
        Me.lblDifferentParty = New System.Windows.Forms.Label()
        Me.lblEditParty = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtGender = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRace = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMiddle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLastOrBusinessName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCharges = New System.Windows.Forms.Panel()
        Me.pnlAccept = New System.Windows.Forms.Panel()
        Me.pnlBranch = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.lblCaseEventRequired = New System.Windows.Forms.Label()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbFees.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel3.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        CType(Me.picAddFeeGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeleteFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbeParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbeParty.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        Me.pnlAccept.SuspendLayout()
        Me.pnlBranch.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.ugbFees)
        Me.pnlBase.Controls.Add(Me.pnlCitationGrid)
        Me.pnlBase.Controls.Add(Me.ugbeParty)
        Me.pnlBase.Controls.Add(Me.pnlCharges)
        Me.pnlBase.Controls.Add(Me.pnlAccept)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(423, 771)
        Me.pnlBase.TabIndex = 0
        '
        'ugbFees
        '
        Me.ugbFees.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2003Ribbon
        Me.ugbFees.Controls.Add(Me.UltraExpandableGroupBoxPanel3)
        Me.ugbFees.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbFees.Expanded = False
        Me.ugbFees.ExpandedSize = New System.Drawing.Size(423, 146)
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.FontData.BoldAsString = "True"
        Appearance23.FontData.SizeInPoints = 8.25!
        Appearance23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance23.TextHAlignAsString = "Left"
        Me.ugbFees.HeaderAppearance = Appearance23
        Me.ugbFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbFees.Location = New System.Drawing.Point(0, 566)
        Me.ugbFees.Name = "ugbFees"
        Me.ugbFees.Size = New System.Drawing.Size(423, 19)
        Me.ugbFees.TabIndex = 9
        Me.ugbFees.Text = "Fees"
        Me.ugbFees.WrapText = False
        '
        'UltraExpandableGroupBoxPanel3
        '
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.fg)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.PanelTop)
        Me.UltraExpandableGroupBoxPanel3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel3.Name = "UltraExpandableGroupBoxPanel3"
        Me.UltraExpandableGroupBoxPanel3.Size = New System.Drawing.Size(438, 126)
        Me.UltraExpandableGroupBoxPanel3.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel3.Visible = False
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 30)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(438, 96)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 6
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.picAddFeeGroup)
        Me.PanelTop.Controls.Add(Me.picDeleteFee)
        Me.PanelTop.Controls.Add(Me.picAddFee)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(438, 30)
        Me.PanelTop.TabIndex = 1
        '
        'picAddFeeGroup
        '
        Me.picAddFeeGroup.Image = My.Resources.Resources.TaskAdd_16
        Me.picAddFeeGroup.Location = New System.Drawing.Point(70, 7)
        Me.picAddFeeGroup.Name = "picAddFeeGroup"
        Me.picAddFeeGroup.Size = New System.Drawing.Size(16, 16)
        Me.picAddFeeGroup.TabIndex = 2
        Me.picAddFeeGroup.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAddFeeGroup, "Add Fee Group")
        '
        'picDeleteFee
        '
        Me.picDeleteFee.Image = My.Resources.Resources.Delete_16
        Me.picDeleteFee.Location = New System.Drawing.Point(28, 7)
        Me.picDeleteFee.Name = "picDeleteFee"
        Me.picDeleteFee.Size = New System.Drawing.Size(16, 16)
        Me.picDeleteFee.TabIndex = 1
        Me.picDeleteFee.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDeleteFee, "Delete Fee")
        '
        'picAddFee
        '
        Me.picAddFee.Image = My.Resources.Resources.Add_16
        Me.picAddFee.Location = New System.Drawing.Point(6, 7)
        Me.picAddFee.Name = "picAddFee"
        Me.picAddFee.Size = New System.Drawing.Size(16, 16)
        Me.picAddFee.TabIndex = 0
        Me.picAddFee.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAddFee, "Add Fee")
        '
        'pnlCitationGrid
        '
        Me.pnlCitationGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCitationGrid.Location = New System.Drawing.Point(0, 55)
        Me.pnlCitationGrid.Name = "pnlCitationGrid"
        Me.pnlCitationGrid.Size = New System.Drawing.Size(423, 511)
        Me.pnlCitationGrid.TabIndex = 8
        '
        'ugbeParty
        '
        Me.ugbeParty.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2003Ribbon
        Me.ugbeParty.Controls.Add(Me.UltraExpandableGroupBoxPanel2)
        Me.ugbeParty.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbeParty.Expanded = False
        Me.ugbeParty.ExpandedSize = New System.Drawing.Size(423, 186)
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance24.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.FontData.SizeInPoints = 8.25!
        Appearance24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance24.TextHAlignAsString = "Left"
        Me.ugbeParty.HeaderAppearance = Appearance24
        Me.ugbeParty.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbeParty.Location = New System.Drawing.Point(0, 36)
        Me.ugbeParty.Name = "ugbeParty"
        Me.ugbeParty.Size = New System.Drawing.Size(423, 19)
        Me.ugbeParty.TabIndex = 7
        Me.ugbeParty.Text = "Party"
        Me.ugbeParty.WrapText = False
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtDOB)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.lblDifferentParty)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.lblEditParty)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtHeight)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label12)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtGender)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label11)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtRace)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label10)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtPhoneNumber)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label9)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtZip)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label8)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtState)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label7)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtCity)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label6)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtAddress1)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label5)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label4)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtMiddle)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label3)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtFirst)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label2)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtLastOrBusinessName)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label1)
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(428, 166)
        Me.UltraExpandableGroupBoxPanel2.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel2.Visible = False
        '
        'txtDOB
        '
        Me.txtDOB.Location = New System.Drawing.Point(209, 57)
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.ReadOnly = True
        Me.txtDOB.Size = New System.Drawing.Size(115, 20)
        Me.txtDOB.TabIndex = 51
        Me.txtDOB.Tag = "cPartyName"
        '
        'lblDifferentParty
        '
        Me.lblDifferentParty.AutoSize = True
        Me.lblDifferentParty.ForeColor = System.Drawing.Color.Blue
        Me.lblDifferentParty.Location = New System.Drawing.Point(88, 10)
        Me.lblDifferentParty.Name = "lblDifferentParty"
        Me.lblDifferentParty.Size = New System.Drawing.Size(107, 13)
        Me.lblDifferentParty.TabIndex = 50
        Me.lblDifferentParty.Text = "Select Different Party"
        '
        'lblEditParty
        '
        Me.lblEditParty.AutoSize = True
        Me.lblEditParty.ForeColor = System.Drawing.Color.Blue
        Me.lblEditParty.Location = New System.Drawing.Point(3, 10)
        Me.lblEditParty.Name = "lblEditParty"
        Me.lblEditParty.Size = New System.Drawing.Size(52, 13)
        Me.lblEditParty.TabIndex = 49
        Me.lblEditParty.Text = "Edit Party"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(281, 135)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.ReadOnly = True
        Me.txtHeight.Size = New System.Drawing.Size(43, 20)
        Me.txtHeight.TabIndex = 48
        Me.txtHeight.Tag = "cParty"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(262, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "Ht"
        '
        'txtGender
        '
        Me.txtGender.Location = New System.Drawing.Point(229, 135)
        Me.txtGender.Name = "txtGender"
        Me.txtGender.ReadOnly = True
        Me.txtGender.Size = New System.Drawing.Size(30, 20)
        Me.txtGender.TabIndex = 46
        Me.txtGender.Tag = "cParty"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(187, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Gender"
        '
        'txtRace
        '
        Me.txtRace.Location = New System.Drawing.Point(157, 135)
        Me.txtRace.Name = "txtRace"
        Me.txtRace.ReadOnly = True
        Me.txtRace.Size = New System.Drawing.Size(30, 20)
        Me.txtRace.TabIndex = 44
        Me.txtRace.Tag = "cParty"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(125, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Race"
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.Location = New System.Drawing.Point(40, 135)
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.ReadOnly = True
        Me.txtPhoneNumber.Size = New System.Drawing.Size(82, 20)
        Me.txtPhoneNumber.TabIndex = 42
        Me.txtPhoneNumber.Tag = "cPartyPhone"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Tele"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(250, 109)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.ReadOnly = True
        Me.txtZip.Size = New System.Drawing.Size(74, 20)
        Me.txtZip.TabIndex = 40
        Me.txtZip.Tag = "cCasePartyAddress"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(223, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Zip"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(187, 109)
        Me.txtState.Name = "txtState"
        Me.txtState.ReadOnly = True
        Me.txtState.Size = New System.Drawing.Size(30, 20)
        Me.txtState.TabIndex = 38
        Me.txtState.Tag = "cCasePartyAddress"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(150, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "State"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(40, 109)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.ReadOnly = True
        Me.txtCity.Size = New System.Drawing.Size(102, 20)
        Me.txtCity.TabIndex = 36
        Me.txtCity.Tag = "cCasePartyAddress"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "City"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(40, 83)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.ReadOnly = True
        Me.txtAddress1.Size = New System.Drawing.Size(284, 20)
        Me.txtAddress1.TabIndex = 34
        Me.txtAddress1.Tag = "cCasePartyAddress"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Addr"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(172, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "DOB"
        '
        'txtMiddle
        '
        Me.txtMiddle.Location = New System.Drawing.Point(209, 32)
        Me.txtMiddle.Name = "txtMiddle"
        Me.txtMiddle.ReadOnly = True
        Me.txtMiddle.Size = New System.Drawing.Size(115, 20)
        Me.txtMiddle.TabIndex = 31
        Me.txtMiddle.Tag = "cPartyName"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(172, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Middle"
        '
        'txtFirst
        '
        Me.txtFirst.Location = New System.Drawing.Point(40, 32)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.ReadOnly = True
        Me.txtFirst.Size = New System.Drawing.Size(115, 20)
        Me.txtFirst.TabIndex = 29
        Me.txtFirst.Tag = "cPartyName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "First"
        '
        'txtLastOrBusinessName
        '
        Me.txtLastOrBusinessName.Location = New System.Drawing.Point(40, 57)
        Me.txtLastOrBusinessName.Name = "txtLastOrBusinessName"
        Me.txtLastOrBusinessName.ReadOnly = True
        Me.txtLastOrBusinessName.Size = New System.Drawing.Size(115, 20)
        Me.txtLastOrBusinessName.TabIndex = 27
        Me.txtLastOrBusinessName.Tag = "cPartyName"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Last"
        '
        'pnlCharges
        '
        Me.pnlCharges.AutoSize = True
        Me.pnlCharges.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlCharges.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCharges.Location = New System.Drawing.Point(0, 36)
        Me.pnlCharges.Name = "pnlCharges"
        Me.pnlCharges.Size = New System.Drawing.Size(423, 0)
        Me.pnlCharges.TabIndex = 11
        '
        'pnlAccept
        '
        Me.pnlAccept.Controls.Add(Me.pnlBranch)
        Me.pnlAccept.Controls.Add(Me.lblCaseEventRequired)
        Me.pnlAccept.Controls.Add(Me.btnAccept)
        Me.pnlAccept.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAccept.Location = New System.Drawing.Point(0, 0)
        Me.pnlAccept.Name = "pnlAccept"
        Me.pnlAccept.Size = New System.Drawing.Size(423, 36)
        Me.pnlAccept.TabIndex = 10
        '
        'pnlBranch
        '
        Me.pnlBranch.Controls.Add(Me.Label13)
        Me.pnlBranch.Controls.Add(Me.cboBranch)
        Me.pnlBranch.Location = New System.Drawing.Point(268, 3)
        Me.pnlBranch.Name = "pnlBranch"
        Me.pnlBranch.Size = New System.Drawing.Size(169, 30)
        Me.pnlBranch.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(55, 5)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(107, 21)
        Me.cboBranch.TabIndex = 2
        '
        'lblCaseEventRequired
        '
        Me.lblCaseEventRequired.AutoSize = True
        Me.lblCaseEventRequired.ForeColor = System.Drawing.Color.Red
        Me.lblCaseEventRequired.Location = New System.Drawing.Point(154, 11)
        Me.lblCaseEventRequired.Name = "lblCaseEventRequired"
        Me.lblCaseEventRequired.Size = New System.Drawing.Size(108, 13)
        Me.lblCaseEventRequired.TabIndex = 1
        Me.lblCaseEventRequired.Text = "Case Event Required"
        '
        'btnAccept
        '
        Me.btnAccept.Location = New System.Drawing.Point(7, 6)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(130, 23)
        Me.btnAccept.TabIndex = 0
        Me.btnAccept.Text = "Accept Case"
        Me.btnAccept.UseVisualStyleBackColor = True
        '
        'ucCitationVerfication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCitationVerfication"
        Me.Size = New System.Drawing.Size(423, 771)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.ugbFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbFees.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel3.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        CType(Me.picAddFeeGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeleteFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbeParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbeParty.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.PerformLayout()
        Me.pnlAccept.ResumeLayout(False)
        Me.pnlAccept.PerformLayout()
        Me.pnlBranch.ResumeLayout(False)
        Me.pnlBranch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlCitationGrid As System.Windows.Forms.Panel
    Friend WithEvents ugbeParty As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel2 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents txtDOB As System.Windows.Forms.TextBox
    Friend WithEvents lblDifferentParty As System.Windows.Forms.Label
    Friend WithEvents lblEditParty As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGender As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRace As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMiddle As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFirst As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLastOrBusinessName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ugbFees As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel3 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents picAddFeeGroup As System.Windows.Forms.PictureBox
    Friend WithEvents picDeleteFee As System.Windows.Forms.PictureBox
    Friend WithEvents picAddFee As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAccept As System.Windows.Forms.Panel
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents lblCaseEventRequired As System.Windows.Forms.Label
    Friend WithEvents pnlBranch As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents cboBranch As ComboBox
    Friend WithEvents pnlCharges As System.Windows.Forms.Panel
End Class
