Partial Class frmNewCaseSimple
  Inherits FENRIZA.DradaNo.FENRIZAForm

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewCaseSimple))
    Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.ugbPlaintiffs = New Infragistics.Win.Misc.UltraGroupBox()
    Me.fgParties = New C1.Win.C1FlexGrid.C1FlexGrid()
    Me.lblAddPreviousDEF = New System.Windows.Forms.Label()
    Me.ugbStep1 = New Infragistics.Win.Misc.UltraGroupBox()
    Me.picDef = New System.Windows.Forms.PictureBox()
    Me.pnlQACase = New System.Windows.Forms.Panel()
    Me.pnlCourtType = New System.Windows.Forms.Panel()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.cboCountyBranch = New System.Windows.Forms.ComboBox()
    Me.lblCountyBranch = New System.Windows.Forms.Label()
    Me.cboCaseType = New System.Windows.Forms.ComboBox()
    Me.lblCaseType = New System.Windows.Forms.Label()
    Me.lblCourtType = New System.Windows.Forms.Label()
    Me.pdbCaseOpenDate = New FENRIZA.GalsaLix.CourtDateBox()
    Me.lblClerkFileDate = New System.Windows.Forms.Label()
    Me.ugbCaseCharges = New Infragistics.Win.Misc.UltraGroupBox()
    Me.chkSeparateCasePerCharge = New System.Windows.Forms.CheckBox()
    Me.picDeleteCharge = New System.Windows.Forms.PictureBox()
    Me.picDuplicate = New System.Windows.Forms.PictureBox()
    Me.fgCaseCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
    Me.ugbCaseFees = New Infragistics.Win.Misc.UltraGroupBox()
    Me.ugbCitation = New Infragistics.Win.Misc.UltraGroupBox()
    Me.ugbCaseDockets = New Infragistics.Win.Misc.UltraGroupBox()
    Me.pnlCaseDockets = New System.Windows.Forms.Panel()
    Me.pnlBottom = New System.Windows.Forms.Panel()
    Me.chkAutoClose = New System.Windows.Forms.CheckBox()
    Me.chkOpenInList = New System.Windows.Forms.CheckBox()
    Me.chkOpenInTabs = New System.Windows.Forms.CheckBox()
    Me.btnAddCodefendant = New System.Windows.Forms.Button()
    Me.btnClear = New System.Windows.Forms.Button()
    Me.btnFinish = New System.Windows.Forms.Button()
    Me.btnNext = New System.Windows.Forms.Button()
    Me.btnBack = New System.Windows.Forms.Button()
    Me.btnFinishAdd = New System.Windows.Forms.Button()
    Me.ttpToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.pnlMain = New System.Windows.Forms.Panel()
    Me.pnlWarrants = New System.Windows.Forms.Panel()
    Me.pnlEvents = New System.Windows.Forms.Panel()
    Me.pnlCharges = New System.Windows.Forms.Panel()
    Me.pnlParties = New System.Windows.Forms.Panel()
    Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
    Me.MdiClientController2 = New FENRIZA.Shared.WinForms.MdiClientController()
    Me.ptlCountyBranch = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
    Me.pitlCaseTypeDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
    Me.pitlCourtTypeDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
    Me.pittCourtType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
    CType(Me.ugbPlaintiffs, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ugbPlaintiffs.SuspendLayout()
    CType(Me.fgParties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ugbStep1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ugbStep1.SuspendLayout()
    CType(Me.picDef, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlCourtType.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ugbCaseCharges, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ugbCaseCharges.SuspendLayout()
    CType(Me.picDeleteCharge, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picDuplicate, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.fgCaseCharges, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ugbCitation, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ugbCaseDockets, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ugbCaseDockets.SuspendLayout()
    Me.pnlBottom.SuspendLayout()
    Me.pnlMain.SuspendLayout()
    Me.pnlCharges.SuspendLayout()
    Me.pnlParties.SuspendLayout()
    Me.SuspendLayout()
    '
    'ugbPlaintiffs
    '
    Appearance31.BackColor = System.Drawing.Color.AliceBlue
    Appearance31.BackColor2 = System.Drawing.Color.AliceBlue
    Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Me.ugbPlaintiffs.Appearance = Appearance31
    Appearance38.BackColor = System.Drawing.Color.AliceBlue
    Appearance38.BackColor2 = System.Drawing.Color.AliceBlue
    Me.ugbPlaintiffs.ContentAreaAppearance = Appearance38
    Me.ugbPlaintiffs.Controls.Add(Me.fgParties)
    Me.ugbPlaintiffs.Controls.Add(Me.lblAddPreviousDEF)
    Me.ugbPlaintiffs.Dock = System.Windows.Forms.DockStyle.Fill
    Appearance39.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance39.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance39.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance39.FontData.BoldAsString = "True"
    Appearance39.FontData.Name = "Tahoma"
    Appearance39.Image = My.Resources.Resources.User_Group_Business_16
    Me.ugbPlaintiffs.HeaderAppearance = Appearance39
    Me.ugbPlaintiffs.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbPlaintiffs.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbPlaintiffs.Location = New System.Drawing.Point(0, 0)
    Me.ugbPlaintiffs.Name = "ugbPlaintiffs"
    Me.ugbPlaintiffs.Size = New System.Drawing.Size(1105, 145)
    Me.ugbPlaintiffs.TabIndex = 0
    Me.ugbPlaintiffs.Text = "Parties"
    Me.ugbPlaintiffs.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
    '
    'fgParties
    '
    Me.fgParties.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
    Me.fgParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
    Me.fgParties.ColumnInfo = resources.GetString("fgParties.ColumnInfo")
    Me.fgParties.Dock = System.Windows.Forms.DockStyle.Fill
    Me.fgParties.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
    Me.fgParties.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
    Me.fgParties.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
    Me.fgParties.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
    Me.fgParties.Location = New System.Drawing.Point(3, 22)
    Me.fgParties.Name = "fgParties"
    Me.fgParties.Rows.Count = 1
    Me.fgParties.Rows.DefaultSize = 17
    Me.fgParties.Rows.MinSize = 21
    Me.fgParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
    Me.fgParties.ShowCursor = True
    Me.fgParties.Size = New System.Drawing.Size(1099, 120)
    Me.fgParties.StyleInfo = resources.GetString("fgParties.StyleInfo")
    Me.fgParties.TabIndex = 0
    '
    'lblAddPreviousDEF
    '
    Me.lblAddPreviousDEF.AutoSize = True
    Me.lblAddPreviousDEF.BackColor = System.Drawing.Color.Transparent
    Me.lblAddPreviousDEF.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblAddPreviousDEF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblAddPreviousDEF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.lblAddPreviousDEF.Location = New System.Drawing.Point(214, 3)
    Me.lblAddPreviousDEF.Name = "lblAddPreviousDEF"
    Me.lblAddPreviousDEF.Size = New System.Drawing.Size(110, 13)
    Me.lblAddPreviousDEF.TabIndex = 1
    Me.lblAddPreviousDEF.Text = "Add Previous DEF"
    '
    'ugbStep1
    '
    Appearance32.BackColor = System.Drawing.Color.AliceBlue
    Appearance32.BackColor2 = System.Drawing.Color.AliceBlue
    Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Me.ugbStep1.Appearance = Appearance32
    Appearance33.BackColor = System.Drawing.Color.AliceBlue
    Appearance33.BackColor2 = System.Drawing.Color.AliceBlue
    Me.ugbStep1.ContentAreaAppearance = Appearance33
    Me.ugbStep1.Controls.Add(Me.picDef)
    Me.ugbStep1.Controls.Add(Me.pnlQACase)
    Me.ugbStep1.Controls.Add(Me.pnlCourtType)
    Me.ugbStep1.Dock = System.Windows.Forms.DockStyle.Top
    Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance35.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance35.FontData.BoldAsString = "True"
    Appearance35.FontData.Name = "Tahoma"
    Appearance35.Image = My.Resources.Resources.FolderInformation_16
    Me.ugbStep1.HeaderAppearance = Appearance35
    Me.ugbStep1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbStep1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbStep1.Location = New System.Drawing.Point(0, 0)
    Me.ugbStep1.Name = "ugbStep1"
    Me.ugbStep1.Size = New System.Drawing.Size(1105, 199)
    Me.ugbStep1.TabIndex = 0
    Me.ugbStep1.Text = "General Information"
    Me.ugbStep1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
    '
    'picDef
    '
    Me.picDef.Location = New System.Drawing.Point(443, 65)
    Me.picDef.Name = "picDef"
    Me.picDef.Size = New System.Drawing.Size(113, 119)
    Me.picDef.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picDef.TabIndex = 2
    Me.picDef.TabStop = False
    Me.picDef.Visible = False
    '
    'pnlQACase
    '
    Me.pnlQACase.Dock = System.Windows.Forms.DockStyle.Left
    Me.pnlQACase.Location = New System.Drawing.Point(3, 55)
    Me.pnlQACase.Name = "pnlQACase"
    Me.pnlQACase.Padding = New System.Windows.Forms.Padding(3)
    Me.pnlQACase.Size = New System.Drawing.Size(382, 141)
    Me.pnlQACase.TabIndex = 1
    '
    'pnlCourtType
    '
    Me.pnlCourtType.Controls.Add(Me.PictureBox1)
    Me.pnlCourtType.Controls.Add(Me.ptlCountyBranch)
    Me.pnlCourtType.Controls.Add(Me.cboCountyBranch)
    Me.pnlCourtType.Controls.Add(Me.lblCountyBranch)
    Me.pnlCourtType.Controls.Add(Me.pitlCaseTypeDescription)
    Me.pnlCourtType.Controls.Add(Me.cboCaseType)
    Me.pnlCourtType.Controls.Add(Me.lblCaseType)
    Me.pnlCourtType.Controls.Add(Me.lblCourtType)
    Me.pnlCourtType.Controls.Add(Me.pitlCourtTypeDescription)
    Me.pnlCourtType.Controls.Add(Me.pittCourtType)
    Me.pnlCourtType.Controls.Add(Me.pdbCaseOpenDate)
    Me.pnlCourtType.Controls.Add(Me.lblClerkFileDate)
    Me.pnlCourtType.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlCourtType.Location = New System.Drawing.Point(3, 22)
    Me.pnlCourtType.Name = "pnlCourtType"
    Me.pnlCourtType.Size = New System.Drawing.Size(1099, 33)
    Me.pnlCourtType.TabIndex = 0
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox1.Image = My.Resources.Resources.blue_line
    Me.PictureBox1.Location = New System.Drawing.Point(8, 26)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 56
    Me.PictureBox1.TabStop = False
    '
    'cboCountyBranch
    '
    Me.cboCountyBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboCountyBranch.FormattingEnabled = True
    Me.cboCountyBranch.Location = New System.Drawing.Point(421, 3)
    Me.cboCountyBranch.Name = "cboCountyBranch"
    Me.cboCountyBranch.Size = New System.Drawing.Size(52, 21)
    Me.cboCountyBranch.TabIndex = 7
    Me.cboCountyBranch.Visible = False
    '
    'lblCountyBranch
    '
    Me.lblCountyBranch.AutoSize = True
    Me.lblCountyBranch.Location = New System.Drawing.Point(330, 7)
    Me.lblCountyBranch.Name = "lblCountyBranch"
    Me.lblCountyBranch.Size = New System.Drawing.Size(85, 13)
    Me.lblCountyBranch.TabIndex = 8
    Me.lblCountyBranch.Text = "Branch Location"
    Me.lblCountyBranch.Visible = False
    '
    'cboCaseType
    '
    Me.cboCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboCaseType.FormattingEnabled = True
    Me.cboCaseType.Location = New System.Drawing.Point(761, 2)
    Me.cboCaseType.Name = "cboCaseType"
    Me.cboCaseType.Size = New System.Drawing.Size(212, 21)
    Me.cboCaseType.TabIndex = 1
    Me.cboCaseType.Visible = False
    '
    'lblCaseType
    '
    Me.lblCaseType.AutoSize = True
    Me.lblCaseType.Location = New System.Drawing.Point(697, 6)
    Me.lblCaseType.Name = "lblCaseType"
    Me.lblCaseType.Size = New System.Drawing.Size(58, 13)
    Me.lblCaseType.TabIndex = 3
    Me.lblCaseType.Text = "Case T&ype"
    Me.lblCaseType.Visible = False
    '
    'lblCourtType
    '
    Me.lblCourtType.AutoSize = True
    Me.lblCourtType.Location = New System.Drawing.Point(6, 7)
    Me.lblCourtType.Name = "lblCourtType"
    Me.lblCourtType.Size = New System.Drawing.Size(50, 13)
    Me.lblCourtType.TabIndex = 0
    Me.lblCourtType.Text = "&File Type"
    '
    'pdbCaseOpenDate
    '
    Me.pdbCaseOpenDate.BackColor = System.Drawing.Color.AliceBlue
    Me.pdbCaseOpenDate.IsInFrmScanBatch = False
    Me.pdbCaseOpenDate.Location = New System.Drawing.Point(761, 26)
    Me.pdbCaseOpenDate.LookupKeyCode = System.Windows.Forms.Keys.F9
    Me.pdbCaseOpenDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
    Me.pdbCaseOpenDate.MinDate = New Date(0)
    Me.pdbCaseOpenDate.Name = "pdbCaseOpenDate"
    Me.pdbCaseOpenDate.Size = New System.Drawing.Size(88, 20)
    Me.pdbCaseOpenDate.TabIndex = 2
    Me.pdbCaseOpenDate.Visible = False
    '
    'lblClerkFileDate
    '
    Me.lblClerkFileDate.AutoSize = True
    Me.lblClerkFileDate.Location = New System.Drawing.Point(696, 30)
    Me.lblClerkFileDate.Name = "lblClerkFileDate"
    Me.lblClerkFileDate.Size = New System.Drawing.Size(49, 13)
    Me.lblClerkFileDate.TabIndex = 5
    Me.lblClerkFileDate.Text = "&File Date"
    Me.lblClerkFileDate.Visible = False
    '
    'ugbCaseCharges
    '
    Me.ugbCaseCharges.Controls.Add(Me.chkSeparateCasePerCharge)
    Me.ugbCaseCharges.Controls.Add(Me.picDeleteCharge)
    Me.ugbCaseCharges.Controls.Add(Me.picDuplicate)
    Me.ugbCaseCharges.Controls.Add(Me.fgCaseCharges)
    Me.ugbCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
    Appearance36.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance36.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance36.FontData.BoldAsString = "True"
    Appearance36.FontData.Name = "Tahoma"
    Appearance36.Image = My.Resources.Resources.Portfolio_16
    Me.ugbCaseCharges.HeaderAppearance = Appearance36
    Me.ugbCaseCharges.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbCaseCharges.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbCaseCharges.Location = New System.Drawing.Point(0, 0)
    Me.ugbCaseCharges.Name = "ugbCaseCharges"
    Me.ugbCaseCharges.Size = New System.Drawing.Size(1105, 136)
    Me.ugbCaseCharges.TabIndex = 0
    Me.ugbCaseCharges.Text = "Charges"
    Me.ugbCaseCharges.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
    Me.ugbCaseCharges.Visible = False
    '
    'chkSeparateCasePerCharge
    '
    Me.chkSeparateCasePerCharge.AutoSize = True
    Me.chkSeparateCasePerCharge.BackColor = System.Drawing.Color.Transparent
    Me.chkSeparateCasePerCharge.Checked = True
    Me.chkSeparateCasePerCharge.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkSeparateCasePerCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkSeparateCasePerCharge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.chkSeparateCasePerCharge.Location = New System.Drawing.Point(158, 3)
    Me.chkSeparateCasePerCharge.Name = "chkSeparateCasePerCharge"
    Me.chkSeparateCasePerCharge.Size = New System.Drawing.Size(176, 17)
    Me.chkSeparateCasePerCharge.TabIndex = 3
    Me.chkSeparateCasePerCharge.Text = "Separate Case Per Charge"
    Me.chkSeparateCasePerCharge.UseVisualStyleBackColor = False
    '
    'picDeleteCharge
    '
    Me.picDeleteCharge.BackColor = System.Drawing.Color.Transparent
    Me.picDeleteCharge.Cursor = System.Windows.Forms.Cursors.Hand
    Me.picDeleteCharge.Image = My.Resources.Resources.DeleteCharge_16
    Me.picDeleteCharge.Location = New System.Drawing.Point(131, 3)
    Me.picDeleteCharge.Name = "picDeleteCharge"
    Me.picDeleteCharge.Size = New System.Drawing.Size(16, 16)
    Me.picDeleteCharge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.picDeleteCharge.TabIndex = 2
    Me.picDeleteCharge.TabStop = False
    Me.ttpToolTip1.SetToolTip(Me.picDeleteCharge, "Delete Charge (Ctrl+D)")
    '
    'picDuplicate
    '
    Me.picDuplicate.BackColor = System.Drawing.Color.Transparent
    Me.picDuplicate.Cursor = System.Windows.Forms.Cursors.Hand
    Me.picDuplicate.Image = My.Resources.Resources.copy_charge16
    Me.picDuplicate.Location = New System.Drawing.Point(109, 3)
    Me.picDuplicate.Name = "picDuplicate"
    Me.picDuplicate.Size = New System.Drawing.Size(16, 16)
    Me.picDuplicate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.picDuplicate.TabIndex = 1
    Me.picDuplicate.TabStop = False
    Me.ttpToolTip1.SetToolTip(Me.picDuplicate, "Duplicate Charge")
    '
    'fgCaseCharges
    '
    Me.fgCaseCharges.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
    Me.fgCaseCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
    Me.fgCaseCharges.ColumnInfo = resources.GetString("fgCaseCharges.ColumnInfo")
    Me.fgCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
    Me.fgCaseCharges.ExtendLastCol = True
    Me.fgCaseCharges.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
    Me.fgCaseCharges.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
    Me.fgCaseCharges.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
    Me.fgCaseCharges.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
    Me.fgCaseCharges.Location = New System.Drawing.Point(3, 22)
    Me.fgCaseCharges.Name = "fgCaseCharges"
    Me.fgCaseCharges.Rows.Count = 1
    Me.fgCaseCharges.Rows.DefaultSize = 17
    Me.fgCaseCharges.Rows.MinSize = 21
    Me.fgCaseCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
    Me.fgCaseCharges.ShowCursor = True
    Me.fgCaseCharges.Size = New System.Drawing.Size(1099, 111)
    Me.fgCaseCharges.StyleInfo = resources.GetString("fgCaseCharges.StyleInfo")
    Me.fgCaseCharges.TabIndex = 0
    '
    'ugbCaseFees
    '
    Appearance37.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance37.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance37.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance37.FontData.BoldAsString = "True"
    Appearance37.FontData.Name = "Tahoma"
    Me.ugbCaseFees.HeaderAppearance = Appearance37
    Me.ugbCaseFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbCaseFees.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbCaseFees.Location = New System.Drawing.Point(325, 499)
    Me.ugbCaseFees.Name = "ugbCaseFees"
    Me.ugbCaseFees.Size = New System.Drawing.Size(142, 23)
    Me.ugbCaseFees.TabIndex = 4
    Me.ugbCaseFees.Text = "Enter Fees"
    Me.ugbCaseFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
    Me.ugbCaseFees.Visible = False
    '
    'ugbCitation
    '
    Appearance40.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance40.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance40.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance40.FontData.BoldAsString = "True"
    Appearance40.FontData.Name = "Tahoma"
    Me.ugbCitation.HeaderAppearance = Appearance40
    Me.ugbCitation.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbCitation.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbCitation.Location = New System.Drawing.Point(322, 470)
    Me.ugbCitation.Name = "ugbCitation"
    Me.ugbCitation.Size = New System.Drawing.Size(170, 23)
    Me.ugbCitation.TabIndex = 4
    Me.ugbCitation.Text = "Enter Citation"
    Me.ugbCitation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
    Me.ugbCitation.Visible = False
    '
    'ugbCaseDockets
    '
    Me.ugbCaseDockets.Controls.Add(Me.pnlCaseDockets)
    Appearance41.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance41.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance41.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance41.FontData.BoldAsString = "True"
    Appearance41.FontData.Name = "Tahoma"
    Me.ugbCaseDockets.HeaderAppearance = Appearance41
    Me.ugbCaseDockets.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
    Me.ugbCaseDockets.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
    Me.ugbCaseDockets.Location = New System.Drawing.Point(325, 440)
    Me.ugbCaseDockets.Name = "ugbCaseDockets"
    Me.ugbCaseDockets.Size = New System.Drawing.Size(154, 24)
    Me.ugbCaseDockets.TabIndex = 4
    Me.ugbCaseDockets.Text = "Enter Case Dockets"
    Me.ugbCaseDockets.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
    Me.ugbCaseDockets.Visible = False
    '
    'pnlCaseDockets
    '
    Me.pnlCaseDockets.Location = New System.Drawing.Point(61, 64)
    Me.pnlCaseDockets.Name = "pnlCaseDockets"
    Me.pnlCaseDockets.Size = New System.Drawing.Size(570, 294)
    Me.pnlCaseDockets.TabIndex = 0
    Me.pnlCaseDockets.Visible = False
    '
    'pnlBottom
    '
    Me.pnlBottom.Controls.Add(Me.chkAutoClose)
    Me.pnlBottom.Controls.Add(Me.chkOpenInList)
    Me.pnlBottom.Controls.Add(Me.chkOpenInTabs)
    Me.pnlBottom.Controls.Add(Me.btnAddCodefendant)
    Me.pnlBottom.Controls.Add(Me.btnClear)
    Me.pnlBottom.Controls.Add(Me.btnFinish)
    Me.pnlBottom.Controls.Add(Me.btnNext)
    Me.pnlBottom.Controls.Add(Me.btnBack)
    Me.pnlBottom.Controls.Add(Me.btnFinishAdd)
    Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlBottom.Location = New System.Drawing.Point(0, 716)
    Me.pnlBottom.Name = "pnlBottom"
    Me.pnlBottom.Size = New System.Drawing.Size(1122, 40)
    Me.pnlBottom.TabIndex = 1
    '
    'chkAutoClose
    '
    Me.chkAutoClose.AutoSize = True
    Me.chkAutoClose.Checked = True
    Me.chkAutoClose.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkAutoClose.Location = New System.Drawing.Point(193, 10)
    Me.chkAutoClose.Name = "chkAutoClose"
    Me.chkAutoClose.Size = New System.Drawing.Size(77, 17)
    Me.chkAutoClose.TabIndex = 9
    Me.chkAutoClose.TabStop = False
    Me.chkAutoClose.Text = "Auto Close"
    Me.ttpToolTip1.SetToolTip(Me.chkAutoClose, "Auto Close After Case Creation")
    Me.chkAutoClose.UseVisualStyleBackColor = True
    '
    'chkOpenInList
    '
    Me.chkOpenInList.AutoSize = True
    Me.chkOpenInList.Checked = True
    Me.chkOpenInList.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkOpenInList.Location = New System.Drawing.Point(109, 10)
    Me.chkOpenInList.Name = "chkOpenInList"
    Me.chkOpenInList.Size = New System.Drawing.Size(82, 17)
    Me.chkOpenInList.TabIndex = 8
    Me.chkOpenInList.TabStop = False
    Me.chkOpenInList.Text = "Open in List"
    Me.ttpToolTip1.SetToolTip(Me.chkOpenInList, "Open Each Case In a New Tab When you finish a Case")
    Me.chkOpenInList.UseVisualStyleBackColor = True
    '
    'chkOpenInTabs
    '
    Me.chkOpenInTabs.AutoSize = True
    Me.chkOpenInTabs.Checked = True
    Me.chkOpenInTabs.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkOpenInTabs.Location = New System.Drawing.Point(6, 10)
    Me.chkOpenInTabs.Name = "chkOpenInTabs"
    Me.chkOpenInTabs.Size = New System.Drawing.Size(90, 17)
    Me.chkOpenInTabs.TabIndex = 7
    Me.chkOpenInTabs.TabStop = False
    Me.chkOpenInTabs.Text = "Open in Tabs"
    Me.ttpToolTip1.SetToolTip(Me.chkOpenInTabs, "Open Each Case In a New Tab When you finish a Case")
    Me.chkOpenInTabs.UseVisualStyleBackColor = True
    '
    'btnAddCodefendant
    '
    Me.btnAddCodefendant.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnAddCodefendant.Enabled = False
    Me.btnAddCodefendant.Location = New System.Drawing.Point(476, 6)
    Me.btnAddCodefendant.Name = "btnAddCodefendant"
    Me.btnAddCodefendant.Size = New System.Drawing.Size(101, 23)
    Me.btnAddCodefendant.TabIndex = 6
    Me.btnAddCodefendant.TabStop = False
    Me.btnAddCodefendant.Text = "Add Co&defendant"
    Me.ttpToolTip1.SetToolTip(Me.btnAddCodefendant, "Finish this Case and Add a Codefendant Case")
    Me.btnAddCodefendant.UseVisualStyleBackColor = True
    Me.btnAddCodefendant.Visible = False
    '
    'btnClear
    '
    Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnClear.Location = New System.Drawing.Point(1041, 6)
    Me.btnClear.Name = "btnClear"
    Me.btnClear.Size = New System.Drawing.Size(75, 23)
    Me.btnClear.TabIndex = 5
    Me.btnClear.TabStop = False
    Me.btnClear.Text = "Clear"
    Me.btnClear.UseVisualStyleBackColor = True
    '
    'btnFinish
    '
    Me.btnFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnFinish.Location = New System.Drawing.Point(583, 6)
    Me.btnFinish.Name = "btnFinish"
    Me.btnFinish.Size = New System.Drawing.Size(75, 23)
    Me.btnFinish.TabIndex = 4
    Me.btnFinish.TabStop = False
    Me.btnFinish.Text = "Finis&h"
    Me.ttpToolTip1.SetToolTip(Me.btnFinish, "Finish This Case and Exit")
    Me.btnFinish.UseVisualStyleBackColor = True
    Me.btnFinish.Visible = False
    '
    'btnNext
    '
    Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnNext.Location = New System.Drawing.Point(362, 6)
    Me.btnNext.Name = "btnNext"
    Me.btnNext.Size = New System.Drawing.Size(75, 23)
    Me.btnNext.TabIndex = 3
    Me.btnNext.TabStop = False
    Me.btnNext.Text = "&Next >"
    Me.ttpToolTip1.SetToolTip(Me.btnNext, "Move to the Next Page")
    Me.btnNext.UseVisualStyleBackColor = True
    Me.btnNext.Visible = False
    '
    'btnBack
    '
    Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnBack.Location = New System.Drawing.Point(281, 6)
    Me.btnBack.Name = "btnBack"
    Me.btnBack.Size = New System.Drawing.Size(75, 23)
    Me.btnBack.TabIndex = 2
    Me.btnBack.TabStop = False
    Me.btnBack.Text = "< Bac&k"
    Me.ttpToolTip1.SetToolTip(Me.btnBack, "Move to the Prior Page")
    Me.btnBack.UseVisualStyleBackColor = True
    Me.btnBack.Visible = False
    '
    'btnFinishAdd
    '
    Me.btnFinishAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnFinishAdd.Location = New System.Drawing.Point(960, 6)
    Me.btnFinishAdd.Name = "btnFinishAdd"
    Me.btnFinishAdd.Size = New System.Drawing.Size(75, 23)
    Me.btnFinishAdd.TabIndex = 5
    Me.btnFinishAdd.TabStop = False
    Me.btnFinishAdd.Text = "Create"
    Me.btnFinishAdd.UseVisualStyleBackColor = True
    '
    'pnlMain
    '
    Me.pnlMain.AutoScroll = True
    Me.pnlMain.Controls.Add(Me.pnlWarrants)
    Me.pnlMain.Controls.Add(Me.pnlEvents)
    Me.pnlMain.Controls.Add(Me.pnlCharges)
    Me.pnlMain.Controls.Add(Me.pnlParties)
    Me.pnlMain.Controls.Add(Me.ugbStep1)
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(0, 0)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(1122, 716)
    Me.pnlMain.TabIndex = 2
    '
    'pnlWarrants
    '
    Me.pnlWarrants.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlWarrants.Location = New System.Drawing.Point(0, 621)
    Me.pnlWarrants.Name = "pnlWarrants"
    Me.pnlWarrants.Size = New System.Drawing.Size(1105, 156)
    Me.pnlWarrants.TabIndex = 4
    '
    'pnlEvents
    '
    Me.pnlEvents.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlEvents.Location = New System.Drawing.Point(0, 480)
    Me.pnlEvents.Name = "pnlEvents"
    Me.pnlEvents.Size = New System.Drawing.Size(1105, 141)
    Me.pnlEvents.TabIndex = 3
    '
    'pnlCharges
    '
    Me.pnlCharges.Controls.Add(Me.ugbCaseCharges)
    Me.pnlCharges.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlCharges.Location = New System.Drawing.Point(0, 344)
    Me.pnlCharges.Name = "pnlCharges"
    Me.pnlCharges.Size = New System.Drawing.Size(1105, 136)
    Me.pnlCharges.TabIndex = 2
    '
    'pnlParties
    '
    Me.pnlParties.Controls.Add(Me.ugbPlaintiffs)
    Me.pnlParties.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlParties.Location = New System.Drawing.Point(0, 199)
    Me.pnlParties.Name = "pnlParties"
    Me.pnlParties.Size = New System.Drawing.Size(1105, 145)
    Me.pnlParties.TabIndex = 1
    '
    'MdiClientController1
    '
    Me.MdiClientController1.DoubleBuffer = False
    Me.MdiClientController1.ParentForm = Me
    '
    'MdiClientController2
    '
    Me.MdiClientController2.DoubleBuffer = False
    Me.MdiClientController2.ParentForm = Me
    '
    'ptlCountyBranch
    '
    Me.ptlCountyBranch.AutoSize = True
    Me.ptlCountyBranch.Location = New System.Drawing.Point(479, 7)
    Me.ptlCountyBranch.Name = "ptlCountyBranch"
    Me.ptlCountyBranch.FENRIZADisplayClassObject = Nothing
    Me.ptlCountyBranch.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
    Me.ptlCountyBranch.FENRIZAFilter.Field = Nothing
    Me.ptlCountyBranch.FENRIZAFilter.Value = Nothing
    Me.ptlCountyBranch.FENRIZASelectedObject = Nothing
    Me.ptlCountyBranch.Size = New System.Drawing.Size(85, 13)
    Me.ptlCountyBranch.TabIndex = 9
    Me.ptlCountyBranch.Text = "Branch Location"
    Me.ptlCountyBranch.Value = Nothing
    Me.ptlCountyBranch.Visible = False
    '
    'pitlCaseTypeDescription
    '
    Me.pitlCaseTypeDescription.AutoSize = True
    Me.pitlCaseTypeDescription.Location = New System.Drawing.Point(979, 7)
    Me.pitlCaseTypeDescription.Name = "pitlCaseTypeDescription"
    Me.pitlCaseTypeDescription.FENRIZADisplayClassObject = Nothing
    Me.pitlCaseTypeDescription.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
    Me.pitlCaseTypeDescription.FENRIZAFilter.Field = Nothing
    Me.pitlCaseTypeDescription.FENRIZAFilter.Value = Nothing
    Me.pitlCaseTypeDescription.FENRIZASelectedObject = Nothing
    Me.pitlCaseTypeDescription.Size = New System.Drawing.Size(114, 13)
    Me.pitlCaseTypeDescription.TabIndex = 6
    Me.pitlCaseTypeDescription.Text = "Case Type Description"
    Me.pitlCaseTypeDescription.Value = Nothing
    Me.pitlCaseTypeDescription.Visible = False
    '
    'pitlCourtTypeDescription
    '
    Me.pitlCourtTypeDescription.AutoSize = True
    Me.pitlCourtTypeDescription.Location = New System.Drawing.Point(185, 7)
    Me.pitlCourtTypeDescription.Name = "pitlCourtTypeDescription"
    Me.pitlCourtTypeDescription.FENRIZADisplayClassObject = Nothing
    Me.pitlCourtTypeDescription.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
    Me.pitlCourtTypeDescription.FENRIZAFilter.Field = Nothing
    Me.pitlCourtTypeDescription.FENRIZAFilter.Value = Nothing
    Me.pitlCourtTypeDescription.FENRIZASelectedObject = Nothing
    Me.pitlCourtTypeDescription.Size = New System.Drawing.Size(115, 13)
    Me.pitlCourtTypeDescription.TabIndex = 2
    Me.pitlCourtTypeDescription.Text = "Court Type Description"
    Me.pitlCourtTypeDescription.Value = Nothing
    '
    'pittCourtType
    '
    Me.pittCourtType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.pittCourtType.Location = New System.Drawing.Point(71, 3)
    Me.pittCourtType.LookupFieldDefault = Nothing
    Me.pittCourtType.Name = "pittCourtType"
    Me.pittCourtType.FENRIZADisplayClassObject = Nothing
    Me.pittCourtType.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
    Me.pittCourtType.FENRIZAFilter.Field = Nothing
    Me.pittCourtType.FENRIZAFilter.Value = Nothing
    Me.pittCourtType.FENRIZAForceUpperCase = True
    Me.pittCourtType.FENRIZALookupValueField = ""
    Me.pittCourtType.FENRIZASelectedObject = Nothing
    Me.pittCourtType.FENRIZAValueFieldName = Nothing
    Me.pittCourtType.ReadOnlyBackColor = System.Drawing.Color.LightGray
    Me.pittCourtType.Size = New System.Drawing.Size(88, 20)
    Me.pittCourtType.TabIndex = 0
    Me.pittCourtType.Value = ""
    '
    'frmNewCaseSimple
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoScroll = True
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClientSize = New System.Drawing.Size(1122, 756)
    Me.Controls.Add(Me.pnlMain)
    Me.Controls.Add(Me.pnlBottom)
    Me.Controls.Add(Me.ugbCaseDockets)
    Me.Controls.Add(Me.ugbCitation)
    Me.Controls.Add(Me.ugbCaseFees)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Name = "frmNewCaseSimple"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "New Case"
    CType(Me.ugbPlaintiffs, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ugbPlaintiffs.ResumeLayout(False)
    Me.ugbPlaintiffs.PerformLayout()
    CType(Me.fgParties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ugbStep1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ugbStep1.ResumeLayout(False)
    CType(Me.picDef, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlCourtType.ResumeLayout(False)
    Me.pnlCourtType.PerformLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ugbCaseCharges, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ugbCaseCharges.ResumeLayout(False)
    Me.ugbCaseCharges.PerformLayout()
    CType(Me.picDeleteCharge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picDuplicate, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fgCaseCharges, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ugbCitation, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ugbCaseDockets, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ugbCaseDockets.ResumeLayout(False)
    Me.pnlBottom.ResumeLayout(False)
    Me.pnlBottom.PerformLayout()
    Me.pnlMain.ResumeLayout(False)
    Me.pnlCharges.ResumeLayout(False)
    Me.pnlParties.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
