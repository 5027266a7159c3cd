Partial Class frmManagePaymentPlan
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManagePaymentPlan))
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar3 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("search")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addcase")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecase")
        Dim popupPrint As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("search")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool1_Large As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addcase")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool3_Large As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecase")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4_Large As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnFees")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popupPrint_Large As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim printAgreement1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("printagreement")
        Dim printCoupons1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("printcoupons")
        Dim popupCustomPrint_Large As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("CustomPrintReports")
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.scManagePaymentPlans = New System.Windows.Forms.SplitContainer
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlPlanSummary = New System.Windows.Forms.Panel
        Me.ugbPlan = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblNumberMonths = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTotalAmountOutstanding = New System.Windows.Forms.Label
        Me.lblTotalAmountPaid = New System.Windows.Forms.Label
        Me.lblPaymentPlanNumber = New System.Windows.Forms.Label
        Me.lblReplacePaymentPlanWithThisText = New System.Windows.Forms.Label
        Me.ugbPaymentPlanType = New Infragistics.Win.Misc.UltraGroupBox
        Me.cboPaymentPlanType = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cboParty = New System.Windows.Forms.ComboBox
        Me.ugbInterest = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtInterestRate = New System.Windows.Forms.TextBox
        Me.chkApplyInterest = New System.Windows.Forms.CheckBox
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
        Me.btnSavePaymentPlan = New System.Windows.Forms.Button
        Me.chkSentToCollections = New System.Windows.Forms.CheckBox
        Me.scPaymentPlanCasesDetails = New System.Windows.Forms.SplitContainer
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ugbCaseFees = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.fgCaseFee = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.splitCaseAndCaseFees = New System.Windows.Forms.Splitter
        Me.fgCases = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.fgSchedule = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlMain.SuspendLayout()
        CType(Me.scManagePaymentPlans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scManagePaymentPlans.Panel1.SuspendLayout()
        Me.scManagePaymentPlans.Panel2.SuspendLayout()
        Me.scManagePaymentPlans.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.pnlPlanSummary.SuspendLayout()
        CType(Me.ugbPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPlan.SuspendLayout()
        CType(Me.ugbPaymentPlanType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentPlanType.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.ugbInterest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbInterest.SuspendLayout()
        CType(Me.ugbStartdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStartdate.SuspendLayout()
        CType(Me.ugbPaymentInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentInfo.SuspendLayout()
        CType(Me.picRecurrence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scPaymentPlanCasesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scPaymentPlanCasesDetails.Panel1.SuspendLayout()
        Me.scPaymentPlanCasesDetails.Panel2.SuspendLayout()
        Me.scPaymentPlanCasesDetails.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseFees.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.fgCaseFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.scManagePaymentPlans)
        Me.pnlMain.Controls.Add(Me.pnlButtons)
        Me.pnlMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 28)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(835, 644)
        Me.pnlMain.TabIndex = 0
        '
        'scManagePaymentPlans
        '
        Me.scManagePaymentPlans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scManagePaymentPlans.Location = New System.Drawing.Point(0, 0)
        Me.scManagePaymentPlans.Name = "scManagePaymentPlans"
        '
        'scManagePaymentPlans.Panel1
        '
        Me.scManagePaymentPlans.Panel1.Controls.Add(Me.UltraGroupBox1)
        Me.scManagePaymentPlans.Panel1.Padding = New System.Windows.Forms.Padding(2)
        '
        'scManagePaymentPlans.Panel2
        '
        Me.scManagePaymentPlans.Panel2.Controls.Add(Me.scPaymentPlanCasesDetails)
        Me.scManagePaymentPlans.Size = New System.Drawing.Size(835, 604)
        Me.scManagePaymentPlans.SplitterDistance = 279
        Me.scManagePaymentPlans.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.pnlPlanSummary)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance9
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(275, 600)
        Me.UltraGroupBox1.TabIndex = 38
        Me.UltraGroupBox1.Text = "Summary"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlPlanSummary
        '
        Me.pnlPlanSummary.AutoScroll = True
        Me.pnlPlanSummary.Controls.Add(Me.ugbPlan)
        Me.pnlPlanSummary.Controls.Add(Me.lblReplacePaymentPlanWithThisText)
        Me.pnlPlanSummary.Controls.Add(Me.ugbPaymentPlanType)
        Me.pnlPlanSummary.Controls.Add(Me.UltraGroupBox4)
        Me.pnlPlanSummary.Controls.Add(Me.ugbInterest)
        Me.pnlPlanSummary.Controls.Add(Me.ugbStartdate)
        Me.pnlPlanSummary.Controls.Add(Me.ugbPaymentInfo)
        Me.pnlPlanSummary.Controls.Add(Me.btnSavePaymentPlan)
        Me.pnlPlanSummary.Controls.Add(Me.chkSentToCollections)
        Me.pnlPlanSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPlanSummary.Location = New System.Drawing.Point(3, 21)
        Me.pnlPlanSummary.Name = "pnlPlanSummary"
        Me.pnlPlanSummary.Size = New System.Drawing.Size(269, 576)
        Me.pnlPlanSummary.TabIndex = 0
        '
        'ugbPlan
        '
        Me.ugbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbPlan.Controls.Add(Me.lblNumberMonths)
        Me.ugbPlan.Controls.Add(Me.Label6)
        Me.ugbPlan.Controls.Add(Me.Label5)
        Me.ugbPlan.Controls.Add(Me.Label1)
        Me.ugbPlan.Controls.Add(Me.Label2)
        Me.ugbPlan.Controls.Add(Me.lblTotalAmountOutstanding)
        Me.ugbPlan.Controls.Add(Me.lblTotalAmountPaid)
        Me.ugbPlan.Controls.Add(Me.lblPaymentPlanNumber)
        Me.ugbPlan.Location = New System.Drawing.Point(13, 8)
        Me.ugbPlan.Name = "ugbPlan"
        Me.ugbPlan.Size = New System.Drawing.Size(228, 108)
        Me.ugbPlan.TabIndex = 2
        Me.ugbPlan.Text = "Plan"
        '
        'lblNumberMonths
        '
        Me.lblNumberMonths.AutoSize = True
        Me.lblNumberMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNumberMonths.Location = New System.Drawing.Point(94, 83)
        Me.lblNumberMonths.Name = "lblNumberMonths"
        Me.lblNumberMonths.Size = New System.Drawing.Size(14, 13)
        Me.lblNumberMonths.TabIndex = 23
        Me.lblNumberMonths.Text = "6"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "# Payments"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Contract #"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Total Amount"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Amount Paid"
        '
        'lblTotalAmountOutstanding
        '
        Me.lblTotalAmountOutstanding.AutoSize = True
        Me.lblTotalAmountOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmountOutstanding.Location = New System.Drawing.Point(91, 39)
        Me.lblTotalAmountOutstanding.Name = "lblTotalAmountOutstanding"
        Me.lblTotalAmountOutstanding.Size = New System.Drawing.Size(39, 13)
        Me.lblTotalAmountOutstanding.TabIndex = 18
        Me.lblTotalAmountOutstanding.Text = "$0.00"
        '
        'lblTotalAmountPaid
        '
        Me.lblTotalAmountPaid.AutoSize = True
        Me.lblTotalAmountPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmountPaid.Location = New System.Drawing.Point(91, 61)
        Me.lblTotalAmountPaid.Name = "lblTotalAmountPaid"
        Me.lblTotalAmountPaid.Size = New System.Drawing.Size(39, 13)
        Me.lblTotalAmountPaid.TabIndex = 19
        Me.lblTotalAmountPaid.Text = "$0.00"
        '
        'lblPaymentPlanNumber
        '
        Me.lblPaymentPlanNumber.AutoSize = True
        Me.lblPaymentPlanNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentPlanNumber.Location = New System.Drawing.Point(94, 20)
        Me.lblPaymentPlanNumber.Name = "lblPaymentPlanNumber"
        Me.lblPaymentPlanNumber.Size = New System.Drawing.Size(42, 13)
        Me.lblPaymentPlanNumber.TabIndex = 21
        Me.lblPaymentPlanNumber.Text = "00000"
        '
        'lblReplacePaymentPlanWithThisText
        '
        Me.lblReplacePaymentPlanWithThisText.AutoSize = True
        Me.lblReplacePaymentPlanWithThisText.Location = New System.Drawing.Point(76, 53)
        Me.lblReplacePaymentPlanWithThisText.Name = "lblReplacePaymentPlanWithThisText"
        Me.lblReplacePaymentPlanWithThisText.Size = New System.Drawing.Size(72, 13)
        Me.lblReplacePaymentPlanWithThisText.TabIndex = 24
        Me.lblReplacePaymentPlanWithThisText.Text = "Payment Plan"
        Me.lblReplacePaymentPlanWithThisText.Visible = False
        '
        'ugbPaymentPlanType
        '
        Me.ugbPaymentPlanType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbPaymentPlanType.Controls.Add(Me.cboPaymentPlanType)
        Me.ugbPaymentPlanType.Location = New System.Drawing.Point(11, 331)
        Me.ugbPaymentPlanType.Name = "ugbPaymentPlanType"
        Me.ugbPaymentPlanType.Size = New System.Drawing.Size(228, 58)
        Me.ugbPaymentPlanType.TabIndex = 25
        Me.ugbPaymentPlanType.Text = "Payment Plan Type"
        '
        'cboPaymentPlanType
        '
        Me.cboPaymentPlanType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPaymentPlanType.FormattingEnabled = True
        Me.cboPaymentPlanType.Location = New System.Drawing.Point(9, 23)
        Me.cboPaymentPlanType.Name = "cboPaymentPlanType"
        Me.cboPaymentPlanType.Size = New System.Drawing.Size(211, 21)
        Me.cboPaymentPlanType.TabIndex = 8
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox4.Controls.Add(Me.cboParty)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(12, 269)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(228, 58)
        Me.UltraGroupBox4.TabIndex = 24
        Me.UltraGroupBox4.Text = "Responsible Party"
        '
        'cboParty
        '
        Me.cboParty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboParty.FormattingEnabled = True
        Me.cboParty.Location = New System.Drawing.Point(9, 23)
        Me.cboParty.Name = "cboParty"
        Me.cboParty.Size = New System.Drawing.Size(211, 21)
        Me.cboParty.TabIndex = 8
        '
        'ugbInterest
        '
        Me.ugbInterest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbInterest.Controls.Add(Me.Label3)
        Me.ugbInterest.Controls.Add(Me.txtInterestRate)
        Me.ugbInterest.Controls.Add(Me.chkApplyInterest)
        Me.ugbInterest.Location = New System.Drawing.Point(13, 442)
        Me.ugbInterest.Name = "ugbInterest"
        Me.ugbInterest.Size = New System.Drawing.Size(228, 58)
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
        'ugbStartdate
        '
        Me.ugbStartdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbStartdate.Controls.Add(Me.pdbStartDate)
        Me.ugbStartdate.Location = New System.Drawing.Point(12, 216)
        Me.ugbStartdate.Name = "ugbStartdate"
        Me.ugbStartdate.Size = New System.Drawing.Size(228, 49)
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
        Me.ugbPaymentInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbPaymentInfo.Controls.Add(Me.Label4)
        Me.ugbPaymentInfo.Controls.Add(Me.picRecurrence)
        Me.ugbPaymentInfo.Controls.Add(Me.picCalc)
        Me.ugbPaymentInfo.Controls.Add(Me.txtPaymentAmount)
        Me.ugbPaymentInfo.Controls.Add(Me.radPaymentAmount)
        Me.ugbPaymentInfo.Controls.Add(Me.radNumberMonths)
        Me.ugbPaymentInfo.Controls.Add(Me.txtMonths)
        Me.ugbPaymentInfo.Location = New System.Drawing.Point(12, 122)
        Me.ugbPaymentInfo.Name = "ugbPaymentInfo"
        Me.ugbPaymentInfo.Size = New System.Drawing.Size(228, 89)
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
        'btnSavePaymentPlan
        '
        Me.btnSavePaymentPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSavePaymentPlan.Location = New System.Drawing.Point(13, 416)
        Me.btnSavePaymentPlan.Name = "btnSavePaymentPlan"
        Me.btnSavePaymentPlan.Size = New System.Drawing.Size(228, 23)
        Me.btnSavePaymentPlan.TabIndex = 23
        Me.btnSavePaymentPlan.Text = "Save New Payment Plan"
        Me.btnSavePaymentPlan.UseVisualStyleBackColor = True
        '
        'chkSentToCollections
        '
        Me.chkSentToCollections.AutoSize = True
        Me.chkSentToCollections.Location = New System.Drawing.Point(13, 393)
        Me.chkSentToCollections.Name = "chkSentToCollections"
        Me.chkSentToCollections.Size = New System.Drawing.Size(221, 17)
        Me.chkSentToCollections.TabIndex = 9
        Me.chkSentToCollections.Text = "Sent To Collections (01/01/1900) ($0.01)"
        Me.chkSentToCollections.UseVisualStyleBackColor = True
        '
        'scPaymentPlanCasesDetails
        '
        Me.scPaymentPlanCasesDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scPaymentPlanCasesDetails.Location = New System.Drawing.Point(0, 0)
        Me.scPaymentPlanCasesDetails.Name = "scPaymentPlanCasesDetails"
        Me.scPaymentPlanCasesDetails.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPaymentPlanCasesDetails.Panel1
        '
        Me.scPaymentPlanCasesDetails.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.scPaymentPlanCasesDetails.Panel1.Padding = New System.Windows.Forms.Padding(2)
        '
        'scPaymentPlanCasesDetails.Panel2
        '
        Me.scPaymentPlanCasesDetails.Panel2.Controls.Add(Me.UltraGroupBox3)
        Me.scPaymentPlanCasesDetails.Panel2.Padding = New System.Windows.Forms.Padding(2)
        Me.scPaymentPlanCasesDetails.Size = New System.Drawing.Size(552, 604)
        Me.scPaymentPlanCasesDetails.SplitterDistance = 319
        Me.scPaymentPlanCasesDetails.TabIndex = 0
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.Panel1)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.UltraGroupBox2.HeaderAppearance = Appearance3
        Me.UltraGroupBox2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.UltraGroupBox2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox2.Location = New System.Drawing.Point(2, 2)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(548, 315)
        Me.UltraGroupBox2.TabIndex = 39
        Me.UltraGroupBox2.Text = "Cases"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.ugbCaseFees)
        Me.Panel1.Controls.Add(Me.splitCaseAndCaseFees)
        Me.Panel1.Controls.Add(Me.fgCases)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(542, 291)
        Me.Panel1.TabIndex = 0
        '
        'ugbCaseFees
        '
        Me.ugbCaseFees.Controls.Add(Me.Panel3)
        Me.ugbCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbCaseFees.HeaderAppearance = Appearance4
        Me.ugbCaseFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbCaseFees.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCaseFees.Location = New System.Drawing.Point(0, 86)
        Me.ugbCaseFees.Name = "ugbCaseFees"
        Me.ugbCaseFees.Size = New System.Drawing.Size(542, 205)
        Me.ugbCaseFees.TabIndex = 41
        Me.ugbCaseFees.Text = "CaseFees for Case# XXXXXXXX"
        Me.ugbCaseFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.fgCaseFee)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(536, 181)
        Me.Panel3.TabIndex = 0
        '
        'fgCaseFee
        '
        Me.fgCaseFee.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCaseFee.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCaseFee.AutoResize = True
        Me.fgCaseFee.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseFee.ColumnInfo = resources.GetString("fgCaseFee.ColumnInfo")
        Me.fgCaseFee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseFee.ExtendLastCol = True
        Me.fgCaseFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseFee.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseFee.Name = "fgCaseFee"
        Me.fgCaseFee.Rows.Count = 4
        Me.fgCaseFee.Rows.DefaultSize = 19
        Me.fgCaseFee.Rows.MinSize = 20
        Me.fgCaseFee.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseFee.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgCaseFee.Size = New System.Drawing.Size(536, 181)
        Me.fgCaseFee.StyleInfo = resources.GetString("fgCaseFee.StyleInfo")
        Me.fgCaseFee.TabIndex = 8
        '
        'splitCaseAndCaseFees
        '
        Me.splitCaseAndCaseFees.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitCaseAndCaseFees.Location = New System.Drawing.Point(0, 84)
        Me.splitCaseAndCaseFees.Name = "splitCaseAndCaseFees"
        Me.splitCaseAndCaseFees.Size = New System.Drawing.Size(542, 2)
        Me.splitCaseAndCaseFees.TabIndex = 7
        Me.splitCaseAndCaseFees.TabStop = False
        '
        'fgCases
        '
        Me.fgCases.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCases.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCases.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCases.ColumnInfo = resources.GetString("fgCases.ColumnInfo")
        Me.fgCases.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgCases.ExtendLastCol = True
        Me.fgCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCases.Location = New System.Drawing.Point(0, 0)
        Me.fgCases.Name = "fgCases"
        Me.fgCases.Rows.Count = 1
        Me.fgCases.Rows.DefaultSize = 19
        Me.fgCases.Rows.MinSize = 20
        Me.fgCases.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCases.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgCases.Size = New System.Drawing.Size(542, 84)
        Me.fgCases.StyleInfo = resources.GetString("fgCases.StyleInfo")
        Me.fgCases.TabIndex = 6
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.Panel2)
        Me.UltraGroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.UltraGroupBox3.HeaderAppearance = Appearance6
        Me.UltraGroupBox3.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.UltraGroupBox3.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox3.Location = New System.Drawing.Point(2, 2)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(548, 277)
        Me.UltraGroupBox3.TabIndex = 40
        Me.UltraGroupBox3.Text = "Payment Schedule"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.fgSchedule)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(542, 253)
        Me.Panel2.TabIndex = 0
        '
        'fgSchedule
        '
        Me.fgSchedule.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSchedule.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSchedule.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgSchedule.ColumnInfo = resources.GetString("fgSchedule.ColumnInfo")
        Me.fgSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSchedule.ExtendLastCol = True
        Me.fgSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgSchedule.Location = New System.Drawing.Point(0, 0)
        Me.fgSchedule.Name = "fgSchedule"
        Me.fgSchedule.Rows.Count = 5
        Me.fgSchedule.Rows.DefaultSize = 19
        Me.fgSchedule.Rows.MinSize = 20
        Me.fgSchedule.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgSchedule.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgSchedule.Size = New System.Drawing.Size(542, 253)
        Me.fgSchedule.StyleInfo = resources.GetString("fgSchedule.StyleInfo")
        Me.fgSchedule.TabIndex = 5
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 604)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(835, 40)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(662, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(751, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        '_frmManagePaymentPlan_Toolbars_Dock_Area_Left
        '
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.Name = "_frmManagePaymentPlan_Toolbars_Dock_Area_Left"
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 644)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.SettingsKey = "frmManagePaymentPlan.utmMain"
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar3.DockedColumn = 0
        UltraToolbar3.DockedRow = 0
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        popupPrint.InstanceProps.IsFirstInGroup = True
        UltraToolbar3.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool1, ButtonTool3, popupPrint})
        UltraToolbar3.Text = "UltraToolbar1"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar3})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance1.Image = My.Resources.Resources.Folder_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        ButtonTool4.SharedPropsInternal.Caption = "Open Plan"
        Appearance2.Image = My.Resources.Resources.Folder_Add_16
        ButtonTool1_Large.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool1_Large.SharedPropsInternal.Caption = "Add Case"
        Appearance7.Image = My.Resources.Resources.Folder_Delete_16
        ButtonTool3_Large.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool3_Large.SharedPropsInternal.Caption = "Remove Case"
        Appearance17.Image = My.Resources.Resources.Portfolio_32
        ButtonTool4_Large.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance23.Image = My.Resources.Resources.Portfolio_16
        ButtonTool4_Large.SharedPropsInternal.AppearancesSmall.Appearance = Appearance23
        ButtonTool4_Large.SharedPropsInternal.Caption = "Select Fees"
        Appearance24.Image = My.Resources.Resources.Printer_32
        popupPrint_Large.SharedPropsInternal.AppearancesLarge.Appearance = Appearance24
        Appearance26.Image = My.Resources.Resources.Printer_16
        popupPrint_Large.SharedPropsInternal.AppearancesSmall.Appearance = Appearance26
        popupPrint_Large.SharedPropsInternal.Caption = "Print"
        printAgreement1.SharedPropsInternal.Caption = "Agreement"
        printCoupons1.SharedPropsInternal.Caption = "Coupons"
        printCoupons1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        popupCustomPrint_Large.SharedPropsInternal.Caption = "Custom"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool1_Large, ButtonTool3_Large, ButtonTool4_Large, popupPrint_Large, printAgreement1, printCoupons1, popupCustomPrint_Large})
        '
        '_frmManagePaymentPlan_Toolbars_Dock_Area_Right
        '
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(835, 28)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.Name = "_frmManagePaymentPlan_Toolbars_Dock_Area_Right"
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 644)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmManagePaymentPlan_Toolbars_Dock_Area_Top
        '
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.Name = "_frmManagePaymentPlan_Toolbars_Dock_Area_Top"
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(835, 28)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmManagePaymentPlan_Toolbars_Dock_Area_Bottom
        '
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 672)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.Name = "_frmManagePaymentPlan_Toolbars_Dock_Area_Bottom"
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(835, 0)
        Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmManagePaymentPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(835, 672)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me._frmManagePaymentPlan_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmManagePaymentPlan_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmManagePaymentPlan_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmManagePaymentPlan_Toolbars_Dock_Area_Top)
        Me.Name = "frmManagePaymentPlan"
        Me.Text = "Manage Payment Plan"
        Me.pnlMain.ResumeLayout(False)
        Me.scManagePaymentPlans.Panel1.ResumeLayout(False)
        Me.scManagePaymentPlans.Panel2.ResumeLayout(False)
        CType(Me.scManagePaymentPlans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scManagePaymentPlans.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.pnlPlanSummary.ResumeLayout(False)
        Me.pnlPlanSummary.PerformLayout()
        CType(Me.ugbPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPlan.ResumeLayout(False)
        Me.ugbPlan.PerformLayout()
        CType(Me.ugbPaymentPlanType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPaymentPlanType.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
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
        Me.scPaymentPlanCasesDetails.Panel1.ResumeLayout(False)
        Me.scPaymentPlanCasesDetails.Panel2.ResumeLayout(False)
        CType(Me.scPaymentPlanCasesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scPaymentPlanCasesDetails.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseFees.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.fgCaseFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
