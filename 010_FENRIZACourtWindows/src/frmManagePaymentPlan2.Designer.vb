Partial Class frmManagePaymentPlan2
    Inherits FENRIZA.DradaNo.FENRIZAForm
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManagePaymentPlan2))
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
        Dim btnOpenPlan As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("search")
        Dim btnPrint As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim btnOpenPlanMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("search")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnPrintMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnPrintAgreementMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("printagreement")
        Dim btnPrintCouponsMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("printcoupons")
        Dim btnCustomMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("CustomPrintReports")
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlMid = New System.Windows.Forms.Panel
        Me.ugbPlanCaseFees = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.fgPaymentPlanCaseFees = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.splMid = New System.Windows.Forms.Splitter
        Me.ugbCaseFees = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.fgCaseFees = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.splMidBottom = New System.Windows.Forms.Splitter
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.ugbPaymentSchedule = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.fgSchedule = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlPlanSummary = New System.Windows.Forms.Panel
        Me.lblReplacePaymentPlanWithThisText = New System.Windows.Forms.Label
        Me.ugbInterest = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtInterestRate = New System.Windows.Forms.TextBox
        Me.chkApplyInterest = New System.Windows.Forms.CheckBox
        Me.chkSentToCollections = New System.Windows.Forms.CheckBox
        Me.ugbStartdate = New Infragistics.Win.Misc.UltraGroupBox
        Me.pdbStartDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.ugbPaymentInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.picRecurrence = New System.Windows.Forms.PictureBox
        Me.picCalc = New System.Windows.Forms.PictureBox
        Me.txtPaymentAmount = New System.Windows.Forms.TextBox
        Me.radPaymentAmount = New System.Windows.Forms.RadioButton
        Me.radNumberMonths = New System.Windows.Forms.RadioButton
        Me.txtMonths = New System.Windows.Forms.TextBox
        Me.splMidTop = New System.Windows.Forms.Splitter
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.ugbPaymentPlans = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgPaymentPlans = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tsPaymentPlans = New System.Windows.Forms.ToolStrip
        Me.btnAddPlan = New System.Windows.Forms.ToolStripButton
        Me.btnRemovePlan = New System.Windows.Forms.ToolStripButton
        Me.btnSplitPlan = New System.Windows.Forms.ToolStripButton
        Me.splTop = New System.Windows.Forms.Splitter
        Me.ugbCases = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgCases = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tsCases = New System.Windows.Forms.ToolStrip
        Me.btnAddCase = New System.Windows.Forms.ToolStripButton
        Me.btnRemoveCase = New System.Windows.Forms.ToolStripButton
        Me._pnlTop_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlTop_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlTop_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlTop_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlMain.SuspendLayout()
        Me.pnlMid.SuspendLayout()
        CType(Me.ugbPlanCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPlanCaseFees.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.fgPaymentPlanCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseFees.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.fgCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.ugbPaymentSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentSchedule.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.fgSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPlanSummary.SuspendLayout()
        CType(Me.ugbInterest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbInterest.SuspendLayout()
        CType(Me.ugbStartdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStartdate.SuspendLayout()
        CType(Me.ugbPaymentInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentInfo.SuspendLayout()
        CType(Me.picRecurrence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.ugbPaymentPlans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentPlans.SuspendLayout()
        CType(Me.fgPaymentPlans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsPaymentPlans.SuspendLayout()
        CType(Me.ugbCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCases.SuspendLayout()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsCases.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.pnlMid)
        Me.pnlMain.Controls.Add(Me.splMidBottom)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Controls.Add(Me.splMidTop)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 28)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1239, 599)
        Me.pnlMain.TabIndex = 5
        '
        'pnlMid
        '
        Me.pnlMid.Controls.Add(Me.ugbPlanCaseFees)
        Me.pnlMid.Controls.Add(Me.splMid)
        Me.pnlMid.Controls.Add(Me.ugbCaseFees)
        Me.pnlMid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMid.Location = New System.Drawing.Point(0, 178)
        Me.pnlMid.MinimumSize = New System.Drawing.Size(0, 187)
        Me.pnlMid.Name = "pnlMid"
        Me.pnlMid.Size = New System.Drawing.Size(1239, 188)
        Me.pnlMid.TabIndex = 42
        '
        'ugbPlanCaseFees
        '
        Me.ugbPlanCaseFees.Controls.Add(Me.Panel3)
        Me.ugbPlanCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance29.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance29.FontData.BoldAsString = "True"
        Appearance29.FontData.Name = "Tahoma"
        Me.ugbPlanCaseFees.HeaderAppearance = Appearance29
        Me.ugbPlanCaseFees.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbPlanCaseFees.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbPlanCaseFees.Location = New System.Drawing.Point(586, 0)
        Me.ugbPlanCaseFees.MinimumSize = New System.Drawing.Size(583, 187)
        Me.ugbPlanCaseFees.Name = "ugbPlanCaseFees"
        Me.ugbPlanCaseFees.Size = New System.Drawing.Size(653, 188)
        Me.ugbPlanCaseFees.TabIndex = 45
        Me.ugbPlanCaseFees.Text = "Payment Plan Case Fees"
        Me.ugbPlanCaseFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.fgPaymentPlanCaseFees)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(647, 164)
        Me.Panel3.TabIndex = 0
        '
        'fgPaymentPlanCaseFees
        '
        Me.fgPaymentPlanCaseFees.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPaymentPlanCaseFees.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgPaymentPlanCaseFees.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPaymentPlanCaseFees.BackColor = System.Drawing.Color.AliceBlue
        Me.fgPaymentPlanCaseFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPaymentPlanCaseFees.ColumnInfo = resources.GetString("fgPaymentPlanCaseFees.ColumnInfo")
        Me.fgPaymentPlanCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPaymentPlanCaseFees.ExtendLastCol = True
        Me.fgPaymentPlanCaseFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgPaymentPlanCaseFees.Location = New System.Drawing.Point(0, 0)
        Me.fgPaymentPlanCaseFees.Name = "fgPaymentPlanCaseFees"
        Me.fgPaymentPlanCaseFees.Rows.Count = 1
        Me.fgPaymentPlanCaseFees.Rows.DefaultSize = 19
        Me.fgPaymentPlanCaseFees.Rows.MinSize = 20
        Me.fgPaymentPlanCaseFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPaymentPlanCaseFees.Size = New System.Drawing.Size(647, 164)
        Me.fgPaymentPlanCaseFees.StyleInfo = resources.GetString("fgPaymentPlanCaseFees.StyleInfo")
        Me.fgPaymentPlanCaseFees.TabIndex = 8
        '
        'splMid
        '
        Me.splMid.Location = New System.Drawing.Point(583, 0)
        Me.splMid.Name = "splMid"
        Me.splMid.Size = New System.Drawing.Size(3, 188)
        Me.splMid.TabIndex = 4
        Me.splMid.TabStop = False
        '
        'ugbCaseFees
        '
        Me.ugbCaseFees.Controls.Add(Me.Panel6)
        Me.ugbCaseFees.Dock = System.Windows.Forms.DockStyle.Left
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance33.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance33.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance33.FontData.BoldAsString = "True"
        Appearance33.FontData.Name = "Tahoma"
        Me.ugbCaseFees.HeaderAppearance = Appearance33
        Me.ugbCaseFees.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCaseFees.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbCaseFees.Location = New System.Drawing.Point(0, 0)
        Me.ugbCaseFees.Name = "ugbCaseFees"
        Me.ugbCaseFees.Size = New System.Drawing.Size(583, 188)
        Me.ugbCaseFees.TabIndex = 44
        Me.ugbCaseFees.Text = "Case Fees"
        Me.ugbCaseFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel6
        '
        Me.Panel6.AutoScroll = True
        Me.Panel6.Controls.Add(Me.fgCaseFees)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 21)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(577, 164)
        Me.Panel6.TabIndex = 0
        '
        'fgCaseFees
        '
        Me.fgCaseFees.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCaseFees.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCaseFees.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCaseFees.BackColor = System.Drawing.Color.AliceBlue
        Me.fgCaseFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseFees.ColumnInfo = resources.GetString("fgCaseFees.ColumnInfo")
        Me.fgCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseFees.ExtendLastCol = True
        Me.fgCaseFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseFees.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseFees.Name = "fgCaseFees"
        Me.fgCaseFees.Rows.Count = 1
        Me.fgCaseFees.Rows.DefaultSize = 19
        Me.fgCaseFees.Rows.MinSize = 20
        Me.fgCaseFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseFees.Size = New System.Drawing.Size(577, 164)
        Me.fgCaseFees.StyleInfo = resources.GetString("fgCaseFees.StyleInfo")
        Me.fgCaseFees.TabIndex = 8
        '
        'splMidBottom
        '
        Me.splMidBottom.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.splMidBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.splMidBottom.Location = New System.Drawing.Point(0, 366)
        Me.splMidBottom.Name = "splMidBottom"
        Me.splMidBottom.Size = New System.Drawing.Size(1239, 3)
        Me.splMidBottom.TabIndex = 43
        Me.splMidBottom.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.ugbPaymentSchedule)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 369)
        Me.pnlBottom.MaximumSize = New System.Drawing.Size(0, 300)
        Me.pnlBottom.MinimumSize = New System.Drawing.Size(0, 230)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1239, 230)
        Me.pnlBottom.TabIndex = 44
        '
        'ugbPaymentSchedule
        '
        Me.ugbPaymentSchedule.Controls.Add(Me.Panel4)
        Me.ugbPaymentSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance30.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance30.FontData.BoldAsString = "True"
        Appearance30.FontData.Name = "Tahoma"
        Me.ugbPaymentSchedule.HeaderAppearance = Appearance30
        Me.ugbPaymentSchedule.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbPaymentSchedule.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbPaymentSchedule.Location = New System.Drawing.Point(0, 0)
        Me.ugbPaymentSchedule.Name = "ugbPaymentSchedule"
        Me.ugbPaymentSchedule.Size = New System.Drawing.Size(1239, 230)
        Me.ugbPaymentSchedule.TabIndex = 44
        Me.ugbPaymentSchedule.Text = "Payment Schedule"
        Me.ugbPaymentSchedule.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.fgSchedule)
        Me.Panel4.Controls.Add(Me.pnlPlanSummary)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 21)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1233, 206)
        Me.Panel4.TabIndex = 0
        '
        'fgSchedule
        '
        Me.fgSchedule.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSchedule.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgSchedule.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSchedule.BackColor = System.Drawing.Color.AliceBlue
        Me.fgSchedule.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.fgSchedule.ColumnInfo = resources.GetString("fgSchedule.ColumnInfo")
        Me.fgSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSchedule.ExtendLastCol = True
        Me.fgSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgSchedule.Location = New System.Drawing.Point(272, 0)
        Me.fgSchedule.Name = "fgSchedule"
        Me.fgSchedule.Rows.Count = 1
        Me.fgSchedule.Rows.DefaultSize = 19
        Me.fgSchedule.Rows.MinSize = 20
        Me.fgSchedule.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgSchedule.Size = New System.Drawing.Size(961, 206)
        Me.fgSchedule.StyleInfo = resources.GetString("fgSchedule.StyleInfo")
        Me.fgSchedule.TabIndex = 8
        '
        'pnlPlanSummary
        '
        Me.pnlPlanSummary.AutoScroll = True
        Me.pnlPlanSummary.Controls.Add(Me.lblReplacePaymentPlanWithThisText)
        Me.pnlPlanSummary.Controls.Add(Me.ugbInterest)
        Me.pnlPlanSummary.Controls.Add(Me.chkSentToCollections)
        Me.pnlPlanSummary.Controls.Add(Me.ugbStartdate)
        Me.pnlPlanSummary.Controls.Add(Me.ugbPaymentInfo)
        Me.pnlPlanSummary.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlPlanSummary.Location = New System.Drawing.Point(0, 0)
        Me.pnlPlanSummary.Name = "pnlPlanSummary"
        Me.pnlPlanSummary.Size = New System.Drawing.Size(272, 206)
        Me.pnlPlanSummary.TabIndex = 9
        '
        'lblReplacePaymentPlanWithThisText
        '
        Me.lblReplacePaymentPlanWithThisText.AutoSize = True
        Me.lblReplacePaymentPlanWithThisText.Location = New System.Drawing.Point(9, 0)
        Me.lblReplacePaymentPlanWithThisText.Name = "lblReplacePaymentPlanWithThisText"
        Me.lblReplacePaymentPlanWithThisText.Size = New System.Drawing.Size(72, 13)
        Me.lblReplacePaymentPlanWithThisText.TabIndex = 24
        Me.lblReplacePaymentPlanWithThisText.Text = "Payment Plan"
        Me.lblReplacePaymentPlanWithThisText.Visible = False
        '
        'ugbInterest
        '
        Me.ugbInterest.Controls.Add(Me.Label3)
        Me.ugbInterest.Controls.Add(Me.txtInterestRate)
        Me.ugbInterest.Controls.Add(Me.chkApplyInterest)
        Me.ugbInterest.Location = New System.Drawing.Point(272, 22)
        Me.ugbInterest.Name = "ugbInterest"
        Me.ugbInterest.Size = New System.Drawing.Size(254, 58)
        Me.ugbInterest.TabIndex = 6
        Me.ugbInterest.Text = "Interest"
        Me.ugbInterest.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Rate"
        '
        'txtInterestRate
        '
        Me.txtInterestRate.Enabled = False
        Me.txtInterestRate.Location = New System.Drawing.Point(41, 23)
        Me.txtInterestRate.Name = "txtInterestRate"
        Me.txtInterestRate.Size = New System.Drawing.Size(45, 20)
        Me.txtInterestRate.TabIndex = 5
        Me.txtInterestRate.TabStop = False
        '
        'chkApplyInterest
        '
        Me.chkApplyInterest.AutoSize = True
        Me.chkApplyInterest.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyInterest.Location = New System.Drawing.Point(106, 25)
        Me.chkApplyInterest.Name = "chkApplyInterest"
        Me.chkApplyInterest.Size = New System.Drawing.Size(102, 17)
        Me.chkApplyInterest.TabIndex = 6
        Me.chkApplyInterest.Text = "Interest Ordered"
        Me.chkApplyInterest.UseVisualStyleBackColor = True
        '
        'chkSentToCollections
        '
        Me.chkSentToCollections.AutoSize = True
        Me.chkSentToCollections.Location = New System.Drawing.Point(12, 166)
        Me.chkSentToCollections.Name = "chkSentToCollections"
        Me.chkSentToCollections.Size = New System.Drawing.Size(221, 17)
        Me.chkSentToCollections.TabIndex = 9
        Me.chkSentToCollections.Text = "Sent To Collections (01/01/1900) ($0.01)"
        Me.chkSentToCollections.UseVisualStyleBackColor = True
        '
        'ugbStartdate
        '
        Me.ugbStartdate.Controls.Add(Me.pdbStartDate)
        Me.ugbStartdate.Location = New System.Drawing.Point(12, 111)
        Me.ugbStartdate.Name = "ugbStartdate"
        Me.ugbStartdate.Size = New System.Drawing.Size(254, 49)
        Me.ugbStartdate.TabIndex = 8
        Me.ugbStartdate.Text = "StartDate"
        '
        'pdbStartDate
        '
        Me.pdbStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbStartDate.IsInFrmScanBatch = False
        Me.pdbStartDate.Location = New System.Drawing.Point(19, 19)
        Me.pdbStartDate.LookupKeyCode = System.Windows.Forms.Keys.None
        Me.pdbStartDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbStartDate.MinDate = New Date(CType(0, Long))
        Me.pdbStartDate.Name = "pdbStartDate"
        Me.pdbStartDate.Size = New System.Drawing.Size(111, 21)
        Me.pdbStartDate.TabIndex = 7
        Me.pdbStartDate.Value = New Date(CType(0, Long))
        '
        'ugbPaymentInfo
        '
        Me.ugbPaymentInfo.Controls.Add(Me.Label4)
        Me.ugbPaymentInfo.Controls.Add(Me.picRecurrence)
        Me.ugbPaymentInfo.Controls.Add(Me.picCalc)
        Me.ugbPaymentInfo.Controls.Add(Me.txtPaymentAmount)
        Me.ugbPaymentInfo.Controls.Add(Me.radPaymentAmount)
        Me.ugbPaymentInfo.Controls.Add(Me.radNumberMonths)
        Me.ugbPaymentInfo.Controls.Add(Me.txtMonths)
        Me.ugbPaymentInfo.Location = New System.Drawing.Point(12, 16)
        Me.ugbPaymentInfo.Name = "ugbPaymentInfo"
        Me.ugbPaymentInfo.Size = New System.Drawing.Size(254, 89)
        Me.ugbPaymentInfo.TabIndex = 4
        Me.ugbPaymentInfo.Text = "Payment Determination"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Calendar Based Recurrence"
        '
        'picRecurrence
        '
        Me.picRecurrence.Image = My.Resources.Resources.Calendar2_16
        Me.picRecurrence.Location = New System.Drawing.Point(153, 68)
        Me.picRecurrence.Name = "picRecurrence"
        Me.picRecurrence.Size = New System.Drawing.Size(16, 16)
        Me.picRecurrence.TabIndex = 7
        Me.picRecurrence.TabStop = False
        '
        'picCalc
        '
        Me.picCalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalc.Image = My.Resources.Resources.Calculator_16
        Me.picCalc.Location = New System.Drawing.Point(210, 44)
        Me.picCalc.Name = "picCalc"
        Me.picCalc.Size = New System.Drawing.Size(18, 19)
        Me.picCalc.TabIndex = 5
        Me.picCalc.TabStop = False
        '
        'txtPaymentAmount
        '
        Me.txtPaymentAmount.Location = New System.Drawing.Point(129, 44)
        Me.txtPaymentAmount.Name = "txtPaymentAmount"
        Me.txtPaymentAmount.Size = New System.Drawing.Size(79, 20)
        Me.txtPaymentAmount.TabIndex = 4
        '
        'radPaymentAmount
        '
        Me.radPaymentAmount.AutoSize = True
        Me.radPaymentAmount.Location = New System.Drawing.Point(9, 45)
        Me.radPaymentAmount.Name = "radPaymentAmount"
        Me.radPaymentAmount.Size = New System.Drawing.Size(105, 17)
        Me.radPaymentAmount.TabIndex = 3
        Me.radPaymentAmount.TabStop = True
        Me.radPaymentAmount.Text = "Payment Amount"
        Me.radPaymentAmount.UseVisualStyleBackColor = True
        '
        'radNumberMonths
        '
        Me.radNumberMonths.AutoSize = True
        Me.radNumberMonths.Location = New System.Drawing.Point(9, 22)
        Me.radNumberMonths.Name = "radNumberMonths"
        Me.radNumberMonths.Size = New System.Drawing.Size(100, 17)
        Me.radNumberMonths.TabIndex = 1
        Me.radNumberMonths.TabStop = True
        Me.radNumberMonths.Text = "Number Months"
        Me.radNumberMonths.UseVisualStyleBackColor = True
        '
        'txtMonths
        '
        Me.txtMonths.Location = New System.Drawing.Point(129, 21)
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.Size = New System.Drawing.Size(79, 20)
        Me.txtMonths.TabIndex = 2
        '
        'splMidTop
        '
        Me.splMidTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.splMidTop.Location = New System.Drawing.Point(0, 175)
        Me.splMidTop.Name = "splMidTop"
        Me.splMidTop.Size = New System.Drawing.Size(1239, 3)
        Me.splMidTop.TabIndex = 41
        Me.splMidTop.TabStop = False
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.ugbPaymentPlans)
        Me.pnlTop.Controls.Add(Me.splTop)
        Me.pnlTop.Controls.Add(Me.ugbCases)
        Me.pnlTop.Controls.Add(Me._pnlTop_Toolbars_Dock_Area_Left)
        Me.pnlTop.Controls.Add(Me._pnlTop_Toolbars_Dock_Area_Right)
        Me.pnlTop.Controls.Add(Me._pnlTop_Toolbars_Dock_Area_Bottom)
        Me.pnlTop.Controls.Add(Me._pnlTop_Toolbars_Dock_Area_Top)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.MaximumSize = New System.Drawing.Size(0, 250)
        Me.pnlTop.MinimumSize = New System.Drawing.Size(0, 175)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1239, 175)
        Me.pnlTop.TabIndex = 0
        '
        'ugbPaymentPlans
        '
        Me.ugbPaymentPlans.Controls.Add(Me.fgPaymentPlans)
        Me.ugbPaymentPlans.Controls.Add(Me.tsPaymentPlans)
        Me.ugbPaymentPlans.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance31.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance31.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.FontData.Name = "Tahoma"
        Me.ugbPaymentPlans.HeaderAppearance = Appearance31
        Me.ugbPaymentPlans.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbPaymentPlans.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbPaymentPlans.Location = New System.Drawing.Point(586, 0)
        Me.ugbPaymentPlans.MinimumSize = New System.Drawing.Size(583, 0)
        Me.ugbPaymentPlans.Name = "ugbPaymentPlans"
        Me.ugbPaymentPlans.Size = New System.Drawing.Size(653, 175)
        Me.ugbPaymentPlans.TabIndex = 48
        Me.ugbPaymentPlans.Text = "Payment Plans"
        Me.ugbPaymentPlans.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'fgPaymentPlans
        '
        Me.fgPaymentPlans.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPaymentPlans.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgPaymentPlans.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPaymentPlans.BackColor = System.Drawing.Color.AliceBlue
        Me.fgPaymentPlans.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPaymentPlans.ColumnInfo = resources.GetString("fgPaymentPlans.ColumnInfo")
        Me.fgPaymentPlans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPaymentPlans.ExtendLastCol = True
        Me.fgPaymentPlans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgPaymentPlans.Location = New System.Drawing.Point(3, 46)
        Me.fgPaymentPlans.Name = "fgPaymentPlans"
        Me.fgPaymentPlans.Rows.Count = 1
        Me.fgPaymentPlans.Rows.DefaultSize = 19
        Me.fgPaymentPlans.Rows.MinSize = 20
        Me.fgPaymentPlans.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPaymentPlans.Size = New System.Drawing.Size(647, 126)
        Me.fgPaymentPlans.StyleInfo = resources.GetString("fgPaymentPlans.StyleInfo")
        Me.fgPaymentPlans.TabIndex = 7
        '
        'tsPaymentPlans
        '
        Me.tsPaymentPlans.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsPaymentPlans.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPaymentPlans.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddPlan, Me.btnRemovePlan, Me.btnSplitPlan})
        Me.tsPaymentPlans.Location = New System.Drawing.Point(3, 21)
        Me.tsPaymentPlans.Name = "tsPaymentPlans"
        Me.tsPaymentPlans.Size = New System.Drawing.Size(647, 25)
        Me.tsPaymentPlans.TabIndex = 8
        Me.tsPaymentPlans.Text = "ToolStrip1"
        '
        'btnAddPlan
        '
        Me.btnAddPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddPlan.Image = My.Resources.Resources.Add_16
        Me.btnAddPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddPlan.Name = "btnAddPlan"
        Me.btnAddPlan.Size = New System.Drawing.Size(23, 22)
        Me.btnAddPlan.Text = "Add Plan"
        Me.btnAddPlan.ToolTipText = "Add Plan"
        '
        'btnRemovePlan
        '
        Me.btnRemovePlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemovePlan.Image = My.Resources.Resources.Delete_16
        Me.btnRemovePlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemovePlan.Name = "btnRemovePlan"
        Me.btnRemovePlan.Size = New System.Drawing.Size(23, 22)
        Me.btnRemovePlan.Text = "Remove Plan"
        Me.btnRemovePlan.ToolTipText = "Remove Plan"
        '
        'btnSplitPlan
        '
        Me.btnSplitPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSplitPlan.Image = My.Resources.Resources.Accounts_16
        Me.btnSplitPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplitPlan.Name = "btnSplitPlan"
        Me.btnSplitPlan.Size = New System.Drawing.Size(23, 22)
        Me.btnSplitPlan.Text = "Split Plan"
        Me.btnSplitPlan.ToolTipText = "Split"
        '
        'splTop
        '
        Me.splTop.Location = New System.Drawing.Point(583, 0)
        Me.splTop.Name = "splTop"
        Me.splTop.Size = New System.Drawing.Size(3, 175)
        Me.splTop.TabIndex = 4
        Me.splTop.TabStop = False
        '
        'ugbCases
        '
        Me.ugbCases.Controls.Add(Me.fgCases)
        Me.ugbCases.Controls.Add(Me.tsCases)
        Me.ugbCases.Dock = System.Windows.Forms.DockStyle.Left
        Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance32.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance32.FontData.BoldAsString = "True"
        Appearance32.FontData.Name = "Tahoma"
        Me.ugbCases.HeaderAppearance = Appearance32
        Me.ugbCases.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCases.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbCases.Location = New System.Drawing.Point(0, 0)
        Me.ugbCases.MinimumSize = New System.Drawing.Size(583, 175)
        Me.ugbCases.Name = "ugbCases"
        Me.ugbCases.Size = New System.Drawing.Size(583, 175)
        Me.ugbCases.TabIndex = 3
        Me.ugbCases.Text = "Cases"
        Me.ugbCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'fgCases
        '
        Me.fgCases.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCases.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCases.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCases.BackColor = System.Drawing.Color.AliceBlue
        Me.fgCases.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCases.ColumnInfo = resources.GetString("fgCases.ColumnInfo")
        Me.fgCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCases.ExtendLastCol = True
        Me.fgCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCases.Location = New System.Drawing.Point(3, 46)
        Me.fgCases.Name = "fgCases"
        Me.fgCases.Rows.Count = 1
        Me.fgCases.Rows.DefaultSize = 19
        Me.fgCases.Rows.MinSize = 20
        Me.fgCases.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCases.Size = New System.Drawing.Size(577, 126)
        Me.fgCases.StyleInfo = resources.GetString("fgCases.StyleInfo")
        Me.fgCases.TabIndex = 7
        '
        'tsCases
        '
        Me.tsCases.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsCases.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCases.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddCase, Me.btnRemoveCase})
        Me.tsCases.Location = New System.Drawing.Point(3, 21)
        Me.tsCases.Name = "tsCases"
        Me.tsCases.Size = New System.Drawing.Size(577, 25)
        Me.tsCases.TabIndex = 9
        Me.tsCases.Text = "ToolStrip2"
        '
        'btnAddCase
        '
        Me.btnAddCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddCase.Image = My.Resources.Resources.Add_16
        Me.btnAddCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddCase.Name = "btnAddCase"
        Me.btnAddCase.Size = New System.Drawing.Size(23, 22)
        Me.btnAddCase.Text = "Add Case"
        Me.btnAddCase.ToolTipText = "Add Case"
        '
        'btnRemoveCase
        '
        Me.btnRemoveCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemoveCase.Image = My.Resources.Resources.Delete_16
        Me.btnRemoveCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveCase.Name = "btnRemoveCase"
        Me.btnRemoveCase.Size = New System.Drawing.Size(23, 22)
        Me.btnRemoveCase.Text = "Remove Case"
        Me.btnRemoveCase.ToolTipText = "Remove Case"
        '
        '_pnlTop_Toolbars_Dock_Area_Left
        '
        Me._pnlTop_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTop_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTop_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlTop_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTop_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._pnlTop_Toolbars_Dock_Area_Left.Name = "_pnlTop_Toolbars_Dock_Area_Left"
        Me._pnlTop_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 175)
        '
        '_pnlTop_Toolbars_Dock_Area_Right
        '
        Me._pnlTop_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTop_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTop_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlTop_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTop_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1239, 0)
        Me._pnlTop_Toolbars_Dock_Area_Right.Name = "_pnlTop_Toolbars_Dock_Area_Right"
        Me._pnlTop_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 175)
        '
        '_pnlTop_Toolbars_Dock_Area_Bottom
        '
        Me._pnlTop_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTop_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTop_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlTop_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTop_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 175)
        Me._pnlTop_Toolbars_Dock_Area_Bottom.Name = "_pnlTop_Toolbars_Dock_Area_Bottom"
        Me._pnlTop_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1239, 0)
        '
        '_pnlTop_Toolbars_Dock_Area_Top
        '
        Me._pnlTop_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTop_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTop_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlTop_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTop_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlTop_Toolbars_Dock_Area_Top.Name = "_pnlTop_Toolbars_Dock_Area_Top"
        Me._pnlTop_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1239, 0)
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 627)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(1239, 40)
        Me.pnlButtons.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(1066, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(1155, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        '_frmManagePaymentPlan2_Toolbars_Dock_Area_Right
        '
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1239, 28)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.Name = "_frmManagePaymentPlan2_Toolbars_Dock_Area_Right"
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 639)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(FENRIZA.DradaNo.FENRIZAForm)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.SettingsKey = "frmManagePaymentPlan.utmMain"
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        btnPrint.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnOpenPlan, btnPrint})
        UltraToolbar1.Text = "UltraToolbar1"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance34.Image = My.Resources.Resources.Folder_16
        btnOpenPlanMenu.SharedPropsInternal.AppearancesSmall.Appearance = Appearance34
        btnOpenPlanMenu.SharedPropsInternal.Caption = "Open Plan"
        Appearance36.Image = My.Resources.Resources.Printer_32
        btnPrintMenu.SharedPropsInternal.AppearancesLarge.Appearance = Appearance36
        Appearance35.Image = My.Resources.Resources.Printer_16
        btnPrintMenu.SharedPropsInternal.AppearancesSmall.Appearance = Appearance35
        btnPrintMenu.SharedPropsInternal.Caption = "Print"
        btnPrintAgreementMenu.SharedPropsInternal.Caption = "Agreement"
        btnPrintCouponsMenu.SharedPropsInternal.Caption = "Coupons"
        btnPrintCouponsMenu.SharedPropsInternal.DisplayStyle = CType(4, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        btnCustomMenu.SharedPropsInternal.Caption = "Custom"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnOpenPlanMenu, btnPrintMenu, btnPrintAgreementMenu, btnPrintCouponsMenu, btnCustomMenu})
        '
        '_frmManagePaymentPlan2_Toolbars_Dock_Area_Left
        '
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.Name = "_frmManagePaymentPlan2_Toolbars_Dock_Area_Left"
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 639)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom
        '
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 667)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.Name = "_frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom"
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1239, 0)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        '_frmManagePaymentPlan2_Toolbars_Dock_Area_Top
        '
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.Name = "_frmManagePaymentPlan2_Toolbars_Dock_Area_Top"
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1239, 28)
        Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        'frmManagePaymentPlan2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1239, 667)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmManagePaymentPlan2_Toolbars_Dock_Area_Top)
        Me.Name = "frmManagePaymentPlan2"
        Me.Text = "Manage Payment Plan"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMid.ResumeLayout(False)
        CType(Me.ugbPlanCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPlanCaseFees.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.fgPaymentPlanCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseFees.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.fgCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.ugbPaymentSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPaymentSchedule.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.fgSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPlanSummary.ResumeLayout(False)
        Me.pnlPlanSummary.PerformLayout()
        CType(Me.ugbInterest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbInterest.ResumeLayout(False)
        Me.ugbInterest.PerformLayout()
        CType(Me.ugbStartdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStartdate.ResumeLayout(False)
        CType(Me.ugbPaymentInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPaymentInfo.ResumeLayout(False)
        Me.ugbPaymentInfo.PerformLayout()
        CType(Me.picRecurrence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.ugbPaymentPlans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPaymentPlans.ResumeLayout(False)
        Me.ugbPaymentPlans.PerformLayout()
        CType(Me.fgPaymentPlans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsPaymentPlans.ResumeLayout(False)
        Me.tsPaymentPlans.PerformLayout()
        CType(Me.ugbCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCases.ResumeLayout(False)
        Me.ugbCases.PerformLayout()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsCases.ResumeLayout(False)
        Me.tsCases.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
