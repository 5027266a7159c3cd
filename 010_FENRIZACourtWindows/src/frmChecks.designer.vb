Partial Class frmChecks
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChecks))
        Me.frmChecks_Fill_Panel = New System.Windows.Forms.Panel
        Me.sc1 = New System.Windows.Forms.SplitContainer
        Me.sc2 = New System.Windows.Forms.SplitContainer
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkSelect = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlCheckItems = New System.Windows.Forms.Panel
        Me.lblTotalAmountSelected = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblCheckTotalSelected = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblNextCheck = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblTotalAmount = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCheckTotal = New System.Windows.Forms.Label
        Me.lblTotalChecks = New System.Windows.Forms.Label
        Me.pnlReprint = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.ugbexCheckInfo = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.pnlSearchCriteria = New System.Windows.Forms.Panel
        Me.lblTooManyResults = New System.Windows.Forms.Label
        Me.ugbSearchCriteria = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.radRestitutionDetailID = New System.Windows.Forms.RadioButton
        Me.radBondID = New System.Windows.Forms.RadioButton
        Me.radCheckAccountID = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCheckAmountRange = New System.Windows.Forms.TextBox
        Me.txtCheckAmount = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtCheckIDRange = New System.Windows.Forms.TextBox
        Me.txtCheckID = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCheckNumberRange = New System.Windows.Forms.TextBox
        Me.txtVoidDateRange = New System.Windows.Forms.TextBox
        Me.txtCheckNumber = New System.Windows.Forms.TextBox
        Me.txtVoidDate = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtCheckDateRange = New System.Windows.Forms.TextBox
        Me.txtCheckDate = New System.Windows.Forms.TextBox
        Me.txtCreateDateRange = New System.Windows.Forms.TextBox
        Me.txtCreateDate = New System.Windows.Forms.TextBox
        Me.dtpVoidDateRange = New System.Windows.Forms.DateTimePicker
        Me.dtpCheckDateRange = New System.Windows.Forms.DateTimePicker
        Me.dtpVoidDate = New System.Windows.Forms.DateTimePicker
        Me.dtpCheckDate = New System.Windows.Forms.DateTimePicker
        Me.dtpCreateDateRange = New System.Windows.Forms.DateTimePicker
        Me.dtpCreateDate = New System.Windows.Forms.DateTimePicker
        Me.btnSearch = New System.Windows.Forms.Button
        Me.cboCheckName = New System.Windows.Forms.ComboBox
        Me.txtCheckName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblOR = New System.Windows.Forms.Label
        Me.ugbPredetermined = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboPredetermined = New System.Windows.Forms.ComboBox
        Me.cmsCheckOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModifyCheck = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCombineChecks = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSplitCheck = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.lblCheckAccount = New System.Windows.Forms.ToolStripLabel
        Me.cbCheckAccount = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnApproveDisapprove = New System.Windows.Forms.ToolStripButton
        Me.btnApprove = New System.Windows.Forms.ToolStripButton
        Me.btnDisapprove = New System.Windows.Forms.ToolStripButton
        Me.lblPendingApproval = New System.Windows.Forms.ToolStripLabel
        Me.cbApprovalLevel = New System.Windows.Forms.ToolStripComboBox
        Me.lblStatus = New System.Windows.Forms.ToolStripLabel
        Me.cbApprovalStatus = New System.Windows.Forms.ToolStripComboBox
        Me.mnuPrintApprovals = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnAccept = New System.Windows.Forms.ToolStripMenuItem
        Me.btnReject = New System.Windows.Forms.ToolStripMenuItem
        Me.btnHold = New System.Windows.Forms.ToolStripMenuItem
        Me.btnSequenceNumber = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuImportExport = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnImport = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExport = New System.Windows.Forms.ToolStripMenuItem
        Me.btnIFASExport = New System.Windows.Forms.ToolStripButton
        Me.frmChecks_Fill_Panel.SuspendLayout()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.sc2.Panel1.SuspendLayout()
        Me.sc2.Panel2.SuspendLayout()
        Me.sc2.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlReprint.SuspendLayout()
        CType(Me.ugbexCheckInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbexCheckInfo.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.pnlSearchCriteria.SuspendLayout()
        CType(Me.ugbSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSearchCriteria.SuspendLayout()
        CType(Me.ugbPredetermined, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPredetermined.SuspendLayout()
        Me.cmsCheckOptions.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmChecks_Fill_Panel
        '
        Me.frmChecks_Fill_Panel.Controls.Add(Me.sc1)
        Me.frmChecks_Fill_Panel.Controls.Add(Me.pnlReprint)
        Me.frmChecks_Fill_Panel.Controls.Add(Me.ugbexCheckInfo)
        Me.frmChecks_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmChecks_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmChecks_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.frmChecks_Fill_Panel.Name = "frmChecks_Fill_Panel"
        Me.frmChecks_Fill_Panel.Size = New System.Drawing.Size(1292, 472)
        Me.frmChecks_Fill_Panel.TabIndex = 0
        '
        'sc1
        '
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.Location = New System.Drawing.Point(0, 276)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.AutoScroll = True
        Me.sc1.Panel1.Controls.Add(Me.sc2)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sc1.Panel2.Controls.Add(Me.lblTotalAmountSelected)
        Me.sc1.Panel2.Controls.Add(Me.Label24)
        Me.sc1.Panel2.Controls.Add(Me.lblCheckTotalSelected)
        Me.sc1.Panel2.Controls.Add(Me.Label26)
        Me.sc1.Panel2.Controls.Add(Me.lblNextCheck)
        Me.sc1.Panel2.Controls.Add(Me.Label8)
        Me.sc1.Panel2.Controls.Add(Me.lblTotalAmount)
        Me.sc1.Panel2.Controls.Add(Me.Label6)
        Me.sc1.Panel2.Controls.Add(Me.lblCheckTotal)
        Me.sc1.Panel2.Controls.Add(Me.lblTotalChecks)
        Me.sc1.Size = New System.Drawing.Size(1292, 196)
        Me.sc1.SplitterDistance = 142
        Me.sc1.TabIndex = 0
        '
        'sc2
        '
        Me.sc2.BackColor = System.Drawing.Color.AliceBlue
        Me.sc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.sc2.IsSplitterFixed = True
        Me.sc2.Location = New System.Drawing.Point(0, 0)
        Me.sc2.Name = "sc2"
        Me.sc2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc2.Panel1
        '
        Me.sc2.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.sc2.Panel1.Controls.Add(Me.pnlHeader)
        Me.sc2.Panel1MinSize = 21
        '
        'sc2.Panel2
        '
        Me.sc2.Panel2.AutoScroll = True
        Me.sc2.Panel2.Controls.Add(Me.pnlCheckItems)
        Me.sc2.Size = New System.Drawing.Size(1292, 142)
        Me.sc2.SplitterDistance = 22
        Me.sc2.SplitterWidth = 1
        Me.sc2.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.chkSelect)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1292, 21)
        Me.pnlHeader.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(433, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "ADDRESS"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(739, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "AMOUNT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(124, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(303, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "RECIPIENT NAME"
        Me.Label2.Visible = False
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Location = New System.Drawing.Point(23, 4)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect.TabIndex = 7
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "DATE"
        Me.Label1.Visible = False
        '
        'pnlCheckItems
        '
        Me.pnlCheckItems.AutoScroll = True
        Me.pnlCheckItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCheckItems.Location = New System.Drawing.Point(0, 0)
        Me.pnlCheckItems.Name = "pnlCheckItems"
        Me.pnlCheckItems.Size = New System.Drawing.Size(1292, 119)
        Me.pnlCheckItems.TabIndex = 0
        '
        'lblTotalAmountSelected
        '
        Me.lblTotalAmountSelected.AutoSize = True
        Me.lblTotalAmountSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmountSelected.Location = New System.Drawing.Point(748, 28)
        Me.lblTotalAmountSelected.Name = "lblTotalAmountSelected"
        Me.lblTotalAmountSelected.Size = New System.Drawing.Size(53, 13)
        Me.lblTotalAmountSelected.TabIndex = 16
        Me.lblTotalAmountSelected.Text = "0000.00"
        Me.lblTotalAmountSelected.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(559, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(175, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "Total Check Amount To Be Printed:"
        '
        'lblCheckTotalSelected
        '
        Me.lblCheckTotalSelected.AutoSize = True
        Me.lblCheckTotalSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckTotalSelected.Location = New System.Drawing.Point(472, 28)
        Me.lblCheckTotalSelected.Name = "lblCheckTotalSelected"
        Me.lblCheckTotalSelected.Size = New System.Drawing.Size(14, 13)
        Me.lblCheckTotalSelected.TabIndex = 14
        Me.lblCheckTotalSelected.Text = "0"
        Me.lblCheckTotalSelected.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(322, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 13)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "Total Checks To Be Printed: "
        '
        'lblNextCheck
        '
        Me.lblNextCheck.AutoSize = True
        Me.lblNextCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextCheck.Location = New System.Drawing.Point(94, 6)
        Me.lblNextCheck.Name = "lblNextCheck"
        Me.lblNextCheck.Size = New System.Drawing.Size(14, 13)
        Me.lblNextCheck.TabIndex = 12
        Me.lblNextCheck.Text = "0"
        Me.lblNextCheck.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Next Check #"
        '
        'lblTotalAmount
        '
        Me.lblTotalAmount.AutoSize = True
        Me.lblTotalAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmount.Location = New System.Drawing.Point(748, 6)
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.lblTotalAmount.Size = New System.Drawing.Size(53, 13)
        Me.lblTotalAmount.TabIndex = 10
        Me.lblTotalAmount.Text = "0000.00"
        Me.lblTotalAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(624, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Total Check Amount: "
        '
        'lblCheckTotal
        '
        Me.lblCheckTotal.AutoSize = True
        Me.lblCheckTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckTotal.Location = New System.Drawing.Point(472, 6)
        Me.lblCheckTotal.Name = "lblCheckTotal"
        Me.lblCheckTotal.Size = New System.Drawing.Size(14, 13)
        Me.lblCheckTotal.TabIndex = 8
        Me.lblCheckTotal.Text = "0"
        Me.lblCheckTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalChecks
        '
        Me.lblTotalChecks.AutoSize = True
        Me.lblTotalChecks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChecks.Location = New System.Drawing.Point(390, 6)
        Me.lblTotalChecks.Name = "lblTotalChecks"
        Me.lblTotalChecks.Size = New System.Drawing.Size(76, 13)
        Me.lblTotalChecks.TabIndex = 7
        Me.lblTotalChecks.Text = "Total Checks: "
        '
        'pnlReprint
        '
        Me.pnlReprint.Controls.Add(Me.Label5)
        Me.pnlReprint.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlReprint.Location = New System.Drawing.Point(0, 240)
        Me.pnlReprint.Name = "pnlReprint"
        Me.pnlReprint.Size = New System.Drawing.Size(1292, 36)
        Me.pnlReprint.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(899, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Please select the checks you wish to reprint (if any) and then press print again " & _
            "(even if no checks are selected)."
        '
        'ugbexCheckInfo
        '
        Me.ugbexCheckInfo.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.ugbexCheckInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbexCheckInfo.ExpandedSize = New System.Drawing.Size(1292, 240)
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance7.FontData.Name = "Tahoma"
        Me.ugbexCheckInfo.HeaderAppearance = Appearance7
        Me.ugbexCheckInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbexCheckInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbexCheckInfo.Location = New System.Drawing.Point(0, 0)
        Me.ugbexCheckInfo.Name = "ugbexCheckInfo"
        Me.ugbexCheckInfo.Size = New System.Drawing.Size(1292, 240)
        Me.ugbexCheckInfo.TabIndex = 38
        Me.ugbexCheckInfo.Text = "Check Search"
        Me.ugbexCheckInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.pnlSearchCriteria)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 24)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(1286, 213)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'pnlSearchCriteria
        '
        Me.pnlSearchCriteria.Controls.Add(Me.lblTooManyResults)
        Me.pnlSearchCriteria.Controls.Add(Me.ugbSearchCriteria)
        Me.pnlSearchCriteria.Controls.Add(Me.lblOR)
        Me.pnlSearchCriteria.Controls.Add(Me.ugbPredetermined)
        Me.pnlSearchCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchCriteria.Name = "pnlSearchCriteria"
        Me.pnlSearchCriteria.Size = New System.Drawing.Size(1286, 213)
        Me.pnlSearchCriteria.TabIndex = 1
        '
        'lblTooManyResults
        '
        Me.lblTooManyResults.AutoSize = True
        Me.lblTooManyResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTooManyResults.ForeColor = System.Drawing.Color.Red
        Me.lblTooManyResults.Location = New System.Drawing.Point(621, 181)
        Me.lblTooManyResults.Name = "lblTooManyResults"
        Me.lblTooManyResults.Size = New System.Drawing.Size(0, 18)
        Me.lblTooManyResults.TabIndex = 27
        '
        'ugbSearchCriteria
        '
        Me.ugbSearchCriteria.Controls.Add(Me.Label13)
        Me.ugbSearchCriteria.Controls.Add(Me.radRestitutionDetailID)
        Me.ugbSearchCriteria.Controls.Add(Me.radBondID)
        Me.ugbSearchCriteria.Controls.Add(Me.radCheckAccountID)
        Me.ugbSearchCriteria.Controls.Add(Me.Label10)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckAmountRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckAmount)
        Me.ugbSearchCriteria.Controls.Add(Me.Label12)
        Me.ugbSearchCriteria.Controls.Add(Me.Label22)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckIDRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckID)
        Me.ugbSearchCriteria.Controls.Add(Me.Label18)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckNumberRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtVoidDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckNumber)
        Me.ugbSearchCriteria.Controls.Add(Me.txtVoidDate)
        Me.ugbSearchCriteria.Controls.Add(Me.Label21)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckDate)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCreateDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCreateDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpVoidDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpCheckDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpVoidDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpCheckDate)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpCreateDateRange)
        Me.ugbSearchCriteria.Controls.Add(Me.dtpCreateDate)
        Me.ugbSearchCriteria.Controls.Add(Me.btnSearch)
        Me.ugbSearchCriteria.Controls.Add(Me.cboCheckName)
        Me.ugbSearchCriteria.Controls.Add(Me.txtCheckName)
        Me.ugbSearchCriteria.Controls.Add(Me.Label11)
        Me.ugbSearchCriteria.Controls.Add(Me.Label9)
        Me.ugbSearchCriteria.Controls.Add(Me.Label7)
        Me.ugbSearchCriteria.Controls.Add(Me.Label14)
        Me.ugbSearchCriteria.Controls.Add(Me.Label15)
        Me.ugbSearchCriteria.Controls.Add(Me.Label16)
        Me.ugbSearchCriteria.Controls.Add(Me.Label17)
        Me.ugbSearchCriteria.Controls.Add(Me.Label19)
        Me.ugbSearchCriteria.Location = New System.Drawing.Point(10, 3)
        Me.ugbSearchCriteria.Name = "ugbSearchCriteria"
        Me.ugbSearchCriteria.Size = New System.Drawing.Size(590, 196)
        Me.ugbSearchCriteria.TabIndex = 1
        Me.ugbSearchCriteria.Text = "Search Criteria"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 169)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 181
        Me.Label13.Text = "Account"
        '
        'radRestitutionDetailID
        '
        Me.radRestitutionDetailID.AutoSize = True
        Me.radRestitutionDetailID.Location = New System.Drawing.Point(332, 167)
        Me.radRestitutionDetailID.Name = "radRestitutionDetailID"
        Me.radRestitutionDetailID.Size = New System.Drawing.Size(114, 17)
        Me.radRestitutionDetailID.TabIndex = 37
        Me.radRestitutionDetailID.TabStop = True
        Me.radRestitutionDetailID.Tag = "cd.|integer"
        Me.radRestitutionDetailID.Text = "Restitution Checks"
        Me.radRestitutionDetailID.UseVisualStyleBackColor = True
        '
        'radBondID
        '
        Me.radBondID.AutoSize = True
        Me.radBondID.Location = New System.Drawing.Point(212, 167)
        Me.radBondID.Name = "radBondID"
        Me.radBondID.Size = New System.Drawing.Size(89, 17)
        Me.radBondID.TabIndex = 36
        Me.radBondID.TabStop = True
        Me.radBondID.Tag = "cd.|integer"
        Me.radBondID.Text = "Bond Checks"
        Me.radBondID.UseVisualStyleBackColor = True
        '
        'radCheckAccountID
        '
        Me.radCheckAccountID.AutoSize = True
        Me.radCheckAccountID.Location = New System.Drawing.Point(88, 167)
        Me.radCheckAccountID.Name = "radCheckAccountID"
        Me.radCheckAccountID.Size = New System.Drawing.Size(75, 17)
        Me.radCheckAccountID.TabIndex = 35
        Me.radCheckAccountID.TabStop = True
        Me.radCheckAccountID.Tag = "chk.|integer"
        Me.radCheckAccountID.Text = "All Checks"
        Me.radCheckAccountID.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(253, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 177
        Me.Label10.Text = "(optional) TO"
        '
        'txtCheckAmountRange
        '
        Me.txtCheckAmountRange.AcceptsReturn = True
        Me.txtCheckAmountRange.Location = New System.Drawing.Point(332, 57)
        Me.txtCheckAmountRange.Name = "txtCheckAmountRange"
        Me.txtCheckAmountRange.Size = New System.Drawing.Size(121, 20)
        Me.txtCheckAmountRange.TabIndex = 11
        '
        'txtCheckAmount
        '
        Me.txtCheckAmount.Location = New System.Drawing.Point(88, 57)
        Me.txtCheckAmount.Name = "txtCheckAmount"
        Me.txtCheckAmount.Size = New System.Drawing.Size(125, 20)
        Me.txtCheckAmount.TabIndex = 10
        Me.txtCheckAmount.Tag = "chk.|decimal"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 174
        Me.Label12.Text = "Amount"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(253, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 13)
        Me.Label22.TabIndex = 173
        Me.Label22.Text = "(optional) TO"
        '
        'txtCheckIDRange
        '
        Me.txtCheckIDRange.AcceptsReturn = True
        Me.txtCheckIDRange.Location = New System.Drawing.Point(332, 36)
        Me.txtCheckIDRange.Name = "txtCheckIDRange"
        Me.txtCheckIDRange.Size = New System.Drawing.Size(121, 20)
        Me.txtCheckIDRange.TabIndex = 6
        '
        'txtCheckID
        '
        Me.txtCheckID.Location = New System.Drawing.Point(88, 36)
        Me.txtCheckID.Name = "txtCheckID"
        Me.txtCheckID.Size = New System.Drawing.Size(125, 20)
        Me.txtCheckID.TabIndex = 5
        Me.txtCheckID.Tag = "chk.|integer"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(252, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 170
        Me.Label18.Text = "(optional) TO"
        '
        'txtCheckNumberRange
        '
        Me.txtCheckNumberRange.Location = New System.Drawing.Point(332, 15)
        Me.txtCheckNumberRange.Name = "txtCheckNumberRange"
        Me.txtCheckNumberRange.Size = New System.Drawing.Size(121, 20)
        Me.txtCheckNumberRange.TabIndex = 1
        '
        'txtVoidDateRange
        '
        Me.txtVoidDateRange.Location = New System.Drawing.Point(331, 141)
        Me.txtVoidDateRange.Name = "txtVoidDateRange"
        Me.txtVoidDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtVoidDateRange.TabIndex = 31
        Me.txtVoidDateRange.Tag = "chk.|date"
        '
        'txtCheckNumber
        '
        Me.txtCheckNumber.Location = New System.Drawing.Point(88, 15)
        Me.txtCheckNumber.Name = "txtCheckNumber"
        Me.txtCheckNumber.Size = New System.Drawing.Size(125, 20)
        Me.txtCheckNumber.TabIndex = 0
        Me.txtCheckNumber.Tag = "chk.|integer"
        '
        'txtVoidDate
        '
        Me.txtVoidDate.Location = New System.Drawing.Point(87, 141)
        Me.txtVoidDate.Name = "txtVoidDate"
        Me.txtVoidDate.Size = New System.Drawing.Size(125, 20)
        Me.txtVoidDate.TabIndex = 30
        Me.txtVoidDate.Tag = "chk.|date"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Check #"
        '
        'txtCheckDateRange
        '
        Me.txtCheckDateRange.Location = New System.Drawing.Point(331, 121)
        Me.txtCheckDateRange.Name = "txtCheckDateRange"
        Me.txtCheckDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtCheckDateRange.TabIndex = 26
        Me.txtCheckDateRange.Tag = "chk.|date"
        '
        'txtCheckDate
        '
        Me.txtCheckDate.Location = New System.Drawing.Point(87, 120)
        Me.txtCheckDate.Name = "txtCheckDate"
        Me.txtCheckDate.Size = New System.Drawing.Size(125, 20)
        Me.txtCheckDate.TabIndex = 25
        Me.txtCheckDate.Tag = "chk.|date"
        '
        'txtCreateDateRange
        '
        Me.txtCreateDateRange.Location = New System.Drawing.Point(331, 100)
        Me.txtCreateDateRange.Name = "txtCreateDateRange"
        Me.txtCreateDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtCreateDateRange.TabIndex = 21
        Me.txtCreateDateRange.Tag = "chk.|date"
        '
        'txtCreateDate
        '
        Me.txtCreateDate.Location = New System.Drawing.Point(87, 99)
        Me.txtCreateDate.Name = "txtCreateDate"
        Me.txtCreateDate.Size = New System.Drawing.Size(125, 20)
        Me.txtCreateDate.TabIndex = 20
        Me.txtCreateDate.Tag = "chk.|date"
        '
        'dtpVoidDateRange
        '
        Me.dtpVoidDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpVoidDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVoidDateRange.Location = New System.Drawing.Point(456, 141)
        Me.dtpVoidDateRange.Name = "dtpVoidDateRange"
        Me.dtpVoidDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpVoidDateRange.TabIndex = 169
        Me.dtpVoidDateRange.Tag = "chk.|date"
        '
        'dtpCheckDateRange
        '
        Me.dtpCheckDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpCheckDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCheckDateRange.Location = New System.Drawing.Point(456, 121)
        Me.dtpCheckDateRange.Name = "dtpCheckDateRange"
        Me.dtpCheckDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpCheckDateRange.TabIndex = 167
        Me.dtpCheckDateRange.Tag = "chk.|date"
        '
        'dtpVoidDate
        '
        Me.dtpVoidDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpVoidDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVoidDate.Location = New System.Drawing.Point(212, 141)
        Me.dtpVoidDate.Name = "dtpVoidDate"
        Me.dtpVoidDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpVoidDate.TabIndex = 168
        Me.dtpVoidDate.TabStop = False
        Me.dtpVoidDate.Tag = "chk.|date"
        '
        'dtpCheckDate
        '
        Me.dtpCheckDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpCheckDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCheckDate.Location = New System.Drawing.Point(212, 120)
        Me.dtpCheckDate.Name = "dtpCheckDate"
        Me.dtpCheckDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpCheckDate.TabIndex = 166
        Me.dtpCheckDate.TabStop = False
        Me.dtpCheckDate.Tag = "chk.|date"
        '
        'dtpCreateDateRange
        '
        Me.dtpCreateDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpCreateDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCreateDateRange.Location = New System.Drawing.Point(456, 100)
        Me.dtpCreateDateRange.Name = "dtpCreateDateRange"
        Me.dtpCreateDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpCreateDateRange.TabIndex = 165
        Me.dtpCreateDateRange.Tag = "chk.|date"
        '
        'dtpCreateDate
        '
        Me.dtpCreateDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpCreateDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCreateDate.Location = New System.Drawing.Point(212, 99)
        Me.dtpCreateDate.Name = "dtpCreateDate"
        Me.dtpCreateDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpCreateDate.TabIndex = 164
        Me.dtpCreateDate.TabStop = False
        Me.dtpCreateDate.Tag = "chk.|date"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.AliceBlue
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(462, 20)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(118, 52)
        Me.btnSearch.TabIndex = 35
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'cboCheckName
        '
        Me.cboCheckName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCheckName.FormattingEnabled = True
        Me.cboCheckName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCheckName.Location = New System.Drawing.Point(248, 78)
        Me.cboCheckName.Name = "cboCheckName"
        Me.cboCheckName.Size = New System.Drawing.Size(121, 21)
        Me.cboCheckName.TabIndex = 16
        Me.cboCheckName.TabStop = False
        '
        'txtCheckName
        '
        Me.txtCheckName.Location = New System.Drawing.Point(87, 78)
        Me.txtCheckName.Name = "txtCheckName"
        Me.txtCheckName.Size = New System.Drawing.Size(126, 20)
        Me.txtCheckName.TabIndex = 15
        Me.txtCheckName.Tag = "chk.|string"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "Name"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(252, 145)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 159
        Me.Label9.Text = "(optional) TO"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 145)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 156
        Me.Label7.Text = "Void Date"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(252, 124)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 155
        Me.Label14.Text = "(optional) TO"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 152
        Me.Label15.Text = "Print Date"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(252, 103)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 151
        Me.Label16.Text = "(optional) TO"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(11, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 13)
        Me.Label17.TabIndex = 148
        Me.Label17.Text = "Create Date"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 39)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 144
        Me.Label19.Text = "CheckID"
        '
        'lblOR
        '
        Me.lblOR.AutoSize = True
        Me.lblOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOR.Location = New System.Drawing.Point(717, 18)
        Me.lblOR.Name = "lblOR"
        Me.lblOR.Size = New System.Drawing.Size(57, 31)
        Me.lblOR.TabIndex = 26
        Me.lblOR.Text = "OR"
        '
        'ugbPredetermined
        '
        Me.ugbPredetermined.Controls.Add(Me.Label20)
        Me.ugbPredetermined.Controls.Add(Me.cboPredetermined)
        Me.ugbPredetermined.Location = New System.Drawing.Point(624, 81)
        Me.ugbPredetermined.Name = "ugbPredetermined"
        Me.ugbPredetermined.Size = New System.Drawing.Size(290, 89)
        Me.ugbPredetermined.TabIndex = 2
        Me.ugbPredetermined.Text = "Predetermined Searches"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(40, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(121, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Please choose a search"
        '
        'cboPredetermined
        '
        Me.cboPredetermined.FormattingEnabled = True
        Me.cboPredetermined.Location = New System.Drawing.Point(6, 38)
        Me.cboPredetermined.Name = "cboPredetermined"
        Me.cboPredetermined.Size = New System.Drawing.Size(278, 21)
        Me.cboPredetermined.TabIndex = 50
        Me.cboPredetermined.TabStop = False
        '
        'cmsCheckOptions
        '
        Me.cmsCheckOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModifyCheck, Me.mnuCombineChecks, Me.mnuSplitCheck})
        Me.cmsCheckOptions.Name = "cmsVoidCheck"
        Me.cmsCheckOptions.Size = New System.Drawing.Size(165, 70)
        '
        'mnuModifyCheck
        '
        Me.mnuModifyCheck.Name = "mnuModifyCheck"
        Me.mnuModifyCheck.Size = New System.Drawing.Size(164, 22)
        Me.mnuModifyCheck.Text = "Modify Check"
        '
        'mnuCombineChecks
        '
        Me.mnuCombineChecks.Name = "mnuCombineChecks"
        Me.mnuCombineChecks.Size = New System.Drawing.Size(164, 22)
        Me.mnuCombineChecks.Text = "Combine Checks"
        '
        'mnuSplitCheck
        '
        Me.mnuSplitCheck.Name = "mnuSplitCheck"
        Me.mnuSplitCheck.Size = New System.Drawing.Size(164, 22)
        Me.mnuSplitCheck.Text = "Split Check"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCheckAccount, Me.cbCheckAccount, Me.ToolStripSeparator3, Me.btnPrint, Me.ToolStripSeparator1, Me.btnApproveDisapprove, Me.btnApprove, Me.btnDisapprove, Me.lblPendingApproval, Me.cbApprovalLevel, Me.lblStatus, Me.cbApprovalStatus, Me.mnuPrintApprovals, Me.btnSequenceNumber, Me.ToolStripSeparator2, Me.mnuImportExport, Me.btnIFASExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1292, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblCheckAccount
        '
        Me.lblCheckAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCheckAccount.Name = "lblCheckAccount"
        Me.lblCheckAccount.Size = New System.Drawing.Size(88, 22)
        Me.lblCheckAccount.Text = "Check Account"
        '
        'cbCheckAccount
        '
        Me.cbCheckAccount.DropDownWidth = 250
        Me.cbCheckAccount.Name = "cbCheckAccount"
        Me.cbCheckAccount.Size = New System.Drawing.Size(250, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = My.Resources.Resources.Printer_16
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 22)
        Me.btnPrint.Text = "Print"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnApproveDisapprove
        '
        Me.btnApproveDisapprove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnApproveDisapprove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnApproveDisapprove.Image = CType(resources.GetObject("btnApproveDisapprove.Image"), System.Drawing.Image)
        Me.btnApproveDisapprove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnApproveDisapprove.Name = "btnApproveDisapprove"
        Me.btnApproveDisapprove.Size = New System.Drawing.Size(120, 22)
        Me.btnApproveDisapprove.Text = "Approve/Disapprove"
        '
        'btnApprove
        '
        Me.btnApprove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnApprove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnApprove.Image = CType(resources.GetObject("btnApprove.Image"), System.Drawing.Image)
        Me.btnApprove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnApprove.Name = "btnApprove"
        Me.btnApprove.Size = New System.Drawing.Size(56, 22)
        Me.btnApprove.Text = "Approve"
        '
        'btnDisapprove
        '
        Me.btnDisapprove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDisapprove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDisapprove.Image = CType(resources.GetObject("btnDisapprove.Image"), System.Drawing.Image)
        Me.btnDisapprove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDisapprove.Name = "btnDisapprove"
        Me.btnDisapprove.Size = New System.Drawing.Size(70, 22)
        Me.btnDisapprove.Text = "Disapprove"
        '
        'lblPendingApproval
        '
        Me.lblPendingApproval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblPendingApproval.Name = "lblPendingApproval"
        Me.lblPendingApproval.Size = New System.Drawing.Size(102, 22)
        Me.lblPendingApproval.Text = "Pending Approval"
        '
        'cbApprovalLevel
        '
        Me.cbApprovalLevel.Name = "cbApprovalLevel"
        Me.cbApprovalLevel.Size = New System.Drawing.Size(121, 25)
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 22)
        Me.lblStatus.Text = "Status"
        '
        'cbApprovalStatus
        '
        Me.cbApprovalStatus.Name = "cbApprovalStatus"
        Me.cbApprovalStatus.Size = New System.Drawing.Size(121, 25)
        '
        'mnuPrintApprovals
        '
        Me.mnuPrintApprovals.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPrintApprovals.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAccept, Me.btnReject, Me.btnHold})
        Me.mnuPrintApprovals.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuPrintApprovals.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrintApprovals.Name = "mnuPrintApprovals"
        Me.mnuPrintApprovals.Size = New System.Drawing.Size(122, 22)
        Me.mnuPrintApprovals.Text = "Set Approval Status"
        '
        'btnAccept
        '
        Me.btnAccept.Image = My.Resources.Resources.Check_16
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(119, 22)
        Me.btnAccept.Text = "Accept"
        '
        'btnReject
        '
        Me.btnReject.Image = My.Resources.Resources.Delete_16
        Me.btnReject.Name = "btnReject"
        Me.btnReject.Size = New System.Drawing.Size(119, 22)
        Me.btnReject.Text = "Reject"
        '
        'btnHold
        '
        Me.btnHold.Image = My.Resources.Resources.Stop_16
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(119, 22)
        Me.btnHold.Text = "On Hold"
        '
        'btnSequenceNumber
        '
        Me.btnSequenceNumber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSequenceNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSequenceNumber.Image = CType(resources.GetObject("btnSequenceNumber.Image"), System.Drawing.Image)
        Me.btnSequenceNumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSequenceNumber.Name = "btnSequenceNumber"
        Me.btnSequenceNumber.Size = New System.Drawing.Size(200, 22)
        Me.btnSequenceNumber.Text = "Set/Validate Starting Check Number"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'mnuImportExport
        '
        Me.mnuImportExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuImportExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImport, Me.btnExport})
        Me.mnuImportExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuImportExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuImportExport.Name = "mnuImportExport"
        Me.mnuImportExport.Size = New System.Drawing.Size(94, 22)
        Me.mnuImportExport.Text = "Import/Export"
        '
        'btnImport
        '
        Me.btnImport.Image = My.Resources.Resources.ArrowUp_16
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(110, 22)
        Me.btnImport.Text = "Import"
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.ArrowDown_16
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(110, 22)
        Me.btnExport.Text = "Export"
        '
        'btnIFASExport
        '
        Me.btnIFASExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnIFASExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnIFASExport.Image = CType(resources.GetObject("btnIFASExport.Image"), System.Drawing.Image)
        Me.btnIFASExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIFASExport.Name = "btnIFASExport"
        Me.btnIFASExport.Size = New System.Drawing.Size(69, 19)
        Me.btnIFASExport.Text = "IFAS Export"
        '
        'frmChecks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1292, 497)
        Me.Controls.Add(Me.frmChecks_Fill_Panel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmChecks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Checks"
        Me.frmChecks_Fill_Panel.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        Me.sc1.Panel2.PerformLayout()
        Me.sc1.ResumeLayout(False)
        Me.sc2.Panel1.ResumeLayout(False)
        Me.sc2.Panel2.ResumeLayout(False)
        Me.sc2.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlReprint.ResumeLayout(False)
        Me.pnlReprint.PerformLayout()
        CType(Me.ugbexCheckInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbexCheckInfo.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.pnlSearchCriteria.ResumeLayout(False)
        Me.pnlSearchCriteria.PerformLayout()
        CType(Me.ugbSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSearchCriteria.ResumeLayout(False)
        Me.ugbSearchCriteria.PerformLayout()
        CType(Me.ugbPredetermined, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPredetermined.ResumeLayout(False)
        Me.ugbPredetermined.PerformLayout()
        Me.cmsCheckOptions.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
