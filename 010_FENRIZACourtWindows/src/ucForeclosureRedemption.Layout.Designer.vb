Partial Class ucForeclosureRedemption
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucForeclosureRedemption))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.fgRedemptionParties = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlBottom = New System.Windows.Forms.TableLayoutPanel
        Me.lblLienType = New System.Windows.Forms.Label
        Me.lblREDPaymentReceivedDate = New System.Windows.Forms.Label
        Me.tbREDAmountBalance = New System.Windows.Forms.TextBox
        Me.lblREDAmountBalance = New System.Windows.Forms.Label
        Me.tbREDAmountPaid = New System.Windows.Forms.TextBox
        Me.lblREDAmountPaid = New System.Windows.Forms.Label
        Me.tbCORReceptionNumber = New System.Windows.Forms.TextBox
        Me.lblCORReceptionNumber = New System.Windows.Forms.Label
        Me.pdbCORRecordDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblCORRecordDate = New System.Windows.Forms.Label
        Me.lblLienor = New System.Windows.Forms.Label
        Me.lblIntentFiledDate = New System.Windows.Forms.Label
        Me.lblLienAmount = New System.Windows.Forms.Label
        Me.lblInterestPerDiem = New System.Windows.Forms.Label
        Me.pdbIntentFiledDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.tbLienAmount = New System.Windows.Forms.TextBox
        Me.tbInterestPerDiem = New System.Windows.Forms.TextBox
        Me.lblFirstRedemptionDate = New System.Windows.Forms.Label
        Me.pdbFirstRedemptionDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblRedemptionEndDate = New System.Windows.Forms.Label
        Me.pdbRedemptionEndDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.pnlREDPaymentReceivedDate = New System.Windows.Forms.Panel
        Me.dtpREDPaymentReceivedTime = New System.Windows.Forms.DateTimePicker
        Me.pdbREDPaymentReceivedDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.cboLienType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pnlRecordingDetails = New System.Windows.Forms.Panel
        Me.fgLienRecordInfo = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tsLienRecordingDetails = New System.Windows.Forms.ToolStrip
        Me.lblLienRecordingDetails = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddLien = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteLien = New System.Windows.Forms.ToolStripButton
        Me.tbLienor = New System.Windows.Forms.TextBox
        Me.lblLienorAddress = New System.Windows.Forms.Label
        Me.tbLienorAddress = New System.Windows.Forms.TextBox
        Me.lblLienorPhone = New System.Windows.Forms.Label
        Me.tbLienorPhone = New System.Windows.Forms.TextBox
        Me.lblLienorEmail = New System.Windows.Forms.Label
        Me.tbLienorEmail = New System.Windows.Forms.TextBox
        Me.splitter1 = New System.Windows.Forms.Splitter
        Me.ugbRedemptionPartyDetails = New Infragistics.Win.Misc.UltraGroupBox
        Me.ugbRedemptionParties = New Infragistics.Win.Misc.UltraGroupBox
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.btnAddRedeemer = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteRedeemer = New System.Windows.Forms.ToolStripButton
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.ugbRedemptionFiguresWorksheet = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlRedemptionFigures = New System.Windows.Forms.TableLayoutPanel
        Me.tbRefundDays = New System.Windows.Forms.TextBox
        Me.lblRefundAmount = New System.Windows.Forms.Label
        Me.tbActualRedemptionAmount = New System.Windows.Forms.TextBox
        Me.lblActualRedemptionAmount = New System.Windows.Forms.Label
        Me.tbRefundAmount = New System.Windows.Forms.TextBox
        Me.lblRefundDays = New System.Windows.Forms.Label
        Me.tbFinalRedemptionAmountDue = New System.Windows.Forms.TextBox
        Me.tbTotal = New System.Windows.Forms.TextBox
        Me.tbPublicTrusteeFunds = New System.Windows.Forms.TextBox
        Me.tbAccruedInterestAmount = New System.Windows.Forms.TextBox
        Me.tbPurchaseAmount = New System.Windows.Forms.TextBox
        Me.tbInterestDays = New System.Windows.Forms.TextBox
        Me.tbInterestRate = New System.Windows.Forms.TextBox
        Me.lblFinalRedemptionAmountDue = New System.Windows.Forms.Label
        Me.lblEstimatedRedemptionAmountDue = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.pnlHolderFees = New System.Windows.Forms.Panel
        Me.fgHolderFees = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tsHolderFees = New System.Windows.Forms.ToolStrip
        Me.lblHolderFees = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddHolderFee = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteHolderFee = New System.Windows.Forms.ToolStripButton
        Me.lblPublicTrusteeFees = New System.Windows.Forms.Label
        Me.lblAccruedInterestAmount = New System.Windows.Forms.Label
        Me.lblPurchaseAmount = New System.Windows.Forms.Label
        Me.lblInterestDays = New System.Windows.Forms.Label
        Me.lblInterestRate = New System.Windows.Forms.Label
        Me.pnlEstimatedRedemptionAmountDue = New System.Windows.Forms.Panel
        Me.btnFinalize = New System.Windows.Forms.Button
        Me.tbEstimatedRedemptionAmountDue = New System.Windows.Forms.TextBox
        Me.splBottom = New System.Windows.Forms.Splitter
        CType(Me.fgRedemptionParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlREDPaymentReceivedDate.SuspendLayout()
        Me.pnlRecordingDetails.SuspendLayout()
        CType(Me.fgLienRecordInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsLienRecordingDetails.SuspendLayout()
        CType(Me.ugbRedemptionPartyDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRedemptionPartyDetails.SuspendLayout()
        CType(Me.ugbRedemptionParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRedemptionParties.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.ugbRedemptionFiguresWorksheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRedemptionFiguresWorksheet.SuspendLayout()
        Me.pnlRedemptionFigures.SuspendLayout()
        Me.pnlHolderFees.SuspendLayout()
        CType(Me.fgHolderFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsHolderFees.SuspendLayout()
        Me.pnlEstimatedRedemptionAmountDue.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgRedemptionParties
        '
        Me.fgRedemptionParties.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgRedemptionParties.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgRedemptionParties.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgRedemptionParties.BackColor = System.Drawing.Color.AliceBlue
        Me.fgRedemptionParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgRedemptionParties.ColumnInfo = resources.GetString("fgRedemptionParties.ColumnInfo")
        Me.fgRedemptionParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRedemptionParties.ExtendLastCol = True
        Me.fgRedemptionParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgRedemptionParties.Location = New System.Drawing.Point(3, 46)
        Me.fgRedemptionParties.Name = "fgRedemptionParties"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgRedemptionParties, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgRedemptionParties, Nothing)
        Me.fgRedemptionParties.Rows.Count = 1
        Me.fgRedemptionParties.Rows.DefaultSize = 19
        Me.fgRedemptionParties.Rows.MinSize = 20
        Me.fgRedemptionParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgRedemptionParties.Size = New System.Drawing.Size(1094, 96)
        Me.fgRedemptionParties.StyleInfo = resources.GetString("fgRedemptionParties.StyleInfo")
        Me.fgRedemptionParties.TabIndex = 7
        '
        'pnlBottom
        '
        Me.pnlBottom.AutoScroll = True
        Me.pnlBottom.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottom.ColumnCount = 2
        Me.pnlBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlBottom.Controls.Add(Me.lblLienType, 0, 6)
        Me.pnlBottom.Controls.Add(Me.lblREDPaymentReceivedDate, 0, 15)
        Me.pnlBottom.Controls.Add(Me.tbREDAmountBalance, 1, 14)
        Me.pnlBottom.Controls.Add(Me.lblREDAmountBalance, 0, 14)
        Me.pnlBottom.Controls.Add(Me.tbREDAmountPaid, 1, 13)
        Me.pnlBottom.Controls.Add(Me.lblREDAmountPaid, 0, 13)
        Me.pnlBottom.Controls.Add(Me.tbCORReceptionNumber, 1, 12)
        Me.pnlBottom.Controls.Add(Me.lblCORReceptionNumber, 0, 12)
        Me.pnlBottom.Controls.Add(Me.pdbCORRecordDate, 1, 11)
        Me.pnlBottom.Controls.Add(Me.lblCORRecordDate, 0, 11)
        Me.pnlBottom.Controls.Add(Me.lblLienor, 0, 0)
        Me.pnlBottom.Controls.Add(Me.lblIntentFiledDate, 0, 4)
        Me.pnlBottom.Controls.Add(Me.lblLienAmount, 0, 5)
        Me.pnlBottom.Controls.Add(Me.lblInterestPerDiem, 0, 7)
        Me.pnlBottom.Controls.Add(Me.pdbIntentFiledDate, 1, 4)
        Me.pnlBottom.Controls.Add(Me.tbLienAmount, 1, 5)
        Me.pnlBottom.Controls.Add(Me.tbInterestPerDiem, 1, 7)
        Me.pnlBottom.Controls.Add(Me.lblFirstRedemptionDate, 0, 9)
        Me.pnlBottom.Controls.Add(Me.pdbFirstRedemptionDate, 1, 9)
        Me.pnlBottom.Controls.Add(Me.lblRedemptionEndDate, 0, 10)
        Me.pnlBottom.Controls.Add(Me.pdbRedemptionEndDate, 1, 10)
        Me.pnlBottom.Controls.Add(Me.pnlREDPaymentReceivedDate, 1, 15)
        Me.pnlBottom.Controls.Add(Me.cboLienType, 1, 6)
        Me.pnlBottom.Controls.Add(Me.pnlRecordingDetails, 0, 8)
        Me.pnlBottom.Controls.Add(Me.tbLienor, 1, 0)
        Me.pnlBottom.Controls.Add(Me.lblLienorAddress, 0, 1)
        Me.pnlBottom.Controls.Add(Me.tbLienorAddress, 1, 1)
        Me.pnlBottom.Controls.Add(Me.lblLienorPhone, 0, 2)
        Me.pnlBottom.Controls.Add(Me.tbLienorPhone, 1, 2)
        Me.pnlBottom.Controls.Add(Me.lblLienorEmail, 0, 3)
        Me.pnlBottom.Controls.Add(Me.tbLienorEmail, 1, 3)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(3, 21)
        Me.pnlBottom.Name = "pnlBottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBottom, Nothing)
        Me.pnlBottom.RowCount = 16
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBottom.Size = New System.Drawing.Size(540, 563)
        Me.pnlBottom.TabIndex = 0
        '
        'lblLienType
        '
        Me.lblLienType.AutoSize = True
        Me.lblLienType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienType.Location = New System.Drawing.Point(3, 193)
        Me.lblLienType.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienType.Name = "lblLienType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienType, Nothing)
        Me.lblLienType.Size = New System.Drawing.Size(149, 13)
        Me.lblLienType.TabIndex = 30
        Me.lblLienType.Text = "Lien Type"
        Me.lblLienType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblREDPaymentReceivedDate
        '
        Me.lblREDPaymentReceivedDate.AutoSize = True
        Me.lblREDPaymentReceivedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblREDPaymentReceivedDate.Location = New System.Drawing.Point(3, 565)
        Me.lblREDPaymentReceivedDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblREDPaymentReceivedDate.Name = "lblREDPaymentReceivedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblREDPaymentReceivedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblREDPaymentReceivedDate, Nothing)
        Me.lblREDPaymentReceivedDate.Size = New System.Drawing.Size(149, 45)
        Me.lblREDPaymentReceivedDate.TabIndex = 28
        Me.lblREDPaymentReceivedDate.Text = "RED Payment Received Date"
        Me.lblREDPaymentReceivedDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbREDAmountBalance
        '
        Me.tbREDAmountBalance.Enabled = False
        Me.tbREDAmountBalance.Location = New System.Drawing.Point(158, 534)
        Me.tbREDAmountBalance.Name = "tbREDAmountBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbREDAmountBalance, "RedemptionAmountBalance")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbREDAmountBalance, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbREDAmountBalance, "C")
        Me.tbREDAmountBalance.Size = New System.Drawing.Size(180, 20)
        Me.tbREDAmountBalance.TabIndex = 14
        '
        'lblREDAmountBalance
        '
        Me.lblREDAmountBalance.AutoSize = True
        Me.lblREDAmountBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblREDAmountBalance.Location = New System.Drawing.Point(3, 538)
        Me.lblREDAmountBalance.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblREDAmountBalance.Name = "lblREDAmountBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblREDAmountBalance, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblREDAmountBalance, Nothing)
        Me.lblREDAmountBalance.Size = New System.Drawing.Size(149, 13)
        Me.lblREDAmountBalance.TabIndex = 26
        Me.lblREDAmountBalance.Text = "RED Amount Balance"
        Me.lblREDAmountBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbREDAmountPaid
        '
        Me.tbREDAmountPaid.Enabled = False
        Me.tbREDAmountPaid.Location = New System.Drawing.Point(158, 507)
        Me.tbREDAmountPaid.Name = "tbREDAmountPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbREDAmountPaid, "RedemptionAmountPaid")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbREDAmountPaid, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbREDAmountPaid, "C")
        Me.tbREDAmountPaid.Size = New System.Drawing.Size(180, 20)
        Me.tbREDAmountPaid.TabIndex = 13
        '
        'lblREDAmountPaid
        '
        Me.lblREDAmountPaid.AutoSize = True
        Me.lblREDAmountPaid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblREDAmountPaid.Location = New System.Drawing.Point(3, 511)
        Me.lblREDAmountPaid.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblREDAmountPaid.Name = "lblREDAmountPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblREDAmountPaid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblREDAmountPaid, Nothing)
        Me.lblREDAmountPaid.Size = New System.Drawing.Size(149, 13)
        Me.lblREDAmountPaid.TabIndex = 24
        Me.lblREDAmountPaid.Text = "RED Amount Paid"
        Me.lblREDAmountPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbCORReceptionNumber
        '
        Me.tbCORReceptionNumber.Location = New System.Drawing.Point(158, 480)
        Me.tbCORReceptionNumber.Name = "tbCORReceptionNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbCORReceptionNumber, "CORReceptionNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbCORReceptionNumber, "SelectedRedeemer")
        Me.tbCORReceptionNumber.Size = New System.Drawing.Size(180, 20)
        Me.tbCORReceptionNumber.TabIndex = 12
        '
        'lblCORReceptionNumber
        '
        Me.lblCORReceptionNumber.AutoSize = True
        Me.lblCORReceptionNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCORReceptionNumber.Location = New System.Drawing.Point(3, 484)
        Me.lblCORReceptionNumber.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCORReceptionNumber.Name = "lblCORReceptionNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCORReceptionNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCORReceptionNumber, Nothing)
        Me.lblCORReceptionNumber.Size = New System.Drawing.Size(149, 13)
        Me.lblCORReceptionNumber.TabIndex = 20
        Me.lblCORReceptionNumber.Text = "COR Reception Number"
        Me.lblCORReceptionNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbCORRecordDate
        '
        Me.pdbCORRecordDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCORRecordDate.IsInFrmScanBatch = False
        Me.pdbCORRecordDate.Location = New System.Drawing.Point(158, 453)
        Me.pdbCORRecordDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbCORRecordDate.MinDate = New Date(CType(0, Long))
        Me.pdbCORRecordDate.Name = "pdbCORRecordDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCORRecordDate, "CORRecordDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCORRecordDate, "SelectedRedeemer")
        Me.pdbCORRecordDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbCORRecordDate.TabIndex = 11
        Me.pdbCORRecordDate.Value = New Date(CType(0, Long))
        '
        'lblCORRecordDate
        '
        Me.lblCORRecordDate.AutoSize = True
        Me.lblCORRecordDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCORRecordDate.Location = New System.Drawing.Point(3, 457)
        Me.lblCORRecordDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCORRecordDate.Name = "lblCORRecordDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCORRecordDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCORRecordDate, Nothing)
        Me.lblCORRecordDate.Size = New System.Drawing.Size(149, 13)
        Me.lblCORRecordDate.TabIndex = 18
        Me.lblCORRecordDate.Text = "COR Record Date"
        Me.lblCORRecordDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLienor
        '
        Me.lblLienor.AutoSize = True
        Me.lblLienor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienor.Location = New System.Drawing.Point(3, 7)
        Me.lblLienor.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienor.Name = "lblLienor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienor, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienor, Nothing)
        Me.lblLienor.Size = New System.Drawing.Size(149, 13)
        Me.lblLienor.TabIndex = 0
        Me.lblLienor.Text = "Lienor Name"
        Me.lblLienor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIntentFiledDate
        '
        Me.lblIntentFiledDate.AutoSize = True
        Me.lblIntentFiledDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIntentFiledDate.Location = New System.Drawing.Point(3, 139)
        Me.lblIntentFiledDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblIntentFiledDate.Name = "lblIntentFiledDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblIntentFiledDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblIntentFiledDate, Nothing)
        Me.lblIntentFiledDate.Size = New System.Drawing.Size(149, 13)
        Me.lblIntentFiledDate.TabIndex = 1
        Me.lblIntentFiledDate.Text = "Intent Filed Date"
        Me.lblIntentFiledDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLienAmount
        '
        Me.lblLienAmount.AutoSize = True
        Me.lblLienAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienAmount.Location = New System.Drawing.Point(3, 166)
        Me.lblLienAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienAmount.Name = "lblLienAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienAmount, Nothing)
        Me.lblLienAmount.Size = New System.Drawing.Size(149, 13)
        Me.lblLienAmount.TabIndex = 2
        Me.lblLienAmount.Text = "Lien Amount"
        Me.lblLienAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInterestPerDiem
        '
        Me.lblInterestPerDiem.AutoSize = True
        Me.lblInterestPerDiem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInterestPerDiem.Location = New System.Drawing.Point(3, 220)
        Me.lblInterestPerDiem.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblInterestPerDiem.Name = "lblInterestPerDiem"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInterestPerDiem, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInterestPerDiem, Nothing)
        Me.lblInterestPerDiem.Size = New System.Drawing.Size(149, 13)
        Me.lblInterestPerDiem.TabIndex = 6
        Me.lblInterestPerDiem.Text = "Interest Per Diem"
        Me.lblInterestPerDiem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbIntentFiledDate
        '
        Me.pdbIntentFiledDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbIntentFiledDate.IsInFrmScanBatch = False
        Me.pdbIntentFiledDate.Location = New System.Drawing.Point(158, 135)
        Me.pdbIntentFiledDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbIntentFiledDate.MinDate = New Date(CType(0, Long))
        Me.pdbIntentFiledDate.Name = "pdbIntentFiledDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbIntentFiledDate, "IntentFiledDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbIntentFiledDate, "SelectedRedeemer")
        Me.pdbIntentFiledDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbIntentFiledDate.TabIndex = 5
        Me.pdbIntentFiledDate.Value = New Date(CType(0, Long))
        '
        'tbLienAmount
        '
        Me.tbLienAmount.Location = New System.Drawing.Point(158, 162)
        Me.tbLienAmount.Name = "tbLienAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLienAmount, "LienAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLienAmount, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbLienAmount, "C")
        Me.tbLienAmount.Size = New System.Drawing.Size(180, 20)
        Me.tbLienAmount.TabIndex = 6
        '
        'tbInterestPerDiem
        '
        Me.tbInterestPerDiem.Location = New System.Drawing.Point(158, 216)
        Me.tbInterestPerDiem.Name = "tbInterestPerDiem"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbInterestPerDiem, "InterestPerDiem")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbInterestPerDiem, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbInterestPerDiem, "$#,##0.00")
        Me.tbInterestPerDiem.Size = New System.Drawing.Size(180, 20)
        Me.tbInterestPerDiem.TabIndex = 8
        '
        'lblFirstRedemptionDate
        '
        Me.lblFirstRedemptionDate.AutoSize = True
        Me.lblFirstRedemptionDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirstRedemptionDate.Location = New System.Drawing.Point(3, 403)
        Me.lblFirstRedemptionDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblFirstRedemptionDate.Name = "lblFirstRedemptionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFirstRedemptionDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFirstRedemptionDate, Nothing)
        Me.lblFirstRedemptionDate.Size = New System.Drawing.Size(149, 13)
        Me.lblFirstRedemptionDate.TabIndex = 14
        Me.lblFirstRedemptionDate.Text = "First Redemption Date"
        Me.lblFirstRedemptionDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbFirstRedemptionDate
        '
        Me.pdbFirstRedemptionDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbFirstRedemptionDate.Enabled = False
        Me.pdbFirstRedemptionDate.IsInFrmScanBatch = False
        Me.pdbFirstRedemptionDate.Location = New System.Drawing.Point(158, 399)
        Me.pdbFirstRedemptionDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbFirstRedemptionDate.MinDate = New Date(CType(0, Long))
        Me.pdbFirstRedemptionDate.Name = "pdbFirstRedemptionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbFirstRedemptionDate, "RedemptionStartDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbFirstRedemptionDate, "SelectedRedeemer")
        Me.pdbFirstRedemptionDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbFirstRedemptionDate.TabIndex = 9
        Me.pdbFirstRedemptionDate.Value = New Date(CType(0, Long))
        '
        'lblRedemptionEndDate
        '
        Me.lblRedemptionEndDate.AutoSize = True
        Me.lblRedemptionEndDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRedemptionEndDate.Location = New System.Drawing.Point(3, 430)
        Me.lblRedemptionEndDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblRedemptionEndDate.Name = "lblRedemptionEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRedemptionEndDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRedemptionEndDate, Nothing)
        Me.lblRedemptionEndDate.Size = New System.Drawing.Size(149, 13)
        Me.lblRedemptionEndDate.TabIndex = 16
        Me.lblRedemptionEndDate.Text = "Redemption End Date"
        Me.lblRedemptionEndDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbRedemptionEndDate
        '
        Me.pdbRedemptionEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbRedemptionEndDate.Enabled = False
        Me.pdbRedemptionEndDate.IsInFrmScanBatch = False
        Me.pdbRedemptionEndDate.Location = New System.Drawing.Point(158, 426)
        Me.pdbRedemptionEndDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbRedemptionEndDate.MinDate = New Date(CType(0, Long))
        Me.pdbRedemptionEndDate.Name = "pdbRedemptionEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbRedemptionEndDate, "RedemptionEndDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbRedemptionEndDate, "SelectedRedeemer")
        Me.pdbRedemptionEndDate.Size = New System.Drawing.Size(89, 20)
        Me.pdbRedemptionEndDate.TabIndex = 10
        Me.pdbRedemptionEndDate.Value = New Date(CType(0, Long))
        '
        'pnlREDPaymentReceivedDate
        '
        Me.pnlREDPaymentReceivedDate.Controls.Add(Me.dtpREDPaymentReceivedTime)
        Me.pnlREDPaymentReceivedDate.Controls.Add(Me.pdbREDPaymentReceivedDate)
        Me.pnlREDPaymentReceivedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlREDPaymentReceivedDate.Location = New System.Drawing.Point(158, 561)
        Me.pnlREDPaymentReceivedDate.Name = "pnlREDPaymentReceivedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlREDPaymentReceivedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlREDPaymentReceivedDate, Nothing)
        Me.pnlREDPaymentReceivedDate.Size = New System.Drawing.Size(379, 53)
        Me.pnlREDPaymentReceivedDate.TabIndex = 29
        '
        'dtpREDPaymentReceivedTime
        '
        Me.dtpREDPaymentReceivedTime.Enabled = False
        Me.dtpREDPaymentReceivedTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpREDPaymentReceivedTime.Location = New System.Drawing.Point(91, 3)
        Me.dtpREDPaymentReceivedTime.Name = "dtpREDPaymentReceivedTime"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.dtpREDPaymentReceivedTime, "RedemptionPaymentReceivedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.dtpREDPaymentReceivedTime, "SelectedRedeemer")
        Me.dtpREDPaymentReceivedTime.ShowUpDown = True
        Me.dtpREDPaymentReceivedTime.Size = New System.Drawing.Size(89, 20)
        Me.dtpREDPaymentReceivedTime.TabIndex = 16
        '
        'pdbREDPaymentReceivedDate
        '
        Me.pdbREDPaymentReceivedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbREDPaymentReceivedDate.Enabled = False
        Me.pdbREDPaymentReceivedDate.IsInFrmScanBatch = False
        Me.pdbREDPaymentReceivedDate.Location = New System.Drawing.Point(0, 3)
        Me.pdbREDPaymentReceivedDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbREDPaymentReceivedDate.MinDate = New Date(CType(0, Long))
        Me.pdbREDPaymentReceivedDate.Name = "pdbREDPaymentReceivedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbREDPaymentReceivedDate, "RedemptionPaymentReceivedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbREDPaymentReceivedDate, "SelectedRedeemer")
        Me.pdbREDPaymentReceivedDate.Size = New System.Drawing.Size(85, 20)
        Me.pdbREDPaymentReceivedDate.TabIndex = 15
        Me.pdbREDPaymentReceivedDate.Value = New Date(CType(0, Long))
        '
        'cboLienType
        '
        Me.cboLienType.AllowedLookupCodes = ""
        Me.cboLienType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboLienType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.cboLienType.FormattingEnabled = True
        Me.cboLienType.InGrid = False
        Me.cboLienType.Location = New System.Drawing.Point(158, 189)
        Me.cboLienType.LookupGroup = "LienType"
        Me.cboLienType.MaxWidth = 180
        Me.cboLienType.Name = "cboLienType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLienType, "LienType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLienType, "SelectedRedeemer")
        Me.cboLienType.ReadOnly = False
        Me.cboLienType.SelectedCode = ""
        Me.cboLienType.SelectedItem = Nothing
        Me.cboLienType.SelectedValue = ""
        Me.cboLienType.Size = New System.Drawing.Size(180, 21)
        Me.cboLienType.TabAfterSelection = False
        Me.cboLienType.TabIndex = 7
        '
        'pnlRecordingDetails
        '
        Me.pnlBottom.SetColumnSpan(Me.pnlRecordingDetails, 2)
        Me.pnlRecordingDetails.Controls.Add(Me.fgLienRecordInfo)
        Me.pnlRecordingDetails.Controls.Add(Me.tsLienRecordingDetails)
        Me.pnlRecordingDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRecordingDetails.Location = New System.Drawing.Point(3, 243)
        Me.pnlRecordingDetails.Name = "pnlRecordingDetails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRecordingDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRecordingDetails, Nothing)
        Me.pnlRecordingDetails.Size = New System.Drawing.Size(534, 150)
        Me.pnlRecordingDetails.TabIndex = 32
        '
        'fgLienRecordInfo
        '
        Me.fgLienRecordInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgLienRecordInfo.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgLienRecordInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgLienRecordInfo.BackColor = System.Drawing.Color.AliceBlue
        Me.fgLienRecordInfo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgLienRecordInfo.ColumnInfo = resources.GetString("fgLienRecordInfo.ColumnInfo")
        Me.fgLienRecordInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgLienRecordInfo.ExtendLastCol = True
        Me.fgLienRecordInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgLienRecordInfo.Location = New System.Drawing.Point(0, 25)
        Me.fgLienRecordInfo.Name = "fgLienRecordInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgLienRecordInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgLienRecordInfo, Nothing)
        Me.fgLienRecordInfo.Rows.Count = 1
        Me.fgLienRecordInfo.Rows.DefaultSize = 19
        Me.fgLienRecordInfo.Rows.MinSize = 20
        Me.fgLienRecordInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgLienRecordInfo.Size = New System.Drawing.Size(534, 125)
        Me.fgLienRecordInfo.StyleInfo = resources.GetString("fgLienRecordInfo.StyleInfo")
        Me.fgLienRecordInfo.TabIndex = 14
        '
        'tsLienRecordingDetails
        '
        Me.tsLienRecordingDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsLienRecordingDetails.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLienRecordingDetails.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblLienRecordingDetails, Me.ToolStripSeparator2, Me.btnAddLien, Me.btnDeleteLien})
        Me.tsLienRecordingDetails.Location = New System.Drawing.Point(0, 0)
        Me.tsLienRecordingDetails.Name = "tsLienRecordingDetails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsLienRecordingDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsLienRecordingDetails, Nothing)
        Me.tsLienRecordingDetails.Size = New System.Drawing.Size(534, 25)
        Me.tsLienRecordingDetails.TabIndex = 15
        Me.tsLienRecordingDetails.Text = "tsLienRecordingDetails"
        '
        'lblLienRecordingDetails
        '
        Me.lblLienRecordingDetails.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblLienRecordingDetails.Name = "lblLienRecordingDetails"
        Me.lblLienRecordingDetails.Size = New System.Drawing.Size(124, 22)
        Me.lblLienRecordingDetails.Text = "Lien Recording Details"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddLien
        '
        Me.btnAddLien.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddLien.Image = My.Resources.Resources.Add_16
        Me.btnAddLien.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddLien.Name = "btnAddLien"
        Me.btnAddLien.Size = New System.Drawing.Size(23, 22)
        Me.btnAddLien.Text = "Add Lien Document"
        Me.btnAddLien.ToolTipText = "Add Lien Document"
        '
        'btnDeleteLien
        '
        Me.btnDeleteLien.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteLien.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteLien.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteLien.Name = "btnDeleteLien"
        Me.btnDeleteLien.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteLien.Text = "Delete Lein Document"
        Me.btnDeleteLien.ToolTipText = "Delete Lien Document"
        '
        'tbLienor
        '
        Me.tbLienor.Enabled = False
        Me.tbLienor.Location = New System.Drawing.Point(158, 3)
        Me.tbLienor.Multiline = True
        Me.tbLienor.Name = "tbLienor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLienor, "DisplayName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLienor, "SelectedRedeemerParty")
        Me.tbLienor.Size = New System.Drawing.Size(350, 20)
        Me.tbLienor.TabIndex = 1
        '
        'lblLienorAddress
        '
        Me.lblLienorAddress.AutoSize = True
        Me.lblLienorAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienorAddress.Location = New System.Drawing.Point(3, 34)
        Me.lblLienorAddress.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienorAddress.Name = "lblLienorAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienorAddress, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienorAddress, Nothing)
        Me.lblLienorAddress.Size = New System.Drawing.Size(149, 37)
        Me.lblLienorAddress.TabIndex = 33
        Me.lblLienorAddress.Text = "Lienor Address"
        Me.lblLienorAddress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbLienorAddress
        '
        Me.tbLienorAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLienorAddress.Enabled = False
        Me.tbLienorAddress.Location = New System.Drawing.Point(158, 30)
        Me.tbLienorAddress.Multiline = True
        Me.tbLienorAddress.Name = "tbLienorAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLienorAddress, "CurrentMailingAddressLabelNoName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLienorAddress, "SelectedRedeemerParty")
        Me.tbLienorAddress.Size = New System.Drawing.Size(350, 45)
        Me.tbLienorAddress.TabIndex = 2
        Me.tbLienorAddress.Text = "ADDRESS1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ADDRESS2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CITY, STATE" & _
            " ZIP"
        '
        'lblLienorPhone
        '
        Me.lblLienorPhone.AutoSize = True
        Me.lblLienorPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienorPhone.Location = New System.Drawing.Point(3, 85)
        Me.lblLienorPhone.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienorPhone.Name = "lblLienorPhone"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienorPhone, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienorPhone, Nothing)
        Me.lblLienorPhone.Size = New System.Drawing.Size(149, 13)
        Me.lblLienorPhone.TabIndex = 35
        Me.lblLienorPhone.Text = "Lienor Phone"
        Me.lblLienorPhone.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbLienorPhone
        '
        Me.tbLienorPhone.Enabled = False
        Me.tbLienorPhone.Location = New System.Drawing.Point(158, 81)
        Me.tbLienorPhone.Name = "tbLienorPhone"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLienorPhone, "PhoneNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLienorPhone, "SelectedRedeemerPartyCurrentPhone")
        Me.tbLienorPhone.Size = New System.Drawing.Size(180, 20)
        Me.tbLienorPhone.TabIndex = 3
        '
        'lblLienorEmail
        '
        Me.lblLienorEmail.AutoSize = True
        Me.lblLienorEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLienorEmail.Location = New System.Drawing.Point(3, 112)
        Me.lblLienorEmail.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLienorEmail.Name = "lblLienorEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLienorEmail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLienorEmail, Nothing)
        Me.lblLienorEmail.Size = New System.Drawing.Size(149, 13)
        Me.lblLienorEmail.TabIndex = 37
        Me.lblLienorEmail.Text = "Lienor Email"
        Me.lblLienorEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbLienorEmail
        '
        Me.tbLienorEmail.Enabled = False
        Me.tbLienorEmail.Location = New System.Drawing.Point(158, 108)
        Me.tbLienorEmail.Name = "tbLienorEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLienorEmail, "EMailAddress")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLienorEmail, "SelectedRedeemerPartyCurrentEmail")
        Me.tbLienorEmail.Size = New System.Drawing.Size(180, 20)
        Me.tbLienorEmail.TabIndex = 4
        '
        'splitter1
        '
        Me.splitter1.BackColor = System.Drawing.Color.AliceBlue
        Me.splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitter1.Location = New System.Drawing.Point(0, 145)
        Me.splitter1.Name = "splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splitter1, Nothing)
        Me.splitter1.Size = New System.Drawing.Size(1100, 3)
        Me.splitter1.TabIndex = 2
        Me.splitter1.TabStop = False
        '
        'ugbRedemptionPartyDetails
        '
        Me.ugbRedemptionPartyDetails.Controls.Add(Me.pnlBottom)
        Me.ugbRedemptionPartyDetails.Dock = System.Windows.Forms.DockStyle.Left
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbRedemptionPartyDetails.HeaderAppearance = Appearance1
        Me.ugbRedemptionPartyDetails.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbRedemptionPartyDetails.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRedemptionPartyDetails.Location = New System.Drawing.Point(0, 148)
        Me.ugbRedemptionPartyDetails.Name = "ugbRedemptionPartyDetails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbRedemptionPartyDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbRedemptionPartyDetails, Nothing)
        Me.ugbRedemptionPartyDetails.Size = New System.Drawing.Size(546, 587)
        Me.ugbRedemptionPartyDetails.TabIndex = 1
        Me.ugbRedemptionPartyDetails.Text = "Redemption Party Details"
        Me.ugbRedemptionPartyDetails.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ugbRedemptionParties
        '
        Me.ugbRedemptionParties.Controls.Add(Me.fgRedemptionParties)
        Me.ugbRedemptionParties.Controls.Add(Me.tsMain)
        Me.ugbRedemptionParties.Dock = System.Windows.Forms.DockStyle.Top
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbRedemptionParties.HeaderAppearance = Appearance2
        Me.ugbRedemptionParties.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbRedemptionParties.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRedemptionParties.Location = New System.Drawing.Point(0, 0)
        Me.ugbRedemptionParties.Name = "ugbRedemptionParties"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbRedemptionParties, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbRedemptionParties, Nothing)
        Me.ugbRedemptionParties.Size = New System.Drawing.Size(1100, 145)
        Me.ugbRedemptionParties.TabIndex = 0
        Me.ugbRedemptionParties.Text = "Redemption Parties"
        Me.ugbRedemptionParties.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddRedeemer, Me.btnDeleteRedeemer})
        Me.tsMain.Location = New System.Drawing.Point(3, 21)
        Me.tsMain.Name = "tsMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsMain, Nothing)
        Me.tsMain.Size = New System.Drawing.Size(1094, 25)
        Me.tsMain.TabIndex = 8
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnAddRedeemer
        '
        Me.btnAddRedeemer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddRedeemer.Image = My.Resources.Resources.Add_16
        Me.btnAddRedeemer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddRedeemer.Name = "btnAddRedeemer"
        Me.btnAddRedeemer.Size = New System.Drawing.Size(23, 22)
        Me.btnAddRedeemer.Text = "Add Redeemer"
        Me.btnAddRedeemer.ToolTipText = "Add Redeemer"
        '
        'btnDeleteRedeemer
        '
        Me.btnDeleteRedeemer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteRedeemer.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteRedeemer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteRedeemer.Name = "btnDeleteRedeemer"
        Me.btnDeleteRedeemer.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteRedeemer.Text = "Delete Redeemer"
        Me.btnDeleteRedeemer.ToolTipText = "Delete Redeemer"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ugbRedemptionFiguresWorksheet
        '
        Me.ugbRedemptionFiguresWorksheet.Controls.Add(Me.pnlRedemptionFigures)
        Me.ugbRedemptionFiguresWorksheet.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbRedemptionFiguresWorksheet.HeaderAppearance = Appearance3
        Me.ugbRedemptionFiguresWorksheet.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbRedemptionFiguresWorksheet.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRedemptionFiguresWorksheet.Location = New System.Drawing.Point(549, 148)
        Me.ugbRedemptionFiguresWorksheet.Name = "ugbRedemptionFiguresWorksheet"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbRedemptionFiguresWorksheet, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbRedemptionFiguresWorksheet, Nothing)
        Me.ugbRedemptionFiguresWorksheet.Size = New System.Drawing.Size(551, 587)
        Me.ugbRedemptionFiguresWorksheet.TabIndex = 2
        Me.ugbRedemptionFiguresWorksheet.Text = "Redemption Figures Worksheet"
        Me.ugbRedemptionFiguresWorksheet.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlRedemptionFigures
        '
        Me.pnlRedemptionFigures.AutoScroll = True
        Me.pnlRedemptionFigures.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlRedemptionFigures.ColumnCount = 2
        Me.pnlRedemptionFigures.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlRedemptionFigures.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbRefundDays, 1, 11)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblRefundAmount, 0, 12)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbActualRedemptionAmount, 1, 13)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblActualRedemptionAmount, 0, 13)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbRefundAmount, 1, 12)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblRefundDays, 0, 11)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbFinalRedemptionAmountDue, 1, 10)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbTotal, 1, 7)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbPublicTrusteeFunds, 1, 4)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbAccruedInterestAmount, 1, 3)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbPurchaseAmount, 1, 2)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbInterestDays, 1, 1)
        Me.pnlRedemptionFigures.Controls.Add(Me.tbInterestRate, 1, 0)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblFinalRedemptionAmountDue, 0, 10)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblEstimatedRedemptionAmountDue, 0, 9)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblTotal, 0, 7)
        Me.pnlRedemptionFigures.Controls.Add(Me.pnlHolderFees, 0, 6)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblPublicTrusteeFees, 0, 4)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblAccruedInterestAmount, 0, 3)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblPurchaseAmount, 0, 2)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblInterestDays, 0, 1)
        Me.pnlRedemptionFigures.Controls.Add(Me.lblInterestRate, 0, 0)
        Me.pnlRedemptionFigures.Controls.Add(Me.pnlEstimatedRedemptionAmountDue, 1, 9)
        Me.pnlRedemptionFigures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRedemptionFigures.Location = New System.Drawing.Point(3, 21)
        Me.pnlRedemptionFigures.Name = "pnlRedemptionFigures"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRedemptionFigures, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRedemptionFigures, Nothing)
        Me.pnlRedemptionFigures.RowCount = 14
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlRedemptionFigures.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlRedemptionFigures.Size = New System.Drawing.Size(545, 563)
        Me.pnlRedemptionFigures.TabIndex = 0
        '
        'tbRefundDays
        '
        Me.tbRefundDays.Enabled = False
        Me.tbRefundDays.Location = New System.Drawing.Point(184, 418)
        Me.tbRefundDays.Name = "tbRefundDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbRefundDays, "RefundDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbRefundDays, "SelectedRedeemer")
        Me.tbRefundDays.Size = New System.Drawing.Size(180, 20)
        Me.tbRefundDays.TabIndex = 42
        '
        'lblRefundAmount
        '
        Me.lblRefundAmount.AutoSize = True
        Me.lblRefundAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRefundAmount.Location = New System.Drawing.Point(3, 449)
        Me.lblRefundAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblRefundAmount.Name = "lblRefundAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRefundAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRefundAmount, Nothing)
        Me.lblRefundAmount.Size = New System.Drawing.Size(175, 13)
        Me.lblRefundAmount.TabIndex = 41
        Me.lblRefundAmount.Text = "Refund Amount"
        Me.lblRefundAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbActualRedemptionAmount
        '
        Me.tbActualRedemptionAmount.Enabled = False
        Me.tbActualRedemptionAmount.Location = New System.Drawing.Point(184, 472)
        Me.tbActualRedemptionAmount.Name = "tbActualRedemptionAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbActualRedemptionAmount, "ActualRedemptionAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbActualRedemptionAmount, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbActualRedemptionAmount, "C")
        Me.tbActualRedemptionAmount.Size = New System.Drawing.Size(180, 20)
        Me.tbActualRedemptionAmount.TabIndex = 40
        '
        'lblActualRedemptionAmount
        '
        Me.lblActualRedemptionAmount.AutoSize = True
        Me.lblActualRedemptionAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblActualRedemptionAmount.Location = New System.Drawing.Point(3, 476)
        Me.lblActualRedemptionAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblActualRedemptionAmount.Name = "lblActualRedemptionAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblActualRedemptionAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblActualRedemptionAmount, Nothing)
        Me.lblActualRedemptionAmount.Size = New System.Drawing.Size(175, 80)
        Me.lblActualRedemptionAmount.TabIndex = 39
        Me.lblActualRedemptionAmount.Text = "Actual Redemption Amount"
        Me.lblActualRedemptionAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbRefundAmount
        '
        Me.tbRefundAmount.Enabled = False
        Me.tbRefundAmount.Location = New System.Drawing.Point(184, 445)
        Me.tbRefundAmount.Name = "tbRefundAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbRefundAmount, "RefundAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbRefundAmount, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbRefundAmount, "C")
        Me.tbRefundAmount.Size = New System.Drawing.Size(180, 20)
        Me.tbRefundAmount.TabIndex = 38
        '
        'lblRefundDays
        '
        Me.lblRefundDays.AutoSize = True
        Me.lblRefundDays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRefundDays.Location = New System.Drawing.Point(3, 422)
        Me.lblRefundDays.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblRefundDays.Name = "lblRefundDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRefundDays, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRefundDays, Nothing)
        Me.lblRefundDays.Size = New System.Drawing.Size(175, 13)
        Me.lblRefundDays.TabIndex = 37
        Me.lblRefundDays.Text = "Refund Days"
        Me.lblRefundDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbFinalRedemptionAmountDue
        '
        Me.tbFinalRedemptionAmountDue.Enabled = False
        Me.tbFinalRedemptionAmountDue.Location = New System.Drawing.Point(184, 391)
        Me.tbFinalRedemptionAmountDue.Name = "tbFinalRedemptionAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbFinalRedemptionAmountDue, "FinalRedemptionAmountDue")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbFinalRedemptionAmountDue, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbFinalRedemptionAmountDue, "C")
        Me.tbFinalRedemptionAmountDue.Size = New System.Drawing.Size(180, 20)
        Me.tbFinalRedemptionAmountDue.TabIndex = 8
        '
        'tbTotal
        '
        Me.tbTotal.Enabled = False
        Me.tbTotal.Location = New System.Drawing.Point(184, 314)
        Me.tbTotal.Name = "tbTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbTotal, "TotalHolderFeeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbTotal, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbTotal, "C")
        Me.tbTotal.Size = New System.Drawing.Size(180, 20)
        Me.tbTotal.TabIndex = 6
        '
        'tbPublicTrusteeFunds
        '
        Me.tbPublicTrusteeFunds.Location = New System.Drawing.Point(184, 111)
        Me.tbPublicTrusteeFunds.Name = "tbPublicTrusteeFunds"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbPublicTrusteeFunds, "PublicTrusteeFees")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbPublicTrusteeFunds, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbPublicTrusteeFunds, "C")
        Me.tbPublicTrusteeFunds.Size = New System.Drawing.Size(180, 20)
        Me.tbPublicTrusteeFunds.TabIndex = 5
        '
        'tbAccruedInterestAmount
        '
        Me.tbAccruedInterestAmount.Enabled = False
        Me.tbAccruedInterestAmount.Location = New System.Drawing.Point(184, 84)
        Me.tbAccruedInterestAmount.Name = "tbAccruedInterestAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbAccruedInterestAmount, "AccruedInterestAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbAccruedInterestAmount, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbAccruedInterestAmount, "C")
        Me.tbAccruedInterestAmount.Size = New System.Drawing.Size(180, 20)
        Me.tbAccruedInterestAmount.TabIndex = 4
        '
        'tbPurchaseAmount
        '
        Me.tbPurchaseAmount.Enabled = False
        Me.tbPurchaseAmount.Location = New System.Drawing.Point(184, 57)
        Me.tbPurchaseAmount.Name = "tbPurchaseAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbPurchaseAmount, "PurchaseAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbPurchaseAmount, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbPurchaseAmount, "C")
        Me.tbPurchaseAmount.Size = New System.Drawing.Size(180, 20)
        Me.tbPurchaseAmount.TabIndex = 3
        '
        'tbInterestDays
        '
        Me.tbInterestDays.Enabled = False
        Me.tbInterestDays.Location = New System.Drawing.Point(184, 30)
        Me.tbInterestDays.Name = "tbInterestDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbInterestDays, "InterestDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbInterestDays, "SelectedRedeemer")
        Me.tbInterestDays.Size = New System.Drawing.Size(180, 20)
        Me.tbInterestDays.TabIndex = 2
        '
        'tbInterestRate
        '
        Me.tbInterestRate.Location = New System.Drawing.Point(184, 3)
        Me.tbInterestRate.Name = "tbInterestRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbInterestRate, "InterestRate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbInterestRate, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbInterestRate, "#.0000\%")
        Me.tbInterestRate.Size = New System.Drawing.Size(180, 20)
        Me.tbInterestRate.TabIndex = 1
        '
        'lblFinalRedemptionAmountDue
        '
        Me.lblFinalRedemptionAmountDue.AutoSize = True
        Me.lblFinalRedemptionAmountDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFinalRedemptionAmountDue.Location = New System.Drawing.Point(3, 395)
        Me.lblFinalRedemptionAmountDue.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblFinalRedemptionAmountDue.Name = "lblFinalRedemptionAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFinalRedemptionAmountDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFinalRedemptionAmountDue, Nothing)
        Me.lblFinalRedemptionAmountDue.Size = New System.Drawing.Size(175, 13)
        Me.lblFinalRedemptionAmountDue.TabIndex = 36
        Me.lblFinalRedemptionAmountDue.Text = "Final Redemption Amount Due"
        Me.lblFinalRedemptionAmountDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEstimatedRedemptionAmountDue
        '
        Me.lblEstimatedRedemptionAmountDue.AutoSize = True
        Me.lblEstimatedRedemptionAmountDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstimatedRedemptionAmountDue.Location = New System.Drawing.Point(3, 365)
        Me.lblEstimatedRedemptionAmountDue.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblEstimatedRedemptionAmountDue.Name = "lblEstimatedRedemptionAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEstimatedRedemptionAmountDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEstimatedRedemptionAmountDue, Nothing)
        Me.lblEstimatedRedemptionAmountDue.Size = New System.Drawing.Size(175, 16)
        Me.lblEstimatedRedemptionAmountDue.TabIndex = 35
        Me.lblEstimatedRedemptionAmountDue.Text = "Estimated Redemption Amount Due"
        Me.lblEstimatedRedemptionAmountDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(3, 318)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblTotal.Name = "lblTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotal, Nothing)
        Me.lblTotal.Size = New System.Drawing.Size(175, 13)
        Me.lblTotal.TabIndex = 34
        Me.lblTotal.Text = "TOTAL"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlHolderFees
        '
        Me.pnlRedemptionFigures.SetColumnSpan(Me.pnlHolderFees, 2)
        Me.pnlHolderFees.Controls.Add(Me.fgHolderFees)
        Me.pnlHolderFees.Controls.Add(Me.tsHolderFees)
        Me.pnlHolderFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHolderFees.Location = New System.Drawing.Point(3, 158)
        Me.pnlHolderFees.Name = "pnlHolderFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlHolderFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlHolderFees, Nothing)
        Me.pnlHolderFees.Size = New System.Drawing.Size(539, 150)
        Me.pnlHolderFees.TabIndex = 33
        '
        'fgHolderFees
        '
        Me.fgHolderFees.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgHolderFees.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgHolderFees.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgHolderFees.BackColor = System.Drawing.Color.AliceBlue
        Me.fgHolderFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgHolderFees.ColumnInfo = resources.GetString("fgHolderFees.ColumnInfo")
        Me.fgHolderFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgHolderFees.ExtendLastCol = True
        Me.fgHolderFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgHolderFees.Location = New System.Drawing.Point(0, 25)
        Me.fgHolderFees.Name = "fgHolderFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgHolderFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgHolderFees, Nothing)
        Me.fgHolderFees.Rows.Count = 1
        Me.fgHolderFees.Rows.DefaultSize = 19
        Me.fgHolderFees.Rows.MinSize = 20
        Me.fgHolderFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgHolderFees.Size = New System.Drawing.Size(539, 125)
        Me.fgHolderFees.StyleInfo = resources.GetString("fgHolderFees.StyleInfo")
        Me.fgHolderFees.TabIndex = 14
        '
        'tsHolderFees
        '
        Me.tsHolderFees.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsHolderFees.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsHolderFees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblHolderFees, Me.ToolStripSeparator1, Me.btnAddHolderFee, Me.btnDeleteHolderFee})
        Me.tsHolderFees.Location = New System.Drawing.Point(0, 0)
        Me.tsHolderFees.Name = "tsHolderFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsHolderFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsHolderFees, Nothing)
        Me.tsHolderFees.Size = New System.Drawing.Size(539, 25)
        Me.tsHolderFees.TabIndex = 15
        Me.tsHolderFees.Text = "ToolStrip1"
        '
        'lblHolderFees
        '
        Me.lblHolderFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblHolderFees.Name = "lblHolderFees"
        Me.lblHolderFees.Size = New System.Drawing.Size(125, 22)
        Me.lblHolderFees.Text = "COP/COR Holder Fees"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddHolderFee
        '
        Me.btnAddHolderFee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddHolderFee.Image = My.Resources.Resources.Add_16
        Me.btnAddHolderFee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddHolderFee.Name = "btnAddHolderFee"
        Me.btnAddHolderFee.Size = New System.Drawing.Size(23, 22)
        Me.btnAddHolderFee.Text = "Add Holder Fee"
        Me.btnAddHolderFee.ToolTipText = "Add Holder Fee"
        '
        'btnDeleteHolderFee
        '
        Me.btnDeleteHolderFee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteHolderFee.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteHolderFee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteHolderFee.Name = "btnDeleteHolderFee"
        Me.btnDeleteHolderFee.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteHolderFee.Text = "Delete Holder Fee"
        Me.btnDeleteHolderFee.ToolTipText = "Delete Holder Fee"
        '
        'lblPublicTrusteeFees
        '
        Me.lblPublicTrusteeFees.AutoSize = True
        Me.lblPublicTrusteeFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPublicTrusteeFees.Location = New System.Drawing.Point(3, 115)
        Me.lblPublicTrusteeFees.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblPublicTrusteeFees.Name = "lblPublicTrusteeFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPublicTrusteeFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPublicTrusteeFees, Nothing)
        Me.lblPublicTrusteeFees.Size = New System.Drawing.Size(175, 13)
        Me.lblPublicTrusteeFees.TabIndex = 5
        Me.lblPublicTrusteeFees.Text = "Public Trustee Fees"
        Me.lblPublicTrusteeFees.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAccruedInterestAmount
        '
        Me.lblAccruedInterestAmount.AutoSize = True
        Me.lblAccruedInterestAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccruedInterestAmount.Location = New System.Drawing.Point(3, 88)
        Me.lblAccruedInterestAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblAccruedInterestAmount.Name = "lblAccruedInterestAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAccruedInterestAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAccruedInterestAmount, Nothing)
        Me.lblAccruedInterestAmount.Size = New System.Drawing.Size(175, 13)
        Me.lblAccruedInterestAmount.TabIndex = 4
        Me.lblAccruedInterestAmount.Text = "Accrued Interest Amount"
        Me.lblAccruedInterestAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPurchaseAmount
        '
        Me.lblPurchaseAmount.AutoSize = True
        Me.lblPurchaseAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPurchaseAmount.Location = New System.Drawing.Point(3, 61)
        Me.lblPurchaseAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblPurchaseAmount.Name = "lblPurchaseAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPurchaseAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPurchaseAmount, Nothing)
        Me.lblPurchaseAmount.Size = New System.Drawing.Size(175, 13)
        Me.lblPurchaseAmount.TabIndex = 3
        Me.lblPurchaseAmount.Text = "Purchase Amount"
        Me.lblPurchaseAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInterestDays
        '
        Me.lblInterestDays.AutoSize = True
        Me.lblInterestDays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInterestDays.Location = New System.Drawing.Point(3, 34)
        Me.lblInterestDays.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblInterestDays.Name = "lblInterestDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInterestDays, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInterestDays, Nothing)
        Me.lblInterestDays.Size = New System.Drawing.Size(175, 13)
        Me.lblInterestDays.TabIndex = 2
        Me.lblInterestDays.Text = "Interest Days"
        Me.lblInterestDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = True
        Me.lblInterestRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInterestRate.Location = New System.Drawing.Point(3, 7)
        Me.lblInterestRate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInterestRate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInterestRate, Nothing)
        Me.lblInterestRate.Size = New System.Drawing.Size(175, 13)
        Me.lblInterestRate.TabIndex = 1
        Me.lblInterestRate.Text = "Interest Rate"
        Me.lblInterestRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlEstimatedRedemptionAmountDue
        '
        Me.pnlEstimatedRedemptionAmountDue.Controls.Add(Me.btnFinalize)
        Me.pnlEstimatedRedemptionAmountDue.Controls.Add(Me.tbEstimatedRedemptionAmountDue)
        Me.pnlEstimatedRedemptionAmountDue.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlEstimatedRedemptionAmountDue.Location = New System.Drawing.Point(184, 361)
        Me.pnlEstimatedRedemptionAmountDue.Name = "pnlEstimatedRedemptionAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlEstimatedRedemptionAmountDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlEstimatedRedemptionAmountDue, Nothing)
        Me.pnlEstimatedRedemptionAmountDue.Size = New System.Drawing.Size(252, 24)
        Me.pnlEstimatedRedemptionAmountDue.TabIndex = 7
        '
        'btnFinalize
        '
        Me.btnFinalize.Image = My.Resources.Resources.Check_16
        Me.btnFinalize.Location = New System.Drawing.Point(180, -1)
        Me.btnFinalize.Name = "btnFinalize"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnFinalize, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnFinalize, Nothing)
        Me.btnFinalize.Size = New System.Drawing.Size(36, 22)
        Me.btnFinalize.TabIndex = 1
        Me.BaseTooltip.SetToolTip(Me.btnFinalize, "Finalize")
        Me.btnFinalize.UseVisualStyleBackColor = True
        '
        'tbEstimatedRedemptionAmountDue
        '
        Me.tbEstimatedRedemptionAmountDue.Dock = System.Windows.Forms.DockStyle.Left
        Me.tbEstimatedRedemptionAmountDue.Enabled = False
        Me.tbEstimatedRedemptionAmountDue.Location = New System.Drawing.Point(0, 0)
        Me.tbEstimatedRedemptionAmountDue.Name = "tbEstimatedRedemptionAmountDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbEstimatedRedemptionAmountDue, "EstimatedRedemptionAmountDue")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbEstimatedRedemptionAmountDue, "SelectedRedeemer")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbEstimatedRedemptionAmountDue, "C")
        Me.tbEstimatedRedemptionAmountDue.Size = New System.Drawing.Size(180, 20)
        Me.tbEstimatedRedemptionAmountDue.TabIndex = 0
        '
        'splBottom
        '
        Me.splBottom.Location = New System.Drawing.Point(546, 148)
        Me.splBottom.Name = "splBottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splBottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splBottom, Nothing)
        Me.splBottom.Size = New System.Drawing.Size(3, 587)
        Me.splBottom.TabIndex = 10
        Me.splBottom.TabStop = False
        '
        'ucForeclosureRedemption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.ugbRedemptionFiguresWorksheet)
        Me.Controls.Add(Me.splBottom)
        Me.Controls.Add(Me.ugbRedemptionPartyDetails)
        Me.Controls.Add(Me.splitter1)
        Me.Controls.Add(Me.ugbRedemptionParties)
        Me.Name = "ucForeclosureRedemption"
        Me.Size = New System.Drawing.Size(1100, 735)
        CType(Me.fgRedemptionParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlREDPaymentReceivedDate.ResumeLayout(False)
        Me.pnlRecordingDetails.ResumeLayout(False)
        Me.pnlRecordingDetails.PerformLayout()
        CType(Me.fgLienRecordInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsLienRecordingDetails.ResumeLayout(False)
        Me.tsLienRecordingDetails.PerformLayout()
        CType(Me.ugbRedemptionPartyDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRedemptionPartyDetails.ResumeLayout(False)
        CType(Me.ugbRedemptionParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRedemptionParties.ResumeLayout(False)
        Me.ugbRedemptionParties.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.ugbRedemptionFiguresWorksheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRedemptionFiguresWorksheet.ResumeLayout(False)
        Me.pnlRedemptionFigures.ResumeLayout(False)
        Me.pnlRedemptionFigures.PerformLayout()
        Me.pnlHolderFees.ResumeLayout(False)
        Me.pnlHolderFees.PerformLayout()
        CType(Me.fgHolderFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsHolderFees.ResumeLayout(False)
        Me.tsHolderFees.PerformLayout()
        Me.pnlEstimatedRedemptionAmountDue.ResumeLayout(False)
        Me.pnlEstimatedRedemptionAmountDue.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
