Partial Class frmCashier2
    Inherits DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCashier2))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.frmCashier2_Fill_Panel = New System.Windows.Forms.Panel
        Me.msCashier2 = New System.Windows.Forms.MenuStrip
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddCase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddFee = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddPayment = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReceipt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveTrans = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ugbReceiptInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblTransactionID = New System.Windows.Forms.Label
        Me.pnlReceiptInfo = New System.Windows.Forms.Panel
        Me.lblOverageFee = New System.Windows.Forms.Label
        Me.lblRefundFee = New System.Windows.Forms.Label
        Me.lblEscrowBalance = New System.Windows.Forms.Label
        Me.lblBal = New System.Windows.Forms.Label
        Me.pittEscrowAccount = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
        Me.lblEscrowAccount = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cboOBOCasePartyID = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboFromCaseParty = New System.Windows.Forms.ComboBox
        Me.lblFrom = New System.Windows.Forms.Label
        Me.chkApplyChangeAsRefund = New System.Windows.Forms.CheckBox
        Me.chkApplyOverageAsRefund = New System.Windows.Forms.CheckBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblTotalApplied = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblNonCaseFees = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnProblems = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblRefundDue = New System.Windows.Forms.Label
        Me.lblChangeDue = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblCasePayApplied = New System.Windows.Forms.Label
        Me.lblPayTender = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblAmountOutstanding = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblTotalPreviousPaid = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblOverage = New System.Windows.Forms.Label
        Me.lblTotalFees = New System.Windows.Forms.Label
        Me.lblAccountingDate = New System.Windows.Forms.Label
        Me.lblReceiptNumber = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.txtReceiptName = New System.Windows.Forms.TextBox
        Me.lblReceiptName = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.MainFenrizaContainerControl = New FENRIZA.DradaNo.FENRIZAContainerControl
        Me.PaymentLocFenrizaTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.PaymentLocLabel = New System.Windows.Forms.Label
        Me.RefundReasonLabel = New System.Windows.Forms.Label
        Me.RefundReasonFenrizaTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.ugbPayments = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlPayments = New System.Windows.Forms.Panel
        Me.fgPayments = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblReplacePaymentPlanWithThisText = New System.Windows.Forms.Label
        Me.ugbNonCaseFees = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlNonCases = New System.Windows.Forms.Panel
        Me.pnlNonCaseFooter = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblNonCasePortion = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.pnlNonCaseHeader = New System.Windows.Forms.Panel
        Me.lblLine = New System.Windows.Forms.Label
        Me.lblColDescription = New System.Windows.Forms.Label
        Me.lblColBalance = New System.Windows.Forms.Label
        Me.lblColPaid = New System.Windows.Forms.Label
        Me.lblColFee = New System.Windows.Forms.Label
        Me.ugbCaseFees = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblPortionTotal = New System.Windows.Forms.Label
        Me.lblCaseCount = New System.Windows.Forms.Label
        Me.pnlCases = New System.Windows.Forms.Panel
        Me.UgbImport = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblFileName = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.fgCases2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlImportTotals = New System.Windows.Forms.Panel
        Me.lblPaymentTotalLine = New System.Windows.Forms.Label
        Me.lblPaymentTotals = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblNotAppliedTotal = New System.Windows.Forms.Label
        Me.lblCaseAmountTotal = New System.Windows.Forms.Label
        Me.lblNonCaseTotal = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.utmMain = New System.Windows.Forms.ToolStrip
        Me.btnOpenExisting = New System.Windows.Forms.ToolStripButton
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddCase = New System.Windows.Forms.ToolStripButton
        Me.btnAddFee = New System.Windows.Forms.ToolStripButton
        Me.btnAddFeeToAllCases = New System.Windows.Forms.ToolStripButton
        Me.btnAddPayment = New System.Windows.Forms.ToolStripButton
        Me.btnAddPaymentFromHoldingAccount = New System.Windows.Forms.ToolStripButton
        Me.btnAddPaymentFromRorG = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPostTransaction = New System.Windows.Forms.ToolStripButton
        Me.btnSaveTransaction = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteSavedTransaction = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrintReceipt = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnCreatePaymentPlan = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnEditTransaction = New System.Windows.Forms.ToolStripButton
        Me.mnuInfo = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnImages = New System.Windows.Forms.ToolStripMenuItem
        Me.btnTransactionDetail = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPaymentImages = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.menuImportExport = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnImport = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.btnOpenCase = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSearchNSF = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPendingTransactionCreatedBy = New System.Windows.Forms.ToolStripButton
        Me.frmCashier2_Fill_Panel.SuspendLayout()
        Me.msCashier2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.ugbReceiptInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbReceiptInfo.SuspendLayout()
        Me.pnlReceiptInfo.SuspendLayout()
        Me.MainFenrizaContainerControl.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.ugbPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPayments.SuspendLayout()
        Me.pnlPayments.SuspendLayout()
        CType(Me.fgPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbNonCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbNonCaseFees.SuspendLayout()
        Me.pnlNonCases.SuspendLayout()
        Me.pnlNonCaseFooter.SuspendLayout()
        Me.pnlNonCaseHeader.SuspendLayout()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseFees.SuspendLayout()
        CType(Me.UgbImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UgbImport.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgCases2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImportTotals.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmCashier2_Fill_Panel
        '
        Me.frmCashier2_Fill_Panel.Controls.Add(Me.msCashier2)
        Me.frmCashier2_Fill_Panel.Controls.Add(Me.SplitContainer1)
        Me.frmCashier2_Fill_Panel.Controls.Add(Me.Splitter1)
        Me.frmCashier2_Fill_Panel.Controls.Add(Me.utmMain)
        Me.frmCashier2_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmCashier2_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmCashier2_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.frmCashier2_Fill_Panel.Name = "frmCashier2_Fill_Panel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.frmCashier2_Fill_Panel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.frmCashier2_Fill_Panel, Nothing)
        Me.frmCashier2_Fill_Panel.Size = New System.Drawing.Size(999, 751)
        Me.frmCashier2_Fill_Panel.TabIndex = 0
        '
        'msCashier2
        '
        Me.msCashier2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuNew, Me.mnuAddCase, Me.mnuAddFee, Me.mnuAddPayment, Me.mnuReceipt, Me.mnuSaveTrans})
        Me.msCashier2.Location = New System.Drawing.Point(0, 28)
        Me.msCashier2.Name = "msCashier2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.msCashier2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.msCashier2, Nothing)
        Me.msCashier2.Size = New System.Drawing.Size(999, 24)
        Me.msCashier2.TabIndex = 0
        Me.msCashier2.Text = "MenuStrip1"
        Me.msCashier2.Visible = False
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(48, 20)
        Me.mnuOpen.Text = "Open"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(43, 20)
        Me.mnuNew.Text = "New"
        '
        'mnuAddCase
        '
        Me.mnuAddCase.Name = "mnuAddCase"
        Me.mnuAddCase.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuAddCase.Size = New System.Drawing.Size(66, 20)
        Me.mnuAddCase.Text = "AddCase"
        '
        'mnuAddFee
        '
        Me.mnuAddFee.Name = "mnuAddFee"
        Me.mnuAddFee.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuAddFee.Size = New System.Drawing.Size(107, 20)
        Me.mnuAddFee.Text = "AddNonCaseFee"
        '
        'mnuAddPayment
        '
        Me.mnuAddPayment.Name = "mnuAddPayment"
        Me.mnuAddPayment.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuAddPayment.Size = New System.Drawing.Size(88, 20)
        Me.mnuAddPayment.Text = "AddPayment"
        '
        'mnuReceipt
        '
        Me.mnuReceipt.Name = "mnuReceipt"
        Me.mnuReceipt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuReceipt.Size = New System.Drawing.Size(81, 20)
        Me.mnuReceipt.Text = "PostReceipt"
        '
        'mnuSaveTrans
        '
        Me.mnuSaveTrans.Name = "mnuSaveTrans"
        Me.mnuSaveTrans.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuSaveTrans.Size = New System.Drawing.Size(72, 20)
        Me.mnuSaveTrans.Text = "SaveTrans"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 28)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer1.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer1.Panel1, Nothing)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ugbCaseFees)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UgbImport)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer1.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer1.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer1, Nothing)
        Me.SplitContainer1.Size = New System.Drawing.Size(999, 723)
        Me.SplitContainer1.SplitterDistance = 449
        Me.SplitContainer1.TabIndex = 14
        Me.SplitContainer1.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ugbReceiptInfo)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer2.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer2.Panel1, Nothing)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer2.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer2.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer2, Nothing)
        Me.SplitContainer2.Size = New System.Drawing.Size(449, 723)
        Me.SplitContainer2.SplitterDistance = 407
        Me.SplitContainer2.TabIndex = 0
        Me.SplitContainer2.TabStop = False
        '
        'ugbReceiptInfo
        '
        Me.ugbReceiptInfo.Controls.Add(Me.lblTransactionID)
        Me.ugbReceiptInfo.Controls.Add(Me.pnlReceiptInfo)
        Me.ugbReceiptInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbReceiptInfo.HeaderAppearance = Appearance1
        Me.ugbReceiptInfo.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbReceiptInfo.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbReceiptInfo.Location = New System.Drawing.Point(0, 4)
        Me.ugbReceiptInfo.Name = "ugbReceiptInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbReceiptInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbReceiptInfo, Nothing)
        Me.ugbReceiptInfo.Size = New System.Drawing.Size(449, 403)
        Me.ugbReceiptInfo.TabIndex = 3
        Me.ugbReceiptInfo.Text = "Transaction Information"
        Me.ugbReceiptInfo.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'lblTransactionID
        '
        Me.lblTransactionID.AutoSize = True
        Me.lblTransactionID.BackColor = System.Drawing.Color.Transparent
        Me.lblTransactionID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransactionID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblTransactionID.Location = New System.Drawing.Point(161, 5)
        Me.lblTransactionID.Name = "lblTransactionID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTransactionID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTransactionID, Nothing)
        Me.lblTransactionID.Size = New System.Drawing.Size(90, 13)
        Me.lblTransactionID.TabIndex = 2
        Me.lblTransactionID.Text = "TransactionID:"
        '
        'pnlReceiptInfo
        '
        Me.pnlReceiptInfo.AutoScroll = True
        Me.pnlReceiptInfo.Controls.Add(Me.lblOverageFee)
        Me.pnlReceiptInfo.Controls.Add(Me.lblRefundFee)
        Me.pnlReceiptInfo.Controls.Add(Me.lblEscrowBalance)
        Me.pnlReceiptInfo.Controls.Add(Me.lblBal)
        Me.pnlReceiptInfo.Controls.Add(Me.pittEscrowAccount)
        Me.pnlReceiptInfo.Controls.Add(Me.lblEscrowAccount)
        Me.pnlReceiptInfo.Controls.Add(Me.lblComment)
        Me.pnlReceiptInfo.Controls.Add(Me.cboOBOCasePartyID)
        Me.pnlReceiptInfo.Controls.Add(Me.Label26)
        Me.pnlReceiptInfo.Controls.Add(Me.cboFromCaseParty)
        Me.pnlReceiptInfo.Controls.Add(Me.lblFrom)
        Me.pnlReceiptInfo.Controls.Add(Me.chkApplyChangeAsRefund)
        Me.pnlReceiptInfo.Controls.Add(Me.chkApplyOverageAsRefund)
        Me.pnlReceiptInfo.Controls.Add(Me.lblStatus)
        Me.pnlReceiptInfo.Controls.Add(Me.lblTotalApplied)
        Me.pnlReceiptInfo.Controls.Add(Me.Label21)
        Me.pnlReceiptInfo.Controls.Add(Me.lblNonCaseFees)
        Me.pnlReceiptInfo.Controls.Add(Me.Label20)
        Me.pnlReceiptInfo.Controls.Add(Me.btnProblems)
        Me.pnlReceiptInfo.Controls.Add(Me.Label17)
        Me.pnlReceiptInfo.Controls.Add(Me.lblRefundDue)
        Me.pnlReceiptInfo.Controls.Add(Me.lblChangeDue)
        Me.pnlReceiptInfo.Controls.Add(Me.Label19)
        Me.pnlReceiptInfo.Controls.Add(Me.Label23)
        Me.pnlReceiptInfo.Controls.Add(Me.Label16)
        Me.pnlReceiptInfo.Controls.Add(Me.Label15)
        Me.pnlReceiptInfo.Controls.Add(Me.lblBalance)
        Me.pnlReceiptInfo.Controls.Add(Me.lblCasePayApplied)
        Me.pnlReceiptInfo.Controls.Add(Me.lblPayTender)
        Me.pnlReceiptInfo.Controls.Add(Me.Label13)
        Me.pnlReceiptInfo.Controls.Add(Me.lblAmountOutstanding)
        Me.pnlReceiptInfo.Controls.Add(Me.Label14)
        Me.pnlReceiptInfo.Controls.Add(Me.lblTotalPreviousPaid)
        Me.pnlReceiptInfo.Controls.Add(Me.Label12)
        Me.pnlReceiptInfo.Controls.Add(Me.lblOverage)
        Me.pnlReceiptInfo.Controls.Add(Me.lblTotalFees)
        Me.pnlReceiptInfo.Controls.Add(Me.lblAccountingDate)
        Me.pnlReceiptInfo.Controls.Add(Me.lblReceiptNumber)
        Me.pnlReceiptInfo.Controls.Add(Me.Label7)
        Me.pnlReceiptInfo.Controls.Add(Me.Label9)
        Me.pnlReceiptInfo.Controls.Add(Me.Label10)
        Me.pnlReceiptInfo.Controls.Add(Me.Label11)
        Me.pnlReceiptInfo.Controls.Add(Me.txtZip)
        Me.pnlReceiptInfo.Controls.Add(Me.lblZip)
        Me.pnlReceiptInfo.Controls.Add(Me.txtState)
        Me.pnlReceiptInfo.Controls.Add(Me.lblState)
        Me.pnlReceiptInfo.Controls.Add(Me.txtCity)
        Me.pnlReceiptInfo.Controls.Add(Me.lblCity)
        Me.pnlReceiptInfo.Controls.Add(Me.txtAddress2)
        Me.pnlReceiptInfo.Controls.Add(Me.lblAddress2)
        Me.pnlReceiptInfo.Controls.Add(Me.txtAddress1)
        Me.pnlReceiptInfo.Controls.Add(Me.lblAddress1)
        Me.pnlReceiptInfo.Controls.Add(Me.txtReceiptName)
        Me.pnlReceiptInfo.Controls.Add(Me.lblReceiptName)
        Me.pnlReceiptInfo.Controls.Add(Me.Label18)
        Me.pnlReceiptInfo.Controls.Add(Me.Label8)
        Me.pnlReceiptInfo.Controls.Add(Me.MainFenrizaContainerControl)
        Me.pnlReceiptInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlReceiptInfo.Location = New System.Drawing.Point(3, 21)
        Me.pnlReceiptInfo.Name = "pnlReceiptInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlReceiptInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlReceiptInfo, Nothing)
        Me.pnlReceiptInfo.Size = New System.Drawing.Size(443, 379)
        Me.pnlReceiptInfo.TabIndex = 1
        '
        'lblOverageFee
        '
        Me.lblOverageFee.AutoSize = True
        Me.lblOverageFee.Location = New System.Drawing.Point(361, 118)
        Me.lblOverageFee.Name = "lblOverageFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOverageFee, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOverageFee, Nothing)
        Me.lblOverageFee.Size = New System.Drawing.Size(76, 13)
        Me.lblOverageFee.TabIndex = 76
        Me.lblOverageFee.Text = "lblOverageFee"
        '
        'lblRefundFee
        '
        Me.lblRefundFee.AutoSize = True
        Me.lblRefundFee.Location = New System.Drawing.Point(361, 132)
        Me.lblRefundFee.Name = "lblRefundFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRefundFee, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRefundFee, Nothing)
        Me.lblRefundFee.Size = New System.Drawing.Size(70, 13)
        Me.lblRefundFee.TabIndex = 75
        Me.lblRefundFee.Text = "lblRefundFee"
        '
        'lblEscrowBalance
        '
        Me.lblEscrowBalance.Location = New System.Drawing.Point(277, 207)
        Me.lblEscrowBalance.Name = "lblEscrowBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEscrowBalance, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEscrowBalance, Nothing)
        Me.lblEscrowBalance.Size = New System.Drawing.Size(74, 13)
        Me.lblEscrowBalance.TabIndex = 74
        Me.lblEscrowBalance.Text = "$0.00"
        Me.lblEscrowBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBal
        '
        Me.lblBal.AutoSize = True
        Me.lblBal.Location = New System.Drawing.Point(225, 207)
        Me.lblBal.Name = "lblBal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBal, Nothing)
        Me.lblBal.Size = New System.Drawing.Size(49, 13)
        Me.lblBal.TabIndex = 73
        Me.lblBal.Text = "Balance:"
        '
        'pittEscrowAccount
        '
        Me.pittEscrowAccount.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pittEscrowAccount.FilterLookupWindow = False
        Me.pittEscrowAccount.Location = New System.Drawing.Point(106, 205)
        Me.pittEscrowAccount.LookupFieldDefault = Nothing
        Me.pittEscrowAccount.Name = "pittEscrowAccount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pittEscrowAccount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pittEscrowAccount, Nothing)
        Me.pittEscrowAccount.FENRIZADisplayClassObject = Nothing
        Me.pittEscrowAccount.FENRIZAFilter.Field = Nothing
        Me.pittEscrowAccount.FENRIZAFilter.Value = Nothing
        Me.pittEscrowAccount.FENRIZAForceUpperCase = True
        Me.pittEscrowAccount.FENRIZALookupValueField = ""
        Me.pittEscrowAccount.FENRIZASelectedObject = Nothing
        Me.pittEscrowAccount.FENRIZAValueFieldName = Nothing
        Me.pittEscrowAccount.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittEscrowAccount.Size = New System.Drawing.Size(92, 20)
        Me.pittEscrowAccount.TabIndex = 3
        Me.pittEscrowAccount.Value = ""
        '
        'lblEscrowAccount
        '
        Me.lblEscrowAccount.AutoSize = True
        Me.lblEscrowAccount.Location = New System.Drawing.Point(14, 208)
        Me.lblEscrowAccount.Name = "lblEscrowAccount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEscrowAccount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEscrowAccount, Nothing)
        Me.lblEscrowAccount.Size = New System.Drawing.Size(88, 13)
        Me.lblEscrowAccount.TabIndex = 72
        Me.lblEscrowAccount.Text = "Escrow Account:"
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.Blue
        Me.lblComment.Location = New System.Drawing.Point(16, 301)
        Me.lblComment.Name = "lblComment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblComment, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblComment, Nothing)
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 64
        Me.lblComment.Text = "Comment"
        '
        'cboOBOCasePartyID
        '
        Me.cboOBOCasePartyID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOBOCasePartyID.FormattingEnabled = True
        Me.cboOBOCasePartyID.Location = New System.Drawing.Point(225, 181)
        Me.cboOBOCasePartyID.Name = "cboOBOCasePartyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboOBOCasePartyID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboOBOCasePartyID, Nothing)
        Me.cboOBOCasePartyID.Size = New System.Drawing.Size(126, 21)
        Me.cboOBOCasePartyID.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(189, 184)
        Me.Label26.Name = "Label26"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label26, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label26, Nothing)
        Me.Label26.Size = New System.Drawing.Size(33, 13)
        Me.Label26.TabIndex = 62
        Me.Label26.Text = "OBO:"
        '
        'cboFromCaseParty
        '
        Me.cboFromCaseParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromCaseParty.FormattingEnabled = True
        Me.cboFromCaseParty.Location = New System.Drawing.Point(62, 181)
        Me.cboFromCaseParty.Name = "cboFromCaseParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboFromCaseParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboFromCaseParty, Nothing)
        Me.cboFromCaseParty.Size = New System.Drawing.Size(126, 21)
        Me.cboFromCaseParty.TabIndex = 1
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(18, 184)
        Me.lblFrom.Name = "lblFrom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFrom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFrom, Nothing)
        Me.lblFrom.Size = New System.Drawing.Size(33, 13)
        Me.lblFrom.TabIndex = 60
        Me.lblFrom.Text = "From:"
        '
        'chkApplyChangeAsRefund
        '
        Me.chkApplyChangeAsRefund.AutoSize = True
        Me.chkApplyChangeAsRefund.Location = New System.Drawing.Point(38, 163)
        Me.chkApplyChangeAsRefund.Name = "chkApplyChangeAsRefund"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkApplyChangeAsRefund, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkApplyChangeAsRefund, Nothing)
        Me.chkApplyChangeAsRefund.Size = New System.Drawing.Size(145, 17)
        Me.chkApplyChangeAsRefund.TabIndex = 59
        Me.chkApplyChangeAsRefund.TabStop = False
        Me.chkApplyChangeAsRefund.Text = "Apply Change As Refund"
        Me.chkApplyChangeAsRefund.UseVisualStyleBackColor = True
        '
        'chkApplyOverageAsRefund
        '
        Me.chkApplyOverageAsRefund.AutoSize = True
        Me.chkApplyOverageAsRefund.Location = New System.Drawing.Point(206, 163)
        Me.chkApplyOverageAsRefund.Name = "chkApplyOverageAsRefund"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkApplyOverageAsRefund, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkApplyOverageAsRefund, Nothing)
        Me.chkApplyOverageAsRefund.Size = New System.Drawing.Size(149, 17)
        Me.chkApplyOverageAsRefund.TabIndex = 58
        Me.chkApplyOverageAsRefund.TabStop = False
        Me.chkApplyOverageAsRefund.Text = "Apply Overage As Refund"
        Me.chkApplyOverageAsRefund.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(39, 11)
        Me.lblStatus.Name = "lblStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, Nothing)
        Me.lblStatus.Size = New System.Drawing.Size(40, 13)
        Me.lblStatus.TabIndex = 57
        Me.lblStatus.Text = "Status:"
        '
        'lblTotalApplied
        '
        Me.lblTotalApplied.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalApplied.Location = New System.Drawing.Point(280, 103)
        Me.lblTotalApplied.Name = "lblTotalApplied"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalApplied, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalApplied, Nothing)
        Me.lblTotalApplied.Size = New System.Drawing.Size(76, 13)
        Me.lblTotalApplied.TabIndex = 56
        Me.lblTotalApplied.Text = "0.00"
        Me.lblTotalApplied.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(203, 103)
        Me.Label21.Name = "Label21"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label21, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label21, Nothing)
        Me.Label21.Size = New System.Drawing.Size(72, 13)
        Me.Label21.TabIndex = 55
        Me.Label21.Text = "Total Applied:"
        '
        'lblNonCaseFees
        '
        Me.lblNonCaseFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonCaseFees.Location = New System.Drawing.Point(280, 75)
        Me.lblNonCaseFees.Name = "lblNonCaseFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblNonCaseFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblNonCaseFees, Nothing)
        Me.lblNonCaseFees.Size = New System.Drawing.Size(76, 13)
        Me.lblNonCaseFees.TabIndex = 54
        Me.lblNonCaseFees.Text = "0.00"
        Me.lblNonCaseFees.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(192, 75)
        Me.Label20.Name = "Label20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label20, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label20, Nothing)
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Non-Case Fees:"
        '
        'btnProblems
        '
        Me.btnProblems.BackColor = System.Drawing.Color.Red
        Me.btnProblems.Location = New System.Drawing.Point(200, 30)
        Me.btnProblems.Name = "btnProblems"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnProblems, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnProblems, Nothing)
        Me.btnProblems.Size = New System.Drawing.Size(75, 23)
        Me.btnProblems.TabIndex = 51
        Me.btnProblems.Text = "Problems"
        Me.btnProblems.UseVisualStyleBackColor = False
        Me.btnProblems.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 59)
        Me.Label17.Name = "Label17"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label17, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label17, Nothing)
        Me.Label17.Size = New System.Drawing.Size(343, 13)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "-------------------------------------TOTALS-----------------------------------"
        '
        'lblRefundDue
        '
        Me.lblRefundDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefundDue.Location = New System.Drawing.Point(280, 132)
        Me.lblRefundDue.Name = "lblRefundDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRefundDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRefundDue, Nothing)
        Me.lblRefundDue.Size = New System.Drawing.Size(76, 13)
        Me.lblRefundDue.TabIndex = 42
        Me.lblRefundDue.Text = "0.00"
        Me.lblRefundDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblChangeDue
        '
        Me.lblChangeDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChangeDue.Location = New System.Drawing.Point(280, 147)
        Me.lblChangeDue.Name = "lblChangeDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblChangeDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblChangeDue, Nothing)
        Me.lblChangeDue.Size = New System.Drawing.Size(76, 13)
        Me.lblChangeDue.TabIndex = 41
        Me.lblChangeDue.Text = "0.00"
        Me.lblChangeDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(195, 132)
        Me.Label19.Name = "Label19"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label19, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label19, Nothing)
        Me.Label19.Size = New System.Drawing.Size(79, 13)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Refund Due:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(193, 147)
        Me.Label23.Name = "Label23"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label23, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label23, Nothing)
        Me.Label23.Size = New System.Drawing.Size(81, 13)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Change Due:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(35, 141)
        Me.Label16.Name = "Label16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label16, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label16, Nothing)
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Balance:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(48, 119)
        Me.Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label15, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, Nothing)
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Applied:"
        '
        'lblBalance
        '
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.Location = New System.Drawing.Point(98, 141)
        Me.lblBalance.Name = "lblBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBalance, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBalance, Nothing)
        Me.lblBalance.Size = New System.Drawing.Size(76, 13)
        Me.lblBalance.TabIndex = 32
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCasePayApplied
        '
        Me.lblCasePayApplied.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCasePayApplied.Location = New System.Drawing.Point(98, 119)
        Me.lblCasePayApplied.Name = "lblCasePayApplied"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCasePayApplied, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCasePayApplied, Nothing)
        Me.lblCasePayApplied.Size = New System.Drawing.Size(76, 13)
        Me.lblCasePayApplied.TabIndex = 31
        Me.lblCasePayApplied.Text = "0.00"
        Me.lblCasePayApplied.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPayTender
        '
        Me.lblPayTender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayTender.Location = New System.Drawing.Point(280, 89)
        Me.lblPayTender.Name = "lblPayTender"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPayTender, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPayTender, Nothing)
        Me.lblPayTender.Size = New System.Drawing.Size(76, 13)
        Me.lblPayTender.TabIndex = 30
        Me.lblPayTender.Text = "0.00"
        Me.lblPayTender.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(219, 89)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Payments:"
        '
        'lblAmountOutstanding
        '
        Me.lblAmountOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountOutstanding.Location = New System.Drawing.Point(98, 105)
        Me.lblAmountOutstanding.Name = "lblAmountOutstanding"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAmountOutstanding, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAmountOutstanding, Nothing)
        Me.lblAmountOutstanding.Size = New System.Drawing.Size(76, 13)
        Me.lblAmountOutstanding.TabIndex = 28
        Me.lblAmountOutstanding.Text = "0.00"
        Me.lblAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(63, 105)
        Me.Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label14, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, Nothing)
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Due:"
        '
        'lblTotalPreviousPaid
        '
        Me.lblTotalPreviousPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPreviousPaid.Location = New System.Drawing.Point(98, 91)
        Me.lblTotalPreviousPaid.Name = "lblTotalPreviousPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalPreviousPaid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalPreviousPaid, Nothing)
        Me.lblTotalPreviousPaid.Size = New System.Drawing.Size(76, 13)
        Me.lblTotalPreviousPaid.TabIndex = 26
        Me.lblTotalPreviousPaid.Text = "0.00"
        Me.lblTotalPreviousPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(38, 91)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Prior Paid:"
        '
        'lblOverage
        '
        Me.lblOverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOverage.Location = New System.Drawing.Point(280, 118)
        Me.lblOverage.Name = "lblOverage"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOverage, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOverage, Nothing)
        Me.lblOverage.Size = New System.Drawing.Size(76, 13)
        Me.lblOverage.TabIndex = 23
        Me.lblOverage.Text = "0.00"
        Me.lblOverage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalFees
        '
        Me.lblTotalFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFees.Location = New System.Drawing.Point(98, 76)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalFees, Nothing)
        Me.lblTotalFees.Size = New System.Drawing.Size(76, 13)
        Me.lblTotalFees.TabIndex = 21
        Me.lblTotalFees.Text = "0.00"
        Me.lblTotalFees.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAccountingDate
        '
        Me.lblAccountingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountingDate.Location = New System.Drawing.Point(95, 47)
        Me.lblAccountingDate.Name = "lblAccountingDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAccountingDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAccountingDate, Nothing)
        Me.lblAccountingDate.Size = New System.Drawing.Size(79, 13)
        Me.lblAccountingDate.TabIndex = 20
        Me.lblAccountingDate.Text = "10/15/2006"
        Me.lblAccountingDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReceiptNumber
        '
        Me.lblReceiptNumber.AutoSize = True
        Me.lblReceiptNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiptNumber.ForeColor = System.Drawing.Color.Red
        Me.lblReceiptNumber.Location = New System.Drawing.Point(111, 29)
        Me.lblReceiptNumber.Name = "lblReceiptNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReceiptNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReceiptNumber, Nothing)
        Me.lblReceiptNumber.Size = New System.Drawing.Size(63, 13)
        Me.lblReceiptNumber.TabIndex = 19
        Me.lblReceiptNumber.Text = "PENDING"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(224, 118)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Overage:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(65, 75)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Fee:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(60, 47)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Date:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(39, 29)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Receipt #:"
        '
        'txtZip
        '
        Me.txtZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtZip.Location = New System.Drawing.Point(303, 297)
        Me.txtZip.MaxLength = 5
        Me.txtZip.Name = "txtZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtZip, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtZip, Nothing)
        Me.txtZip.Size = New System.Drawing.Size(48, 20)
        Me.txtZip.TabIndex = 9
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.Location = New System.Drawing.Point(275, 301)
        Me.lblZip.Name = "lblZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblZip, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblZip, Nothing)
        Me.lblZip.Size = New System.Drawing.Size(25, 13)
        Me.lblZip.TabIndex = 10
        Me.lblZip.Text = "Zip:"
        '
        'txtState
        '
        Me.txtState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtState.Location = New System.Drawing.Point(235, 297)
        Me.txtState.MaxLength = 50
        Me.txtState.Name = "txtState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtState, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtState, Nothing)
        Me.txtState.Size = New System.Drawing.Size(34, 20)
        Me.txtState.TabIndex = 8
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(197, 301)
        Me.lblState.Name = "lblState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblState, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblState, Nothing)
        Me.lblState.Size = New System.Drawing.Size(35, 13)
        Me.lblState.TabIndex = 8
        Me.lblState.Text = "State:"
        '
        'txtCity
        '
        Me.txtCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCity.Location = New System.Drawing.Point(106, 297)
        Me.txtCity.Name = "txtCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCity, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCity, Nothing)
        Me.txtCity.Size = New System.Drawing.Size(88, 20)
        Me.txtCity.TabIndex = 7
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(76, 301)
        Me.lblCity.Name = "lblCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCity, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCity, Nothing)
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 6
        Me.lblCity.Text = "City:"
        '
        'txtAddress2
        '
        Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress2.Location = New System.Drawing.Point(106, 274)
        Me.txtAddress2.Name = "txtAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAddress2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAddress2, Nothing)
        Me.txtAddress2.Size = New System.Drawing.Size(245, 20)
        Me.txtAddress2.TabIndex = 6
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.Location = New System.Drawing.Point(46, 277)
        Me.lblAddress2.Name = "lblAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAddress2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAddress2, Nothing)
        Me.lblAddress2.Size = New System.Drawing.Size(57, 13)
        Me.lblAddress2.TabIndex = 4
        Me.lblAddress2.Text = "Address 2:"
        '
        'txtAddress1
        '
        Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress1.Location = New System.Drawing.Point(106, 251)
        Me.txtAddress1.Name = "txtAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAddress1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAddress1, Nothing)
        Me.txtAddress1.Size = New System.Drawing.Size(245, 20)
        Me.txtAddress1.TabIndex = 5
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(46, 254)
        Me.lblAddress1.Name = "lblAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAddress1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAddress1, Nothing)
        Me.lblAddress1.Size = New System.Drawing.Size(57, 13)
        Me.lblAddress1.TabIndex = 2
        Me.lblAddress1.Text = "Address 1:"
        '
        'txtReceiptName
        '
        Me.txtReceiptName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReceiptName.Location = New System.Drawing.Point(106, 228)
        Me.txtReceiptName.Name = "txtReceiptName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtReceiptName, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtReceiptName, Nothing)
        Me.txtReceiptName.Size = New System.Drawing.Size(245, 20)
        Me.txtReceiptName.TabIndex = 4
        '
        'lblReceiptName
        '
        Me.lblReceiptName.AutoSize = True
        Me.lblReceiptName.Location = New System.Drawing.Point(25, 231)
        Me.lblReceiptName.Name = "lblReceiptName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReceiptName, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReceiptName, Nothing)
        Me.lblReceiptName.Size = New System.Drawing.Size(78, 13)
        Me.lblReceiptName.TabIndex = 0
        Me.lblReceiptName.Text = "Receipt Name:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(14, 123)
        Me.Label18.Name = "Label18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label18, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label18, Nothing)
        Me.Label18.Size = New System.Drawing.Size(161, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "______________________"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 125)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(161, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "______________________"
        '
        'MainFenrizaContainerControl
        '
        Me.MainFenrizaContainerControl.ClassObject = Nothing
        Me.MainFenrizaContainerControl.Controls.Add(Me.PaymentLocFenrizaTranslatedTextBox)
        Me.MainFenrizaContainerControl.Controls.Add(Me.PaymentLocLabel)
        Me.MainFenrizaContainerControl.Controls.Add(Me.RefundReasonLabel)
        Me.MainFenrizaContainerControl.Controls.Add(Me.RefundReasonFenrizaTranslatedTextBox)
        Me.MainFenrizaContainerControl.Location = New System.Drawing.Point(4, 317)
        Me.MainFenrizaContainerControl.Name = "MainFenrizaContainerControl"
        Me.MainFenrizaContainerControl.ParentCollectionControl = Nothing
        Me.MainFenrizaContainerControl.FENRIZAClassAssigner = Me.FenrizaClassAssigner1
        Me.MainFenrizaContainerControl.Size = New System.Drawing.Size(347, 56)
        Me.MainFenrizaContainerControl.TabIndex = 10
        '
        'PaymentLocFenrizaTranslatedTextBox
        '
        Me.FenrizaClassAssigner1.SetAutoSave(Me.PaymentLocFenrizaTranslatedTextBox, False)
        Me.PaymentLocFenrizaTranslatedTextBox.DisplayClassObject = Nothing
        Me.PaymentLocFenrizaTranslatedTextBox.Location = New System.Drawing.Point(103, 3)
        Me.PaymentLocFenrizaTranslatedTextBox.Name = "PaymentLocFenrizaTranslatedTextBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PaymentLocFenrizaTranslatedTextBox, "PaymentLocation")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PaymentLocFenrizaTranslatedTextBox, "ClassObject")
        Me.PaymentLocFenrizaTranslatedTextBox.FENRIZADisplayClass = "G.CashierPaymentLocations"
        Me.PaymentLocFenrizaTranslatedTextBox.FENRIZADisplayMember = "Description"
        Me.PaymentLocFenrizaTranslatedTextBox.FENRIZAFilter.Field = "LookupGroup"
        Me.PaymentLocFenrizaTranslatedTextBox.FENRIZAFilter.Value = "CashierPaymentLocations"
        Me.PaymentLocFenrizaTranslatedTextBox.FENRIZAValueMember = "Code"
        Me.PaymentLocFenrizaTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.PaymentLocFenrizaTranslatedTextBox.Size = New System.Drawing.Size(162, 20)
        Me.PaymentLocFenrizaTranslatedTextBox.TabIndex = 0
        Me.PaymentLocFenrizaTranslatedTextBox.Value = ""
        '
        'PaymentLocLabel
        '
        Me.PaymentLocLabel.AutoSize = True
        Me.PaymentLocLabel.Location = New System.Drawing.Point(3, 6)
        Me.PaymentLocLabel.Name = "PaymentLocLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PaymentLocLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PaymentLocLabel, Nothing)
        Me.PaymentLocLabel.Size = New System.Drawing.Size(95, 13)
        Me.PaymentLocLabel.TabIndex = 77
        Me.PaymentLocLabel.Text = "Payment Location:"
        Me.PaymentLocLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RefundReasonLabel
        '
        Me.RefundReasonLabel.AutoSize = True
        Me.RefundReasonLabel.Location = New System.Drawing.Point(13, 32)
        Me.RefundReasonLabel.Name = "RefundReasonLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.RefundReasonLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.RefundReasonLabel, Nothing)
        Me.RefundReasonLabel.Size = New System.Drawing.Size(85, 13)
        Me.RefundReasonLabel.TabIndex = 78
        Me.RefundReasonLabel.Text = "Refund Reason:"
        '
        'RefundReasonFenrizaTranslatedTextBox
        '
        Me.FenrizaClassAssigner1.SetAutoSave(Me.RefundReasonFenrizaTranslatedTextBox, False)
        Me.RefundReasonFenrizaTranslatedTextBox.DisplayClassObject = Nothing
        Me.RefundReasonFenrizaTranslatedTextBox.Location = New System.Drawing.Point(103, 29)
        Me.RefundReasonFenrizaTranslatedTextBox.Name = "RefundReasonFenrizaTranslatedTextBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.RefundReasonFenrizaTranslatedTextBox, "RefundReason")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.RefundReasonFenrizaTranslatedTextBox, "ClassObject")
        Me.RefundReasonFenrizaTranslatedTextBox.FENRIZADisplayClass = "G.RefundReasons"
        Me.RefundReasonFenrizaTranslatedTextBox.FENRIZADisplayMember = "Description"
        Me.RefundReasonFenrizaTranslatedTextBox.FENRIZAFilter.Field = "LookupGroup"
        Me.RefundReasonFenrizaTranslatedTextBox.FENRIZAFilter.Value = "RefundReasons"
        Me.RefundReasonFenrizaTranslatedTextBox.FENRIZAValueMember = "Code"
        Me.RefundReasonFenrizaTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.RefundReasonFenrizaTranslatedTextBox.Size = New System.Drawing.Size(162, 20)
        Me.RefundReasonFenrizaTranslatedTextBox.TabIndex = 79
        Me.RefundReasonFenrizaTranslatedTextBox.Value = ""
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ugbPayments)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblReplacePaymentPlanWithThisText)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer3.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer3.Panel1, Nothing)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.ugbNonCaseFees)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer3.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer3.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SplitContainer3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SplitContainer3, Nothing)
        Me.SplitContainer3.Size = New System.Drawing.Size(449, 312)
        Me.SplitContainer3.SplitterDistance = 134
        Me.SplitContainer3.TabIndex = 0
        Me.SplitContainer3.TabStop = False
        '
        'ugbPayments
        '
        Me.ugbPayments.Controls.Add(Me.pnlPayments)
        Me.ugbPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbPayments.HeaderAppearance = Appearance4
        Me.ugbPayments.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbPayments.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbPayments.Location = New System.Drawing.Point(0, 0)
        Me.ugbPayments.Name = "ugbPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbPayments, Nothing)
        Me.ugbPayments.Size = New System.Drawing.Size(449, 134)
        Me.ugbPayments.TabIndex = 0
        Me.ugbPayments.Text = "Payments"
        Me.ugbPayments.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlPayments
        '
        Me.pnlPayments.AutoScroll = True
        Me.pnlPayments.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlPayments.Controls.Add(Me.fgPayments)
        Me.pnlPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPayments.Location = New System.Drawing.Point(3, 21)
        Me.pnlPayments.Name = "pnlPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPayments, Nothing)
        Me.pnlPayments.Size = New System.Drawing.Size(443, 110)
        Me.pnlPayments.TabIndex = 1
        '
        'fgPayments
        '
        Me.fgPayments.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPayments.AllowEditing = False
        Me.fgPayments.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPayments.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPayments.ColumnInfo = resources.GetString("fgPayments.ColumnInfo")
        Me.fgPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPayments.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgPayments.ExtendLastCol = True
        Me.fgPayments.Location = New System.Drawing.Point(0, 0)
        Me.fgPayments.Name = "fgPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgPayments, Nothing)
        Me.fgPayments.Rows.Count = 1
        Me.fgPayments.Rows.DefaultSize = 17
        Me.fgPayments.Rows.MinSize = 20
        Me.fgPayments.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPayments.Size = New System.Drawing.Size(443, 110)
        Me.fgPayments.StyleInfo = resources.GetString("fgPayments.StyleInfo")
        Me.fgPayments.TabIndex = 2
        '
        'lblReplacePaymentPlanWithThisText
        '
        Me.lblReplacePaymentPlanWithThisText.AutoSize = True
        Me.lblReplacePaymentPlanWithThisText.Location = New System.Drawing.Point(60, 37)
        Me.lblReplacePaymentPlanWithThisText.Name = "lblReplacePaymentPlanWithThisText"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReplacePaymentPlanWithThisText, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReplacePaymentPlanWithThisText, Nothing)
        Me.lblReplacePaymentPlanWithThisText.Size = New System.Drawing.Size(72, 13)
        Me.lblReplacePaymentPlanWithThisText.TabIndex = 1
        Me.lblReplacePaymentPlanWithThisText.Text = "Payment Plan"
        Me.lblReplacePaymentPlanWithThisText.Visible = False
        '
        'ugbNonCaseFees
        '
        Me.ugbNonCaseFees.Controls.Add(Me.pnlNonCases)
        Me.ugbNonCaseFees.Controls.Add(Me.pnlNonCaseHeader)
        Me.ugbNonCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbNonCaseFees.HeaderAppearance = Appearance2
        Me.ugbNonCaseFees.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbNonCaseFees.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbNonCaseFees.Location = New System.Drawing.Point(0, 0)
        Me.ugbNonCaseFees.Name = "ugbNonCaseFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbNonCaseFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbNonCaseFees, Nothing)
        Me.ugbNonCaseFees.Size = New System.Drawing.Size(449, 174)
        Me.ugbNonCaseFees.TabIndex = 2
        Me.ugbNonCaseFees.Text = "Non-Case Fees"
        Me.ugbNonCaseFees.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlNonCases
        '
        Me.pnlNonCases.AutoScroll = True
        Me.pnlNonCases.Controls.Add(Me.pnlNonCaseFooter)
        Me.pnlNonCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNonCases.Location = New System.Drawing.Point(3, 44)
        Me.pnlNonCases.Name = "pnlNonCases"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlNonCases, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlNonCases, Nothing)
        Me.pnlNonCases.Size = New System.Drawing.Size(443, 127)
        Me.pnlNonCases.TabIndex = 6
        '
        'pnlNonCaseFooter
        '
        Me.pnlNonCaseFooter.Controls.Add(Me.Label27)
        Me.pnlNonCaseFooter.Controls.Add(Me.lblNonCasePortion)
        Me.pnlNonCaseFooter.Controls.Add(Me.Label25)
        Me.pnlNonCaseFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNonCaseFooter.Location = New System.Drawing.Point(0, 104)
        Me.pnlNonCaseFooter.Name = "pnlNonCaseFooter"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlNonCaseFooter, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlNonCaseFooter, Nothing)
        Me.pnlNonCaseFooter.Size = New System.Drawing.Size(443, 23)
        Me.pnlNonCaseFooter.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(271, 5)
        Me.Label27.Name = "Label27"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label27, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label27, Nothing)
        Me.Label27.Size = New System.Drawing.Size(78, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Portion Applied"
        '
        'lblNonCasePortion
        '
        Me.lblNonCasePortion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNonCasePortion.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.lblNonCasePortion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNonCasePortion.Location = New System.Drawing.Point(358, 4)
        Me.lblNonCasePortion.Name = "lblNonCasePortion"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblNonCasePortion, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblNonCasePortion, Nothing)
        Me.lblNonCasePortion.Size = New System.Drawing.Size(73, 16)
        Me.lblNonCasePortion.TabIndex = 1
        Me.lblNonCasePortion.Text = "0.00"
        Me.lblNonCasePortion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Black
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label25, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label25, Nothing)
        Me.Label25.Size = New System.Drawing.Size(443, 1)
        Me.Label25.TabIndex = 0
        '
        'pnlNonCaseHeader
        '
        Me.pnlNonCaseHeader.Controls.Add(Me.lblLine)
        Me.pnlNonCaseHeader.Controls.Add(Me.lblColDescription)
        Me.pnlNonCaseHeader.Controls.Add(Me.lblColBalance)
        Me.pnlNonCaseHeader.Controls.Add(Me.lblColPaid)
        Me.pnlNonCaseHeader.Controls.Add(Me.lblColFee)
        Me.pnlNonCaseHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNonCaseHeader.Location = New System.Drawing.Point(3, 21)
        Me.pnlNonCaseHeader.Name = "pnlNonCaseHeader"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlNonCaseHeader, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlNonCaseHeader, Nothing)
        Me.pnlNonCaseHeader.Size = New System.Drawing.Size(443, 23)
        Me.pnlNonCaseHeader.TabIndex = 5
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Black
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLine.Location = New System.Drawing.Point(0, 22)
        Me.lblLine.Name = "lblLine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLine, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLine, Nothing)
        Me.lblLine.Size = New System.Drawing.Size(443, 1)
        Me.lblLine.TabIndex = 15
        '
        'lblColDescription
        '
        Me.lblColDescription.AutoSize = True
        Me.lblColDescription.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColDescription.Location = New System.Drawing.Point(15, 5)
        Me.lblColDescription.Name = "lblColDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblColDescription, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblColDescription, Nothing)
        Me.lblColDescription.Size = New System.Drawing.Size(96, 13)
        Me.lblColDescription.TabIndex = 14
        Me.lblColDescription.Text = "Fee Description"
        '
        'lblColBalance
        '
        Me.lblColBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColBalance.AutoSize = True
        Me.lblColBalance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColBalance.Location = New System.Drawing.Point(388, 5)
        Me.lblColBalance.Name = "lblColBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblColBalance, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblColBalance, Nothing)
        Me.lblColBalance.Size = New System.Drawing.Size(36, 13)
        Me.lblColBalance.TabIndex = 13
        Me.lblColBalance.Text = "Total"
        '
        'lblColPaid
        '
        Me.lblColPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColPaid.AutoSize = True
        Me.lblColPaid.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColPaid.Location = New System.Drawing.Point(315, 5)
        Me.lblColPaid.Name = "lblColPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblColPaid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblColPaid, Nothing)
        Me.lblColPaid.Size = New System.Drawing.Size(28, 13)
        Me.lblColPaid.TabIndex = 12
        Me.lblColPaid.Text = "Fee"
        '
        'lblColFee
        '
        Me.lblColFee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColFee.AutoSize = True
        Me.lblColFee.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColFee.Location = New System.Drawing.Point(246, 5)
        Me.lblColFee.Name = "lblColFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblColFee, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblColFee, Nothing)
        Me.lblColFee.Size = New System.Drawing.Size(54, 13)
        Me.lblColFee.TabIndex = 11
        Me.lblColFee.Text = "Quantity"
        '
        'ugbCaseFees
        '
        Me.ugbCaseFees.Controls.Add(Me.lblPortionTotal)
        Me.ugbCaseFees.Controls.Add(Me.lblCaseCount)
        Me.ugbCaseFees.Controls.Add(Me.pnlCases)
        Me.ugbCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbCaseFees.HeaderAppearance = Appearance3
        Me.ugbCaseFees.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCaseFees.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbCaseFees.Location = New System.Drawing.Point(0, 274)
        Me.ugbCaseFees.Name = "ugbCaseFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCaseFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCaseFees, Nothing)
        Me.ugbCaseFees.Size = New System.Drawing.Size(546, 449)
        Me.ugbCaseFees.TabIndex = 3
        Me.ugbCaseFees.Text = "Case Fees"
        Me.ugbCaseFees.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'lblPortionTotal
        '
        Me.lblPortionTotal.AutoSize = True
        Me.lblPortionTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblPortionTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortionTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblPortionTotal.Location = New System.Drawing.Point(468, 5)
        Me.lblPortionTotal.Name = "lblPortionTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPortionTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPortionTotal, Nothing)
        Me.lblPortionTotal.Size = New System.Drawing.Size(96, 13)
        Me.lblPortionTotal.TabIndex = 4
        Me.lblPortionTotal.Text = "Amount To Pay:"
        '
        'lblCaseCount
        '
        Me.lblCaseCount.AutoSize = True
        Me.lblCaseCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCaseCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCaseCount.Location = New System.Drawing.Point(129, 5)
        Me.lblCaseCount.Name = "lblCaseCount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCaseCount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCaseCount, Nothing)
        Me.lblCaseCount.Size = New System.Drawing.Size(73, 13)
        Me.lblCaseCount.TabIndex = 1
        Me.lblCaseCount.Text = "Case Count:"
        '
        'pnlCases
        '
        Me.pnlCases.AutoScroll = True
        Me.pnlCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCases.Location = New System.Drawing.Point(3, 21)
        Me.pnlCases.Name = "pnlCases"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCases, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCases, Nothing)
        Me.pnlCases.Size = New System.Drawing.Size(540, 425)
        Me.pnlCases.TabIndex = 0
        '
        'UgbImport
        '
        Me.UgbImport.Controls.Add(Me.lblFileName)
        Me.UgbImport.Controls.Add(Me.Label22)
        Me.UgbImport.Controls.Add(Me.Panel1)
        Me.UgbImport.Controls.Add(Me.pnlImportTotals)
        Me.UgbImport.Dock = System.Windows.Forms.DockStyle.Top
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.UgbImport.HeaderAppearance = Appearance5
        Me.UgbImport.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UgbImport.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UgbImport.Location = New System.Drawing.Point(0, 4)
        Me.UgbImport.Name = "UgbImport"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UgbImport, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UgbImport, Nothing)
        Me.UgbImport.Size = New System.Drawing.Size(546, 270)
        Me.UgbImport.TabIndex = 4
        Me.UgbImport.Text = "Cases"
        Me.UgbImport.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.BackColor = System.Drawing.Color.Transparent
        Me.lblFileName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblFileName.Location = New System.Drawing.Point(290, 4)
        Me.lblFileName.Name = "lblFileName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFileName, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFileName, Nothing)
        Me.lblFileName.Size = New System.Drawing.Size(64, 13)
        Me.lblFileName.TabIndex = 3
        Me.lblFileName.Text = "File Name:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(129, 4)
        Me.Label22.Name = "Label22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label22, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label22, Nothing)
        Me.Label22.Size = New System.Drawing.Size(73, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Case Count:"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.fgCases2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(540, 216)
        Me.Panel1.TabIndex = 0
        '
        'fgCases2
        '
        Me.fgCases2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCases2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCases2.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCases2.ColumnInfo = resources.GetString("fgCases2.ColumnInfo")
        Me.fgCases2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCases2.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgCases2.ExtendLastCol = True
        Me.fgCases2.Location = New System.Drawing.Point(0, 0)
        Me.fgCases2.Name = "fgCases2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCases2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCases2, Nothing)
        Me.fgCases2.Rows.Count = 1
        Me.fgCases2.Rows.DefaultSize = 17
        Me.fgCases2.Rows.MinSize = 20
        Me.fgCases2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCases2.ShowCursor = True
        Me.fgCases2.Size = New System.Drawing.Size(540, 216)
        Me.fgCases2.StyleInfo = resources.GetString("fgCases2.StyleInfo")
        Me.fgCases2.TabIndex = 0
        Me.fgCases2.TabStop = False
        '
        'pnlImportTotals
        '
        Me.pnlImportTotals.Controls.Add(Me.lblPaymentTotalLine)
        Me.pnlImportTotals.Controls.Add(Me.lblPaymentTotals)
        Me.pnlImportTotals.Controls.Add(Me.lblTotal)
        Me.pnlImportTotals.Controls.Add(Me.lblNotAppliedTotal)
        Me.pnlImportTotals.Controls.Add(Me.lblCaseAmountTotal)
        Me.pnlImportTotals.Controls.Add(Me.lblNonCaseTotal)
        Me.pnlImportTotals.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlImportTotals.Location = New System.Drawing.Point(3, 237)
        Me.pnlImportTotals.Name = "pnlImportTotals"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlImportTotals, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlImportTotals, Nothing)
        Me.pnlImportTotals.Size = New System.Drawing.Size(540, 30)
        Me.pnlImportTotals.TabIndex = 2
        '
        'lblPaymentTotalLine
        '
        Me.lblPaymentTotalLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblPaymentTotalLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPaymentTotalLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentTotalLine.Location = New System.Drawing.Point(0, 0)
        Me.lblPaymentTotalLine.Name = "lblPaymentTotalLine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentTotalLine, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentTotalLine, Nothing)
        Me.lblPaymentTotalLine.Size = New System.Drawing.Size(540, 1)
        Me.lblPaymentTotalLine.TabIndex = 47
        '
        'lblPaymentTotals
        '
        Me.lblPaymentTotals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentTotals.Location = New System.Drawing.Point(14, 8)
        Me.lblPaymentTotals.Name = "lblPaymentTotals"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentTotals, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentTotals, Nothing)
        Me.lblPaymentTotals.Size = New System.Drawing.Size(109, 20)
        Me.lblPaymentTotals.TabIndex = 4
        Me.lblPaymentTotals.Text = "Payment Totals:"
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(360, 8)
        Me.lblTotal.Name = "lblTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotal, Nothing)
        Me.lblTotal.Size = New System.Drawing.Size(80, 20)
        Me.lblTotal.TabIndex = 3
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNotAppliedTotal
        '
        Me.lblNotAppliedTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotAppliedTotal.Location = New System.Drawing.Point(275, 8)
        Me.lblNotAppliedTotal.Name = "lblNotAppliedTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblNotAppliedTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblNotAppliedTotal, Nothing)
        Me.lblNotAppliedTotal.Size = New System.Drawing.Size(80, 20)
        Me.lblNotAppliedTotal.TabIndex = 2
        Me.lblNotAppliedTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCaseAmountTotal
        '
        Me.lblCaseAmountTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseAmountTotal.Location = New System.Drawing.Point(205, 8)
        Me.lblCaseAmountTotal.Name = "lblCaseAmountTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCaseAmountTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCaseAmountTotal, Nothing)
        Me.lblCaseAmountTotal.Size = New System.Drawing.Size(80, 20)
        Me.lblCaseAmountTotal.TabIndex = 1
        Me.lblCaseAmountTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNonCaseTotal
        '
        Me.lblNonCaseTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonCaseTotal.Location = New System.Drawing.Point(119, 8)
        Me.lblNonCaseTotal.Name = "lblNonCaseTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblNonCaseTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblNonCaseTotal, Nothing)
        Me.lblNonCaseTotal.Size = New System.Drawing.Size(80, 20)
        Me.lblNonCaseTotal.TabIndex = 0
        Me.lblNonCaseTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 25)
        Me.Splitter1.Name = "Splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter1, Nothing)
        Me.Splitter1.Size = New System.Drawing.Size(999, 3)
        Me.Splitter1.TabIndex = 8
        Me.Splitter1.TabStop = False
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpenExisting, Me.btnNew, Me.ToolStripSeparator1, Me.btnAddCase, Me.btnAddFee, Me.btnAddFeeToAllCases, Me.btnAddPayment, Me.btnAddPaymentFromHoldingAccount, Me.btnAddPaymentFromRorG, Me.ToolStripSeparator2, Me.btnPostTransaction, Me.btnSaveTransaction, Me.btnDeleteSavedTransaction, Me.ToolStripSeparator3, Me.btnPrintReceipt, Me.ToolStripSeparator4, Me.btnCreatePaymentPlan, Me.ToolStripSeparator5, Me.btnEditTransaction, Me.mnuInfo, Me.ToolStripSeparator8, Me.menuImportExport, Me.ToolStripSeparator9, Me.btnOpenCase, Me.ToolStripSeparator6, Me.btnSearchNSF, Me.ToolStripSeparator7, Me.btnPendingTransactionCreatedBy})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmMain, Nothing)
        Me.utmMain.Size = New System.Drawing.Size(999, 25)
        Me.utmMain.TabIndex = 19
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnOpenExisting
        '
        Me.btnOpenExisting.AccessibleName = "TransactionOpen"
        Me.btnOpenExisting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenExisting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnOpenExisting.Image = My.Resources.Resources.Folder_24
        Me.btnOpenExisting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenExisting.Name = "btnOpenExisting"
        Me.btnOpenExisting.Size = New System.Drawing.Size(23, 22)
        Me.btnOpenExisting.Text = "Open Existing"
        '
        'btnNew
        '
        Me.btnNew.AccessibleName = "TransactionCreate"
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnNew.Image = My.Resources.Resources.AddCharge_16
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(23, 22)
        Me.btnNew.Text = "New"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddCase
        '
        Me.btnAddCase.AccessibleName = "TransactionAddRemoveCase"
        Me.btnAddCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddCase.Image = My.Resources.Resources.Folder_Add_16
        Me.btnAddCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddCase.Name = "btnAddCase"
        Me.btnAddCase.Size = New System.Drawing.Size(23, 22)
        Me.btnAddCase.Text = "Add Case"
        '
        'btnAddFee
        '
        Me.btnAddFee.AccessibleName = "TransactionAddRemoveNonCaseFee"
        Me.btnAddFee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddFee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddFee.Image = My.Resources.Resources.Money_Order_Add_16
        Me.btnAddFee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddFee.Name = "btnAddFee"
        Me.btnAddFee.Size = New System.Drawing.Size(23, 22)
        Me.btnAddFee.Text = "Add Non-Case Fee"
        '
        'btnAddFeeToAllCases
        '
        Me.btnAddFeeToAllCases.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddFeeToAllCases.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddFeeToAllCases.Image = My.Resources.Resources.Bond_Add_16
        Me.btnAddFeeToAllCases.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddFeeToAllCases.Name = "btnAddFeeToAllCases"
        Me.btnAddFeeToAllCases.Size = New System.Drawing.Size(23, 22)
        Me.btnAddFeeToAllCases.Text = "Add Fee To All Cases"
        '
        'btnAddPayment
        '
        Me.btnAddPayment.AccessibleName = "TransactionAddRemovePayment"
        Me.btnAddPayment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddPayment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddPayment.Image = My.Resources.Resources.Sign_Dollar___Green_16
        Me.btnAddPayment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddPayment.Name = "btnAddPayment"
        Me.btnAddPayment.Size = New System.Drawing.Size(23, 22)
        Me.btnAddPayment.Text = "Add Payment"
        '
        'btnAddPaymentFromHoldingAccount
        '
        Me.btnAddPaymentFromHoldingAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddPaymentFromHoldingAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddPaymentFromHoldingAccount.Image = My.Resources.Resources.Sign_Dollar___Green_Check_16
        Me.btnAddPaymentFromHoldingAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddPaymentFromHoldingAccount.Name = "btnAddPaymentFromHoldingAccount"
        Me.btnAddPaymentFromHoldingAccount.Size = New System.Drawing.Size(23, 22)
        Me.btnAddPaymentFromHoldingAccount.Text = "Add Payment From Holding Account"
        '
        'btnAddPaymentFromRorG
        '
        Me.btnAddPaymentFromRorG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddPaymentFromRorG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddPaymentFromRorG.Image = My.Resources.Resources.Sign_Dollar___Green_Check_16
        Me.btnAddPaymentFromRorG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddPaymentFromRorG.Name = "btnAddPaymentFromRorG"
        Me.btnAddPaymentFromRorG.Size = New System.Drawing.Size(23, 22)
        Me.btnAddPaymentFromRorG.ToolTipText = "Add Special Payment"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnPostTransaction
        '
        Me.btnPostTransaction.AccessibleName = "TransactionPost"
        Me.btnPostTransaction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPostTransaction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPostTransaction.Image = My.Resources.Resources.Check_16
        Me.btnPostTransaction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPostTransaction.Name = "btnPostTransaction"
        Me.btnPostTransaction.Size = New System.Drawing.Size(23, 22)
        Me.btnPostTransaction.Text = "Post Receipt"
        '
        'btnSaveTransaction
        '
        Me.btnSaveTransaction.AccessibleName = "TransactionSaveUnposted"
        Me.btnSaveTransaction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveTransaction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSaveTransaction.Image = My.Resources.Resources.Save_16
        Me.btnSaveTransaction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveTransaction.Name = "btnSaveTransaction"
        Me.btnSaveTransaction.Size = New System.Drawing.Size(23, 22)
        Me.btnSaveTransaction.Text = "Save Transaction"
        '
        'btnDeleteSavedTransaction
        '
        Me.btnDeleteSavedTransaction.AccessibleName = "TransactionDeleteUnposted"
        Me.btnDeleteSavedTransaction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteSavedTransaction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeleteSavedTransaction.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteSavedTransaction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteSavedTransaction.Name = "btnDeleteSavedTransaction"
        Me.btnDeleteSavedTransaction.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteSavedTransaction.Text = "Delete Saved Transaction"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrintReceipt
        '
        Me.btnPrintReceipt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintReceipt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintReceipt.Image = My.Resources.Resources.Printer_24
        Me.btnPrintReceipt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintReceipt.Name = "btnPrintReceipt"
        Me.btnPrintReceipt.Size = New System.Drawing.Size(23, 22)
        Me.btnPrintReceipt.Text = "Print Receipt"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnCreatePaymentPlan
        '
        Me.btnCreatePaymentPlan.AccessibleName = "CreatePaymentPlan"
        Me.btnCreatePaymentPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCreatePaymentPlan.Image = My.Resources.Resources.Calendar_Events_Add_16
        Me.btnCreatePaymentPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCreatePaymentPlan.Name = "btnCreatePaymentPlan"
        Me.btnCreatePaymentPlan.Size = New System.Drawing.Size(23, 22)
        Me.btnCreatePaymentPlan.Text = "Create Payment Plan"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnEditTransaction
        '
        Me.btnEditTransaction.AccessibleName = "ChangeTransaction"
        Me.btnEditTransaction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditTransaction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEditTransaction.Image = My.Resources.Resources.Transaction_Edit_16
        Me.btnEditTransaction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditTransaction.Name = "btnEditTransaction"
        Me.btnEditTransaction.Size = New System.Drawing.Size(23, 22)
        Me.btnEditTransaction.Text = "Modify Transaction"
        '
        'mnuInfo
        '
        Me.mnuInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImages, Me.btnTransactionDetail, Me.btnPaymentImages})
        Me.mnuInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(106, 22)
        Me.mnuInfo.Text = "Transaction Info"
        '
        'btnImages
        '
        Me.btnImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnImages.Name = "btnImages"
        Me.btnImages.Size = New System.Drawing.Size(169, 22)
        Me.btnImages.Text = "Receipt Images"
        Me.btnImages.ToolTipText = "Receipt Images"
        '
        'btnTransactionDetail
        '
        Me.btnTransactionDetail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnTransactionDetail.Name = "btnTransactionDetail"
        Me.btnTransactionDetail.Size = New System.Drawing.Size(169, 22)
        Me.btnTransactionDetail.Text = "Accounting Detail"
        Me.btnTransactionDetail.ToolTipText = "Accounting Detail"
        '
        'btnPaymentImages
        '
        Me.btnPaymentImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPaymentImages.Name = "btnPaymentImages"
        Me.btnPaymentImages.Size = New System.Drawing.Size(169, 22)
        Me.btnPaymentImages.Text = "Payment Images"
        Me.btnPaymentImages.ToolTipText = "Payment Images"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'menuImportExport
        '
        Me.menuImportExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.menuImportExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImport, Me.btnExport})
        Me.menuImportExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.menuImportExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuImportExport.Name = "menuImportExport"
        Me.menuImportExport.Size = New System.Drawing.Size(94, 22)
        Me.menuImportExport.Text = "Import/Export"
        '
        'btnImport
        '
        Me.btnImport.AccessibleName = "ImportExportPayments"
        Me.btnImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(181, 22)
        Me.btnImport.Text = "Import Payment File"
        Me.btnImport.ToolTipText = "Import Payment File"
        '
        'btnExport
        '
        Me.btnExport.AccessibleName = "ImportExportPayments"
        Me.btnExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(181, 22)
        Me.btnExport.Text = "Export Payment File"
        Me.btnExport.ToolTipText = "Export Payment File"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpenCase
        '
        Me.btnOpenCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnOpenCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnOpenCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenCase.Name = "btnOpenCase"
        Me.btnOpenCase.Size = New System.Drawing.Size(77, 22)
        Me.btnOpenCase.Text = "Open Case"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnSearchNSF
        '
        Me.btnSearchNSF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearchNSF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSearchNSF.Image = My.Resources.Resources.Window_Search_16
        Me.btnSearchNSF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearchNSF.Name = "btnSearchNSF"
        Me.btnSearchNSF.Size = New System.Drawing.Size(23, 22)
        Me.btnSearchNSF.Text = "Search NSF Check"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'btnPendingTransactionCreatedBy
        '
        Me.btnPendingTransactionCreatedBy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPendingTransactionCreatedBy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPendingTransactionCreatedBy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPendingTransactionCreatedBy.Name = "btnPendingTransactionCreatedBy"
        Me.btnPendingTransactionCreatedBy.Size = New System.Drawing.Size(71, 22)
        Me.btnPendingTransactionCreatedBy.Text = "Created By:"
        '
        'frmCashier2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(999, 751)
        Me.Controls.Add(Me.frmCashier2_Fill_Panel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msCashier2
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmCashier2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cashier"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.frmCashier2_Fill_Panel.ResumeLayout(False)
        Me.frmCashier2_Fill_Panel.PerformLayout()
        Me.msCashier2.ResumeLayout(False)
        Me.msCashier2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.ugbReceiptInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbReceiptInfo.ResumeLayout(False)
        Me.ugbReceiptInfo.PerformLayout()
        Me.pnlReceiptInfo.ResumeLayout(False)
        Me.pnlReceiptInfo.PerformLayout()
        Me.MainFenrizaContainerControl.ResumeLayout(False)
        Me.MainFenrizaContainerControl.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.ugbPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPayments.ResumeLayout(False)
        Me.pnlPayments.ResumeLayout(False)
        CType(Me.fgPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbNonCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbNonCaseFees.ResumeLayout(False)
        Me.pnlNonCases.ResumeLayout(False)
        Me.pnlNonCaseFooter.ResumeLayout(False)
        Me.pnlNonCaseFooter.PerformLayout()
        Me.pnlNonCaseHeader.ResumeLayout(False)
        Me.pnlNonCaseHeader.PerformLayout()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseFees.ResumeLayout(False)
        Me.ugbCaseFees.PerformLayout()
        CType(Me.UgbImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UgbImport.ResumeLayout(False)
        Me.UgbImport.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgCases2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImportTotals.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
