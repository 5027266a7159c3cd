Imports FENRIZA.DradaNo

Partial Class ucForeclosureParcel
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucForeclosureParcel))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.ugbPreSale = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlPreSale = New System.Windows.Forms.TableLayoutPanel()
        Me.cboPublisher = New FENRIZA.GalsaLix.CourtComboBox()
        Me.lblPublisher = New System.Windows.Forms.Label()
        Me.CourtDateBox1 = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblIntentToCureDeadline = New System.Windows.Forms.Label()
        Me.lblIntentToRedeemDeadline = New System.Windows.Forms.Label()
        Me.pnlBankruptcies = New System.Windows.Forms.Panel()
        Me.fgBankruptcies = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tsBankruptcies = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAddBankruptcy = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteBankruptcy = New System.Windows.Forms.ToolStripButton()
        Me.tbDeficiency = New System.Windows.Forms.TextBox()
        Me.tbTotalDue = New System.Windows.Forms.TextBox()
        Me.tbPurchaseAmount = New System.Windows.Forms.TextBox()
        Me.tbWinningBidder = New System.Windows.Forms.TextBox()
        Me.lblOriginalSaleDate = New System.Windows.Forms.Label()
        Me.pdbOriginalSaleDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblCurrentSaleDate = New System.Windows.Forms.Label()
        Me.pdbCurrentSaleDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblMaxSaleDate = New System.Windows.Forms.Label()
        Me.pdbMaxSaleDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pnlPublishDates = New System.Windows.Forms.Panel()
        Me.cbProofOfPublication = New System.Windows.Forms.CheckBox()
        Me.lblWrittenBid = New System.Windows.Forms.Label()
        Me.tbWrittenBid = New System.Windows.Forms.TextBox()
        Me.lblDeficiency = New System.Windows.Forms.Label()
        Me.lblTotalDue = New System.Windows.Forms.Label()
        Me.lblPurchaseAmount = New System.Windows.Forms.Label()
        Me.lblWinningBidder = New System.Windows.Forms.Label()
        Me.pdbIntentToRedeemDeadline = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlMid = New System.Windows.Forms.Panel()
        Me.ugbDeedOfTrust = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlDeedOfTrust = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDeedOfTrustDate = New System.Windows.Forms.Label()
        Me.pdbDeedOfTrustDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblInstrumentNumber = New System.Windows.Forms.Label()
        Me.tbInstrumentNumber = New System.Windows.Forms.TextBox()
        Me.lblRecordDate = New System.Windows.Forms.Label()
        Me.pdbRecordDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pnlReRecordings = New System.Windows.Forms.Panel()
        Me.fgReRecording = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tsReRecordings = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAddReRecord = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteReRecord = New System.Windows.Forms.ToolStripButton()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.ugbForeclosure = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlForeclosure = New System.Windows.Forms.TableLayoutPanel()
        Me.tbBreach = New System.Windows.Forms.TextBox()
        Me.lblBreachStatement = New System.Windows.Forms.Label()
        Me.lblLoanType = New System.Windows.Forms.Label()
        Me.cboLoanType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblLoanNumber = New System.Windows.Forms.Label()
        Me.tbLoanNumber = New System.Windows.Forms.TextBox()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.tbInterestRate = New System.Windows.Forms.TextBox()
        Me.lblOriginalNoteAmount = New System.Windows.Forms.Label()
        Me.tbOriginalNoteAmount = New System.Windows.Forms.TextBox()
        Me.lblUnpaidPrincipleBalance = New System.Windows.Forms.Label()
        Me.tbUnpaidPrincipleBalance = New System.Windows.Forms.TextBox()
        Me.lblAttorneyFileNumber = New System.Windows.Forms.Label()
        Me.tbAttorneyFileNumber = New System.Windows.Forms.TextBox()
        Me.cboBreachStatement = New FENRIZA.GalsaLix.CourtComboBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ugbParcel = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlParcel = New System.Windows.Forms.TableLayoutPanel()
        Me.cboPropertyType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.tbStateParcel = New System.Windows.Forms.TextBox()
        Me.tbCountyParcel = New System.Windows.Forms.TextBox()
        Me.tbZip = New System.Windows.Forms.TextBox()
        Me.tbState = New System.Windows.Forms.TextBox()
        Me.tbCity = New System.Windows.Forms.TextBox()
        Me.tbAddress2 = New System.Windows.Forms.TextBox()
        Me.lblParcelAddress = New System.Windows.Forms.Label()
        Me.lblParcelAddress2 = New System.Windows.Forms.Label()
        Me.lblParcelCity = New System.Windows.Forms.Label()
        Me.lblParcelState = New System.Windows.Forms.Label()
        Me.lblParcelZip = New System.Windows.Forms.Label()
        Me.lblCountyParcelNumber = New System.Windows.Forms.Label()
        Me.lblStateParcelNumber = New System.Windows.Forms.Label()
        Me.lblSubdivision = New System.Windows.Forms.Label()
        Me.lblPropertyType = New System.Windows.Forms.Label()
        Me.lblLegalDescription = New System.Windows.Forms.Label()
        Me.cbPortionEncumbered = New System.Windows.Forms.CheckBox()
        Me.tbAddress = New System.Windows.Forms.TextBox()
        Me.cboSubdivision = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pnlLegalDescription = New System.Windows.Forms.Panel()
        Me.tbLegalDescription = New System.Windows.Forms.TextBox()
        Me.tsLegal = New System.Windows.Forms.ToolStrip()
        Me.btnUpload = New System.Windows.Forms.ToolStripButton()
        Me.btnViewLegal = New System.Windows.Forms.ToolStripButton()
        Me.btnClearLegal = New System.Windows.Forms.ToolStripButton()
        Me.lblCounty = New System.Windows.Forms.Label()
        Me.CourtComboBox1 = New FENRIZA.GalsaLix.CourtComboBox()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbPreSale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPreSale.SuspendLayout()
        Me.pnlPreSale.SuspendLayout()
        Me.pnlBankruptcies.SuspendLayout()
        CType(Me.fgBankruptcies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBankruptcies.SuspendLayout()
        Me.pnlMid.SuspendLayout()
        CType(Me.ugbDeedOfTrust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDeedOfTrust.SuspendLayout()
        Me.pnlDeedOfTrust.SuspendLayout()
        Me.pnlReRecordings.SuspendLayout()
        CType(Me.fgReRecording, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsReRecordings.SuspendLayout()
        CType(Me.ugbForeclosure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbForeclosure.SuspendLayout()
        Me.pnlForeclosure.SuspendLayout()
        CType(Me.ugbParcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParcel.SuspendLayout()
        Me.pnlParcel.SuspendLayout()
        Me.pnlLegalDescription.SuspendLayout()
        Me.tsLegal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.AutoScroll = True
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.ugbPreSale)
        Me.pnlBase.Controls.Add(Me.Splitter2)
        Me.pnlBase.Controls.Add(Me.pnlMid)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.ugbParcel)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(1146, 654)
        Me.pnlBase.TabIndex = 0
        '
        'ugbPreSale
        '
        Me.ugbPreSale.Controls.Add(Me.pnlPreSale)
        Me.ugbPreSale.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbPreSale.HeaderAppearance = Appearance1
        Me.ugbPreSale.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbPreSale.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbPreSale.Location = New System.Drawing.Point(752, 0)
        Me.ugbPreSale.Name = "ugbPreSale"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbPreSale, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbPreSale, Nothing)
        Me.ugbPreSale.Size = New System.Drawing.Size(394, 654)
        Me.ugbPreSale.TabIndex = 2
        Me.ugbPreSale.Text = "Pre-Sale"
        Me.ugbPreSale.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlPreSale
        '
        Me.pnlPreSale.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlPreSale.ColumnCount = 2
        Me.pnlPreSale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlPreSale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlPreSale.Controls.Add(Me.cboPublisher, 1, 5)
        Me.pnlPreSale.Controls.Add(Me.lblPublisher, 0, 5)
        Me.pnlPreSale.Controls.Add(Me.CourtDateBox1, 1, 4)
        Me.pnlPreSale.Controls.Add(Me.lblIntentToCureDeadline, 0, 4)
        Me.pnlPreSale.Controls.Add(Me.lblIntentToRedeemDeadline, 0, 3)
        Me.pnlPreSale.Controls.Add(Me.pnlBankruptcies, 0, 13)
        Me.pnlPreSale.Controls.Add(Me.tbDeficiency, 1, 9)
        Me.pnlPreSale.Controls.Add(Me.tbTotalDue, 1, 10)
        Me.pnlPreSale.Controls.Add(Me.tbPurchaseAmount, 1, 11)
        Me.pnlPreSale.Controls.Add(Me.tbWinningBidder, 1, 12)
        Me.pnlPreSale.Controls.Add(Me.lblOriginalSaleDate, 0, 0)
        Me.pnlPreSale.Controls.Add(Me.pdbOriginalSaleDate, 1, 0)
        Me.pnlPreSale.Controls.Add(Me.lblCurrentSaleDate, 0, 1)
        Me.pnlPreSale.Controls.Add(Me.pdbCurrentSaleDate, 1, 1)
        Me.pnlPreSale.Controls.Add(Me.lblMaxSaleDate, 0, 2)
        Me.pnlPreSale.Controls.Add(Me.pdbMaxSaleDate, 1, 2)
        Me.pnlPreSale.Controls.Add(Me.pnlPublishDates, 0, 6)
        Me.pnlPreSale.Controls.Add(Me.cbProofOfPublication, 0, 7)
        Me.pnlPreSale.Controls.Add(Me.lblWrittenBid, 0, 8)
        Me.pnlPreSale.Controls.Add(Me.tbWrittenBid, 1, 8)
        Me.pnlPreSale.Controls.Add(Me.lblDeficiency, 0, 9)
        Me.pnlPreSale.Controls.Add(Me.lblTotalDue, 0, 10)
        Me.pnlPreSale.Controls.Add(Me.lblPurchaseAmount, 0, 11)
        Me.pnlPreSale.Controls.Add(Me.lblWinningBidder, 0, 12)
        Me.pnlPreSale.Controls.Add(Me.pdbIntentToRedeemDeadline, 1, 3)
        Me.pnlPreSale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPreSale.Location = New System.Drawing.Point(3, 21)
        Me.pnlPreSale.Name = "pnlPreSale"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPreSale, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPreSale, Nothing)
        Me.pnlPreSale.RowCount = 14
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlPreSale.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlPreSale.Size = New System.Drawing.Size(388, 630)
        Me.pnlPreSale.TabIndex = 0
        '
        'cboPublisher
        '
        Me.cboPublisher.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboPublisher.FormattingEnabled = True
        Me.cboPublisher.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboPublisher.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboPublisher.Location = New System.Drawing.Point(143, 138)
        Me.cboPublisher.Name = "cboPublisher"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboPublisher, "PublisherPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboPublisher, "CaseForeclosure")
        Me.cboPublisher.FENRIZADisplayClass = "G.PartyPublishers"
        Me.cboPublisher.FENRIZADisplayMember = "DisplayName"
        Me.cboPublisher.FENRIZAFilter.Field = Nothing
        Me.cboPublisher.FENRIZAFilter.Value = Nothing
        Me.cboPublisher.FENRIZAValueMember = "PartyID"
        Me.cboPublisher.Size = New System.Drawing.Size(242, 21)
        Me.cboPublisher.TabIndex = 5
        '
        'lblPublisher
        '
        Me.lblPublisher.AutoSize = True
        Me.lblPublisher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPublisher.Location = New System.Drawing.Point(3, 142)
        Me.lblPublisher.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblPublisher.Name = "lblPublisher"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPublisher, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPublisher, Nothing)
        Me.lblPublisher.Size = New System.Drawing.Size(134, 13)
        Me.lblPublisher.TabIndex = 20
        Me.lblPublisher.Text = "Publisher"
        Me.lblPublisher.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CourtDateBox1
        '
        Me.CourtDateBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.CourtDateBox1.Enabled = False
        Me.CourtDateBox1.IsInFrmScanBatch = False
        Me.CourtDateBox1.Location = New System.Drawing.Point(143, 111)
        Me.CourtDateBox1.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.CourtDateBox1.MinDate = New Date(CType(0, Long))
        Me.CourtDateBox1.Name = "CourtDateBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtDateBox1, "IntentToCureDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtDateBox1, "CaseForeclosure")
        Me.CourtDateBox1.Size = New System.Drawing.Size(90, 20)
        Me.CourtDateBox1.TabIndex = 4
        Me.CourtDateBox1.Value = New Date(0L)
        '
        'lblIntentToCureDeadline
        '
        Me.lblIntentToCureDeadline.AutoSize = True
        Me.lblIntentToCureDeadline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIntentToCureDeadline.Location = New System.Drawing.Point(3, 115)
        Me.lblIntentToCureDeadline.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblIntentToCureDeadline.Name = "lblIntentToCureDeadline"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblIntentToCureDeadline, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblIntentToCureDeadline, Nothing)
        Me.lblIntentToCureDeadline.Size = New System.Drawing.Size(134, 13)
        Me.lblIntentToCureDeadline.TabIndex = 18
        Me.lblIntentToCureDeadline.Text = "Intent to Cure Deadline"
        Me.lblIntentToCureDeadline.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIntentToRedeemDeadline
        '
        Me.lblIntentToRedeemDeadline.AutoSize = True
        Me.lblIntentToRedeemDeadline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIntentToRedeemDeadline.Location = New System.Drawing.Point(3, 88)
        Me.lblIntentToRedeemDeadline.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblIntentToRedeemDeadline.Name = "lblIntentToRedeemDeadline"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblIntentToRedeemDeadline, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblIntentToRedeemDeadline, Nothing)
        Me.lblIntentToRedeemDeadline.Size = New System.Drawing.Size(134, 13)
        Me.lblIntentToRedeemDeadline.TabIndex = 17
        Me.lblIntentToRedeemDeadline.Text = "Intent to Redeem Deadline"
        Me.lblIntentToRedeemDeadline.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlBankruptcies
        '
        Me.pnlPreSale.SetColumnSpan(Me.pnlBankruptcies, 2)
        Me.pnlBankruptcies.Controls.Add(Me.fgBankruptcies)
        Me.pnlBankruptcies.Controls.Add(Me.tsBankruptcies)
        Me.pnlBankruptcies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBankruptcies.Location = New System.Drawing.Point(3, 426)
        Me.pnlBankruptcies.Name = "pnlBankruptcies"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBankruptcies, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBankruptcies, Nothing)
        Me.pnlBankruptcies.Size = New System.Drawing.Size(382, 217)
        Me.pnlBankruptcies.TabIndex = 15
        '
        'fgBankruptcies
        '
        Me.fgBankruptcies.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgBankruptcies.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgBankruptcies.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgBankruptcies.BackColor = System.Drawing.Color.AliceBlue
        Me.fgBankruptcies.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgBankruptcies.ColumnInfo = resources.GetString("fgBankruptcies.ColumnInfo")
        Me.fgBankruptcies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgBankruptcies.ExtendLastCol = True
        Me.fgBankruptcies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgBankruptcies.Location = New System.Drawing.Point(0, 25)
        Me.fgBankruptcies.Name = "fgBankruptcies"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgBankruptcies, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgBankruptcies, Nothing)
        Me.fgBankruptcies.Rows.Count = 1
        Me.fgBankruptcies.Rows.DefaultSize = 19
        Me.fgBankruptcies.Rows.MinSize = 20
        Me.fgBankruptcies.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgBankruptcies.Size = New System.Drawing.Size(382, 192)
        Me.fgBankruptcies.StyleInfo = resources.GetString("fgBankruptcies.StyleInfo")
        Me.fgBankruptcies.TabIndex = 18
        '
        'tsBankruptcies
        '
        Me.tsBankruptcies.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsBankruptcies.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsBankruptcies.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripSeparator3, Me.btnAddBankruptcy, Me.btnDeleteBankruptcy})
        Me.tsBankruptcies.Location = New System.Drawing.Point(0, 0)
        Me.tsBankruptcies.Name = "tsBankruptcies"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsBankruptcies, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsBankruptcies, Nothing)
        Me.tsBankruptcies.Size = New System.Drawing.Size(382, 25)
        Me.tsBankruptcies.TabIndex = 19
        Me.tsBankruptcies.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripLabel3.Text = "Bankruptcies"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddBankruptcy
        '
        Me.btnAddBankruptcy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddBankruptcy.Image = My.Resources.Resources.Add_16
        Me.btnAddBankruptcy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddBankruptcy.Name = "btnAddBankruptcy"
        Me.btnAddBankruptcy.Size = New System.Drawing.Size(23, 22)
        Me.btnAddBankruptcy.Text = "Add Bankruptcy"
        Me.btnAddBankruptcy.ToolTipText = "Add Bankruptcy"
        '
        'btnDeleteBankruptcy
        '
        Me.btnDeleteBankruptcy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteBankruptcy.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteBankruptcy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteBankruptcy.Name = "btnDeleteBankruptcy"
        Me.btnDeleteBankruptcy.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteBankruptcy.Text = "Delete Bankruptcy"
        Me.btnDeleteBankruptcy.ToolTipText = "Delete Bankruptcy"
        '
        'tbDeficiency
        '
        Me.tbDeficiency.Location = New System.Drawing.Point(143, 399)
        Me.tbDeficiency.Name = "tbDeficiency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbDeficiency, "Deficiency")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbDeficiency, "CaseForeclosure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbDeficiency, "C")
        Me.tbDeficiency.Size = New System.Drawing.Size(216, 20)
        Me.tbDeficiency.TabIndex = 8
        '
        'tbTotalDue
        '
        Me.tbTotalDue.Location = New System.Drawing.Point(143, 426)
        Me.tbTotalDue.Name = "tbTotalDue"
        Me.tbTotalDue.ReadOnly = True
        Me.tbTotalDue.Size = New System.Drawing.Size(216, 20)
        '
        'tbPurchaseAmount
        '
        Me.tbPurchaseAmount.Location = New System.Drawing.Point(143, 453)
        Me.tbPurchaseAmount.Name = "tbPurchaseAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbPurchaseAmount, "SaleAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbPurchaseAmount, "CaseForeclosure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbPurchaseAmount, "C")
        Me.tbPurchaseAmount.Size = New System.Drawing.Size(216, 20)
        Me.tbPurchaseAmount.TabIndex = 9
        '
        'tbWinningBidder
        '
        Me.tbWinningBidder.Location = New System.Drawing.Point(143, 480)
        Me.tbWinningBidder.Name = "tbWinningBidder"
        Me.tbWinningBidder.Size = New System.Drawing.Size(216, 20)
        Me.tbWinningBidder.ReadOnly = True
        '
        'lblOriginalSaleDate
        '
        Me.lblOriginalSaleDate.AutoSize = True
        Me.lblOriginalSaleDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOriginalSaleDate.Location = New System.Drawing.Point(3, 7)
        Me.lblOriginalSaleDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblOriginalSaleDate.Name = "lblOriginalSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOriginalSaleDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOriginalSaleDate, Nothing)
        Me.lblOriginalSaleDate.Size = New System.Drawing.Size(134, 13)
        Me.lblOriginalSaleDate.TabIndex = 0
        Me.lblOriginalSaleDate.Text = "Original Sale Date"
        Me.lblOriginalSaleDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbOriginalSaleDate
        '
        Me.pdbOriginalSaleDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbOriginalSaleDate.Enabled = False
        Me.pdbOriginalSaleDate.IsInFrmScanBatch = False
        Me.pdbOriginalSaleDate.Location = New System.Drawing.Point(143, 3)
        Me.pdbOriginalSaleDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbOriginalSaleDate.MinDate = New Date(CType(0, Long))
        Me.pdbOriginalSaleDate.Name = "pdbOriginalSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbOriginalSaleDate, "OriginalSaleDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbOriginalSaleDate, "CaseForeclosure")
        Me.pdbOriginalSaleDate.Size = New System.Drawing.Size(90, 20)
        Me.pdbOriginalSaleDate.TabIndex = 0
        Me.pdbOriginalSaleDate.Value = New Date(0L)
        '
        'lblCurrentSaleDate
        '
        Me.lblCurrentSaleDate.AutoSize = True
        Me.lblCurrentSaleDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCurrentSaleDate.Location = New System.Drawing.Point(3, 34)
        Me.lblCurrentSaleDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCurrentSaleDate.Name = "lblCurrentSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCurrentSaleDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCurrentSaleDate, Nothing)
        Me.lblCurrentSaleDate.Size = New System.Drawing.Size(134, 13)
        Me.lblCurrentSaleDate.TabIndex = 2
        Me.lblCurrentSaleDate.Text = "Current Sale Date"
        Me.lblCurrentSaleDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbCurrentSaleDate
        '
        Me.pdbCurrentSaleDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCurrentSaleDate.Enabled = False
        Me.pdbCurrentSaleDate.IsInFrmScanBatch = False
        Me.pdbCurrentSaleDate.Location = New System.Drawing.Point(143, 30)
        Me.pdbCurrentSaleDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbCurrentSaleDate.MinDate = New Date(CType(0, Long))
        Me.pdbCurrentSaleDate.Name = "pdbCurrentSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCurrentSaleDate, "CurrentSaleDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCurrentSaleDate, "CaseForeclosure")
        Me.pdbCurrentSaleDate.Size = New System.Drawing.Size(90, 20)
        Me.pdbCurrentSaleDate.TabIndex = 1
        Me.pdbCurrentSaleDate.Value = New Date(0L)
        '
        'lblMaxSaleDate
        '
        Me.lblMaxSaleDate.AutoSize = True
        Me.lblMaxSaleDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMaxSaleDate.Location = New System.Drawing.Point(3, 61)
        Me.lblMaxSaleDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblMaxSaleDate.Name = "lblMaxSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMaxSaleDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMaxSaleDate, Nothing)
        Me.lblMaxSaleDate.Size = New System.Drawing.Size(134, 13)
        Me.lblMaxSaleDate.TabIndex = 4
        Me.lblMaxSaleDate.Text = "Max Sale Date"
        Me.lblMaxSaleDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbMaxSaleDate
        '
        Me.pdbMaxSaleDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbMaxSaleDate.Enabled = False
        Me.pdbMaxSaleDate.IsInFrmScanBatch = False
        Me.pdbMaxSaleDate.Location = New System.Drawing.Point(143, 57)
        Me.pdbMaxSaleDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbMaxSaleDate.MinDate = New Date(CType(0, Long))
        Me.pdbMaxSaleDate.Name = "pdbMaxSaleDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbMaxSaleDate, "MaxSaleDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbMaxSaleDate, "CaseForeclosure")
        Me.pdbMaxSaleDate.Size = New System.Drawing.Size(90, 20)
        Me.pdbMaxSaleDate.TabIndex = 2
        Me.pdbMaxSaleDate.Value = New Date(0L)
        '
        'pnlPublishDates
        '
        Me.pnlPreSale.SetColumnSpan(Me.pnlPublishDates, 2)
        Me.pnlPublishDates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPublishDates.Location = New System.Drawing.Point(3, 165)
        Me.pnlPublishDates.Name = "pnlPublishDates"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPublishDates, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPublishDates, Nothing)
        Me.pnlPublishDates.Size = New System.Drawing.Size(382, 178)
        Me.pnlPublishDates.TabIndex = 9
        '
        'cbProofOfPublication
        '
        Me.cbProofOfPublication.AutoSize = True
        Me.pnlPreSale.SetColumnSpan(Me.cbProofOfPublication, 2)
        Me.cbProofOfPublication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbProofOfPublication.Location = New System.Drawing.Point(3, 349)
        Me.cbProofOfPublication.Name = "cbProofOfPublication"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cbProofOfPublication, "ProofOfPublication")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cbProofOfPublication, "CaseForeclosure")
        Me.cbProofOfPublication.Size = New System.Drawing.Size(382, 17)
        Me.cbProofOfPublication.TabIndex = 6
        Me.cbProofOfPublication.Text = "Proof of Publication Affidavit"
        Me.cbProofOfPublication.UseVisualStyleBackColor = True
        '
        'lblWrittenBid
        '
        Me.lblWrittenBid.AutoSize = True
        Me.lblWrittenBid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWrittenBid.Location = New System.Drawing.Point(3, 376)
        Me.lblWrittenBid.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblWrittenBid.Name = "lblWrittenBid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblWrittenBid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblWrittenBid, Nothing)
        Me.lblWrittenBid.Size = New System.Drawing.Size(134, 13)
        Me.lblWrittenBid.TabIndex = 11
        Me.lblWrittenBid.Text = "Written Bid"
        Me.lblWrittenBid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbWrittenBid
        '
        Me.tbWrittenBid.Location = New System.Drawing.Point(143, 372)
        Me.tbWrittenBid.Name = "tbWrittenBid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbWrittenBid, "WrittenBid")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbWrittenBid, "CaseForeclosure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbWrittenBid, "C")
        Me.tbWrittenBid.Size = New System.Drawing.Size(216, 20)
        Me.tbWrittenBid.TabIndex = 7
        '
        'lblDeficiency
        '
        Me.lblDeficiency.AutoSize = True
        Me.lblDeficiency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeficiency.Location = New System.Drawing.Point(3, 403)
        Me.lblDeficiency.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblDeficiency.Name = "lblDeficiency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDeficiency, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDeficiency, Nothing)
        Me.lblDeficiency.Size = New System.Drawing.Size(134, 13)
        Me.lblDeficiency.TabIndex = 13
        Me.lblDeficiency.Text = "Deficiency"
        Me.lblDeficiency.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalDue
        '
        Me.lblTotalDue.AutoSize = True
        Me.lblTotalDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalDue.Location = New System.Drawing.Point(3, 430)
        Me.lblTotalDue.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblTotalDue.Name = "lblTotalDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalDue, Nothing)
        Me.lblTotalDue.Size = New System.Drawing.Size(134, 13)
        Me.lblTotalDue.Text = "Total Due"
        Me.lblTotalDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPurchaseAmount
        '
        Me.lblPurchaseAmount.AutoSize = True
        Me.lblPurchaseAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPurchaseAmount.Location = New System.Drawing.Point(3, 457)
        Me.lblPurchaseAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblPurchaseAmount.Name = "lblPurchaseAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPurchaseAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPurchaseAmount, Nothing)
        Me.lblPurchaseAmount.Size = New System.Drawing.Size(134, 13)
        Me.lblPurchaseAmount.Text = "Purchase Amount"
        Me.lblPurchaseAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWinningBidder
        '
        Me.lblWinningBidder.AutoSize = True
        Me.lblWinningBidder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWinningBidder.Location = New System.Drawing.Point(3, 484)
        Me.lblWinningBidder.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblWinningBidder.Name = "lblWinningBidder"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblWinningBidder, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblWinningBidder, Nothing)
        Me.lblWinningBidder.Size = New System.Drawing.Size(134, 13)
        Me.lblWinningBidder.Text = "Winning Bidder"
        Me.lblWinningBidder.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbIntentToRedeemDeadline
        '
        Me.pdbIntentToRedeemDeadline.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbIntentToRedeemDeadline.Enabled = False
        Me.pdbIntentToRedeemDeadline.IsInFrmScanBatch = False
        Me.pdbIntentToRedeemDeadline.Location = New System.Drawing.Point(143, 84)
        Me.pdbIntentToRedeemDeadline.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbIntentToRedeemDeadline.MinDate = New Date(CType(0, Long))
        Me.pdbIntentToRedeemDeadline.Name = "pdbIntentToRedeemDeadline"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbIntentToRedeemDeadline, "IntentToRedeemDeadline")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbIntentToRedeemDeadline, "CaseForeclosure")
        Me.pdbIntentToRedeemDeadline.Size = New System.Drawing.Size(90, 20)
        Me.pdbIntentToRedeemDeadline.TabIndex = 3
        Me.pdbIntentToRedeemDeadline.Value = New Date(0L)
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(749, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter2, Nothing)
        Me.Splitter2.Size = New System.Drawing.Size(3, 654)
        Me.Splitter2.TabIndex = 8
        Me.Splitter2.TabStop = False
        '
        'pnlMid
        '
        Me.pnlMid.Controls.Add(Me.ugbDeedOfTrust)
        Me.pnlMid.Controls.Add(Me.Splitter3)
        Me.pnlMid.Controls.Add(Me.ugbForeclosure)
        Me.pnlMid.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMid.Location = New System.Drawing.Point(376, 0)
        Me.pnlMid.Name = "pnlMid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlMid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlMid, Nothing)
        Me.pnlMid.Size = New System.Drawing.Size(373, 654)
        Me.pnlMid.TabIndex = 1
        '
        'ugbDeedOfTrust
        '
        Me.ugbDeedOfTrust.Controls.Add(Me.pnlDeedOfTrust)
        Me.ugbDeedOfTrust.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbDeedOfTrust.HeaderAppearance = Appearance2
        Me.ugbDeedOfTrust.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbDeedOfTrust.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbDeedOfTrust.Location = New System.Drawing.Point(0, 335)
        Me.ugbDeedOfTrust.Name = "ugbDeedOfTrust"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbDeedOfTrust, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbDeedOfTrust, Nothing)
        Me.ugbDeedOfTrust.Size = New System.Drawing.Size(373, 319)
        Me.ugbDeedOfTrust.TabIndex = 1
        Me.ugbDeedOfTrust.Text = "Deed of Trust"
        Me.ugbDeedOfTrust.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlDeedOfTrust
        '
        Me.pnlDeedOfTrust.ColumnCount = 2
        Me.pnlDeedOfTrust.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlDeedOfTrust.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlDeedOfTrust.Controls.Add(Me.lblDeedOfTrustDate, 0, 0)
        Me.pnlDeedOfTrust.Controls.Add(Me.pdbDeedOfTrustDate, 1, 0)
        Me.pnlDeedOfTrust.Controls.Add(Me.lblInstrumentNumber, 0, 1)
        Me.pnlDeedOfTrust.Controls.Add(Me.tbInstrumentNumber, 1, 1)
        Me.pnlDeedOfTrust.Controls.Add(Me.lblRecordDate, 0, 2)
        Me.pnlDeedOfTrust.Controls.Add(Me.pdbRecordDate, 1, 2)
        Me.pnlDeedOfTrust.Controls.Add(Me.pnlReRecordings, 0, 3)
        Me.pnlDeedOfTrust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDeedOfTrust.Location = New System.Drawing.Point(3, 21)
        Me.pnlDeedOfTrust.Name = "pnlDeedOfTrust"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlDeedOfTrust, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlDeedOfTrust, Nothing)
        Me.pnlDeedOfTrust.RowCount = 4
        Me.pnlDeedOfTrust.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlDeedOfTrust.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlDeedOfTrust.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlDeedOfTrust.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlDeedOfTrust.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlDeedOfTrust.Size = New System.Drawing.Size(367, 295)
        Me.pnlDeedOfTrust.TabIndex = 0
        '
        'lblDeedOfTrustDate
        '
        Me.lblDeedOfTrustDate.AutoSize = True
        Me.lblDeedOfTrustDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeedOfTrustDate.Location = New System.Drawing.Point(3, 7)
        Me.lblDeedOfTrustDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblDeedOfTrustDate.Name = "lblDeedOfTrustDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDeedOfTrustDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDeedOfTrustDate, Nothing)
        Me.lblDeedOfTrustDate.Size = New System.Drawing.Size(110, 13)
        Me.lblDeedOfTrustDate.TabIndex = 0
        Me.lblDeedOfTrustDate.Text = "Date of Deed of Trust"
        Me.lblDeedOfTrustDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbDeedOfTrustDate
        '
        Me.pdbDeedOfTrustDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbDeedOfTrustDate.IsInFrmScanBatch = False
        Me.pdbDeedOfTrustDate.Location = New System.Drawing.Point(119, 3)
        Me.pdbDeedOfTrustDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbDeedOfTrustDate.MinDate = New Date(CType(0, Long))
        Me.pdbDeedOfTrustDate.Name = "pdbDeedOfTrustDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbDeedOfTrustDate, "DateOfDeedOfTrust")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbDeedOfTrustDate, "CaseForeclosure")
        Me.pdbDeedOfTrustDate.Size = New System.Drawing.Size(90, 20)
        Me.pdbDeedOfTrustDate.TabIndex = 0
        Me.pdbDeedOfTrustDate.Value = New Date(0L)
        '
        'lblInstrumentNumber
        '
        Me.lblInstrumentNumber.AutoSize = True
        Me.lblInstrumentNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInstrumentNumber.Location = New System.Drawing.Point(3, 34)
        Me.lblInstrumentNumber.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblInstrumentNumber.Name = "lblInstrumentNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInstrumentNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInstrumentNumber, Nothing)
        Me.lblInstrumentNumber.Size = New System.Drawing.Size(110, 13)
        Me.lblInstrumentNumber.TabIndex = 2
        Me.lblInstrumentNumber.Text = "Reception Number"
        Me.lblInstrumentNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbInstrumentNumber
        '
        Me.tbInstrumentNumber.Location = New System.Drawing.Point(119, 30)
        Me.tbInstrumentNumber.Name = "tbInstrumentNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbInstrumentNumber, "InstrumentNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbInstrumentNumber, "DeedOfTrust")
        Me.tbInstrumentNumber.Size = New System.Drawing.Size(151, 20)
        Me.tbInstrumentNumber.TabIndex = 1
        '
        'lblRecordDate
        '
        Me.lblRecordDate.AutoSize = True
        Me.lblRecordDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRecordDate.Location = New System.Drawing.Point(3, 61)
        Me.lblRecordDate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblRecordDate.Name = "lblRecordDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRecordDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRecordDate, Nothing)
        Me.lblRecordDate.Size = New System.Drawing.Size(110, 13)
        Me.lblRecordDate.TabIndex = 4
        Me.lblRecordDate.Text = "Recording Date"
        Me.lblRecordDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pdbRecordDate
        '
        Me.pdbRecordDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbRecordDate.IsInFrmScanBatch = False
        Me.pdbRecordDate.Location = New System.Drawing.Point(119, 57)
        Me.pdbRecordDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbRecordDate.MinDate = New Date(CType(0, Long))
        Me.pdbRecordDate.Name = "pdbRecordDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbRecordDate, "RecordingDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbRecordDate, "DeedOfTrust")
        Me.pdbRecordDate.Size = New System.Drawing.Size(90, 20)
        Me.pdbRecordDate.TabIndex = 2
        Me.pdbRecordDate.Value = New Date(0L)
        '
        'pnlReRecordings
        '
        Me.pnlDeedOfTrust.SetColumnSpan(Me.pnlReRecordings, 2)
        Me.pnlReRecordings.Controls.Add(Me.fgReRecording)
        Me.pnlReRecordings.Controls.Add(Me.tsReRecordings)
        Me.pnlReRecordings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlReRecordings.Location = New System.Drawing.Point(3, 84)
        Me.pnlReRecordings.Name = "pnlReRecordings"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlReRecordings, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlReRecordings, Nothing)
        Me.pnlReRecordings.Size = New System.Drawing.Size(364, 223)
        Me.pnlReRecordings.TabIndex = 7
        '
        'fgReRecording
        '
        Me.fgReRecording.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgReRecording.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgReRecording.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgReRecording.AutoResize = True
        Me.fgReRecording.BackColor = System.Drawing.Color.AliceBlue
        Me.fgReRecording.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgReRecording.ColumnInfo = resources.GetString("fgReRecording.ColumnInfo")
        Me.fgReRecording.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgReRecording.ExtendLastCol = True
        Me.fgReRecording.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgReRecording.Location = New System.Drawing.Point(0, 25)
        Me.fgReRecording.Name = "fgReRecording"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgReRecording, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgReRecording, Nothing)
        Me.fgReRecording.Rows.Count = 1
        Me.fgReRecording.Rows.DefaultSize = 19
        Me.fgReRecording.Rows.MinSize = 20
        Me.fgReRecording.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgReRecording.Size = New System.Drawing.Size(364, 198)
        Me.fgReRecording.StyleInfo = resources.GetString("fgReRecording.StyleInfo")
        Me.fgReRecording.TabIndex = 19
        '
        'tsReRecordings
        '
        Me.tsReRecordings.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsReRecordings.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsReRecordings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.btnAddReRecord, Me.btnDeleteReRecord})
        Me.tsReRecordings.Location = New System.Drawing.Point(0, 0)
        Me.tsReRecordings.Name = "tsReRecordings"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsReRecordings, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsReRecordings, Nothing)
        Me.tsReRecordings.Size = New System.Drawing.Size(364, 25)
        Me.tsReRecordings.TabIndex = 18
        Me.tsReRecordings.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(84, 22)
        Me.ToolStripLabel1.Text = "Re-Recordings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddReRecord
        '
        Me.btnAddReRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddReRecord.Image = My.Resources.Resources.Add_16
        Me.btnAddReRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddReRecord.Name = "btnAddReRecord"
        Me.btnAddReRecord.Size = New System.Drawing.Size(23, 22)
        Me.btnAddReRecord.Text = "Add Re-Recording"
        Me.btnAddReRecord.ToolTipText = "Add Re-Recording"
        '
        'btnDeleteReRecord
        '
        Me.btnDeleteReRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteReRecord.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteReRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteReRecord.Name = "btnDeleteReRecord"
        Me.btnDeleteReRecord.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteReRecord.Text = "Delete Re-Recording"
        Me.btnDeleteReRecord.ToolTipText = "Delete Re-Recording"
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 332)
        Me.Splitter3.Name = "Splitter3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter3, Nothing)
        Me.Splitter3.Size = New System.Drawing.Size(373, 3)
        Me.Splitter3.TabIndex = 3
        Me.Splitter3.TabStop = False
        '
        'ugbForeclosure
        '
        Me.ugbForeclosure.Controls.Add(Me.pnlForeclosure)
        Me.ugbForeclosure.Dock = System.Windows.Forms.DockStyle.Top
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbForeclosure.HeaderAppearance = Appearance3
        Me.ugbForeclosure.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbForeclosure.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbForeclosure.Location = New System.Drawing.Point(0, 0)
        Me.ugbForeclosure.Name = "ugbForeclosure"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbForeclosure, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbForeclosure, Nothing)
        Me.ugbForeclosure.Size = New System.Drawing.Size(373, 332)
        Me.ugbForeclosure.TabIndex = 0
        Me.ugbForeclosure.Text = "Foreclosure"
        Me.ugbForeclosure.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlForeclosure
        '
        Me.pnlForeclosure.AutoScroll = True
        Me.pnlForeclosure.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlForeclosure.ColumnCount = 2
        Me.pnlForeclosure.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlForeclosure.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlForeclosure.Controls.Add(Me.tbBreach, 0, 1)
        Me.pnlForeclosure.Controls.Add(Me.lblBreachStatement, 0, 0)
        Me.pnlForeclosure.Controls.Add(Me.lblLoanType, 0, 2)
        Me.pnlForeclosure.Controls.Add(Me.cboLoanType, 1, 2)
        Me.pnlForeclosure.Controls.Add(Me.lblLoanNumber, 0, 3)
        Me.pnlForeclosure.Controls.Add(Me.tbLoanNumber, 1, 3)
        Me.pnlForeclosure.Controls.Add(Me.lblInterestRate, 0, 4)
        Me.pnlForeclosure.Controls.Add(Me.tbInterestRate, 1, 4)
        Me.pnlForeclosure.Controls.Add(Me.lblOriginalNoteAmount, 0, 5)
        Me.pnlForeclosure.Controls.Add(Me.tbOriginalNoteAmount, 1, 5)
        Me.pnlForeclosure.Controls.Add(Me.lblUnpaidPrincipleBalance, 0, 6)
        Me.pnlForeclosure.Controls.Add(Me.tbUnpaidPrincipleBalance, 1, 6)
        Me.pnlForeclosure.Controls.Add(Me.lblAttorneyFileNumber, 0, 7)
        Me.pnlForeclosure.Controls.Add(Me.tbAttorneyFileNumber, 1, 7)
        Me.pnlForeclosure.Controls.Add(Me.cboBreachStatement, 1, 0)
        Me.pnlForeclosure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlForeclosure.Location = New System.Drawing.Point(3, 21)
        Me.pnlForeclosure.Name = "pnlForeclosure"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlForeclosure, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlForeclosure, Nothing)
        Me.pnlForeclosure.RowCount = 10
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlForeclosure.Size = New System.Drawing.Size(367, 308)
        Me.pnlForeclosure.TabIndex = 0
        '
        'tbBreach
        '
        Me.pnlForeclosure.SetColumnSpan(Me.tbBreach, 2)
        Me.tbBreach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBreach.Location = New System.Drawing.Point(3, 30)
        Me.tbBreach.Multiline = True
        Me.tbBreach.Name = "tbBreach"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbBreach, "BreachDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbBreach, "CaseForeclosure")
        Me.tbBreach.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBreach.Size = New System.Drawing.Size(361, 98)
        Me.tbBreach.TabIndex = 1
        '
        'lblBreachStatement
        '
        Me.lblBreachStatement.AutoSize = True
        Me.lblBreachStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBreachStatement.Location = New System.Drawing.Point(3, 7)
        Me.lblBreachStatement.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblBreachStatement.Name = "lblBreachStatement"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBreachStatement, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBreachStatement, Nothing)
        Me.lblBreachStatement.Size = New System.Drawing.Size(126, 13)
        Me.lblBreachStatement.TabIndex = 3
        Me.lblBreachStatement.Text = "Breach Statement"
        Me.lblBreachStatement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoanType
        '
        Me.lblLoanType.AutoSize = True
        Me.lblLoanType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLoanType.Location = New System.Drawing.Point(3, 138)
        Me.lblLoanType.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLoanType.Name = "lblLoanType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLoanType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLoanType, Nothing)
        Me.lblLoanType.Size = New System.Drawing.Size(126, 13)
        Me.lblLoanType.TabIndex = 4
        Me.lblLoanType.Text = "Loan Type"
        Me.lblLoanType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboLoanType
        '
        Me.cboLoanType.AllowedLookupCodes = ""
        Me.cboLoanType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionCode
        Me.cboLoanType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Active
        Me.cboLoanType.FormattingEnabled = True
        Me.cboLoanType.InGrid = False
        Me.cboLoanType.Location = New System.Drawing.Point(135, 134)
        Me.cboLoanType.LookupGroup = "LoanType"
        Me.cboLoanType.MaxWidth = 229
        Me.cboLoanType.Name = "cboLoanType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLoanType, "LoanType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLoanType, "CaseForeclosure")
        Me.cboLoanType.ReadOnly = False
        Me.cboLoanType.SelectedCode = ""
        Me.cboLoanType.SelectedItem = Nothing
        Me.cboLoanType.SelectedValue = ""
        Me.cboLoanType.Size = New System.Drawing.Size(229, 21)
        Me.cboLoanType.TabAfterSelection = False
        Me.cboLoanType.TabIndex = 2
        '
        'lblLoanNumber
        '
        Me.lblLoanNumber.AutoSize = True
        Me.lblLoanNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLoanNumber.Location = New System.Drawing.Point(3, 165)
        Me.lblLoanNumber.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLoanNumber.Name = "lblLoanNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLoanNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLoanNumber, Nothing)
        Me.lblLoanNumber.Size = New System.Drawing.Size(126, 13)
        Me.lblLoanNumber.TabIndex = 7
        Me.lblLoanNumber.Text = "Loan Number"
        Me.lblLoanNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbLoanNumber
        '
        Me.tbLoanNumber.Location = New System.Drawing.Point(135, 161)
        Me.tbLoanNumber.Name = "tbLoanNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLoanNumber, "LoanNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLoanNumber, "CaseForeclosure")
        Me.tbLoanNumber.Size = New System.Drawing.Size(229, 20)
        Me.tbLoanNumber.TabIndex = 3
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = True
        Me.lblInterestRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInterestRate.Location = New System.Drawing.Point(3, 192)
        Me.lblInterestRate.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInterestRate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInterestRate, Nothing)
        Me.lblInterestRate.Size = New System.Drawing.Size(126, 13)
        Me.lblInterestRate.TabIndex = 9
        Me.lblInterestRate.Text = "Interest Rate"
        Me.lblInterestRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbInterestRate
        '
        Me.tbInterestRate.Location = New System.Drawing.Point(135, 188)
        Me.tbInterestRate.Name = "tbInterestRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbInterestRate, "InterestRate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbInterestRate, "CaseForeclosure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbInterestRate, "#.0000\%")
        Me.tbInterestRate.Size = New System.Drawing.Size(229, 20)
        Me.tbInterestRate.TabIndex = 4
        '
        'lblOriginalNoteAmount
        '
        Me.lblOriginalNoteAmount.AutoSize = True
        Me.lblOriginalNoteAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOriginalNoteAmount.Location = New System.Drawing.Point(3, 219)
        Me.lblOriginalNoteAmount.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblOriginalNoteAmount.Name = "lblOriginalNoteAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOriginalNoteAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOriginalNoteAmount, Nothing)
        Me.lblOriginalNoteAmount.Size = New System.Drawing.Size(126, 13)
        Me.lblOriginalNoteAmount.TabIndex = 11
        Me.lblOriginalNoteAmount.Text = "Original Note Amount"
        Me.lblOriginalNoteAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbOriginalNoteAmount
        '
        Me.tbOriginalNoteAmount.Location = New System.Drawing.Point(135, 215)
        Me.tbOriginalNoteAmount.Name = "tbOriginalNoteAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbOriginalNoteAmount, "OriginalLoanAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbOriginalNoteAmount, "CaseForeclosure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbOriginalNoteAmount, "C")
        Me.tbOriginalNoteAmount.Size = New System.Drawing.Size(229, 20)
        Me.tbOriginalNoteAmount.TabIndex = 5
        '
        'lblUnpaidPrincipleBalance
        '
        Me.lblUnpaidPrincipleBalance.AutoSize = True
        Me.lblUnpaidPrincipleBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnpaidPrincipleBalance.Location = New System.Drawing.Point(3, 246)
        Me.lblUnpaidPrincipleBalance.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblUnpaidPrincipleBalance.Name = "lblUnpaidPrincipleBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblUnpaidPrincipleBalance, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblUnpaidPrincipleBalance, Nothing)
        Me.lblUnpaidPrincipleBalance.Size = New System.Drawing.Size(126, 13)
        Me.lblUnpaidPrincipleBalance.TabIndex = 13
        Me.lblUnpaidPrincipleBalance.Text = "Unpaid Principle Balance"
        Me.lblUnpaidPrincipleBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbUnpaidPrincipleBalance
        '
        Me.tbUnpaidPrincipleBalance.Location = New System.Drawing.Point(135, 242)
        Me.tbUnpaidPrincipleBalance.Name = "tbUnpaidPrincipleBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbUnpaidPrincipleBalance, "UnpaidPrincipalBalance")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbUnpaidPrincipleBalance, "CaseForeclosure")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.tbUnpaidPrincipleBalance, "C")
        Me.tbUnpaidPrincipleBalance.Size = New System.Drawing.Size(229, 20)
        Me.tbUnpaidPrincipleBalance.TabIndex = 6
        '
        'lblAttorneyFileNumber
        '
        Me.lblAttorneyFileNumber.AutoSize = True
        Me.lblAttorneyFileNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAttorneyFileNumber.Location = New System.Drawing.Point(3, 273)
        Me.lblAttorneyFileNumber.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblAttorneyFileNumber.Name = "lblAttorneyFileNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAttorneyFileNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAttorneyFileNumber, Nothing)
        Me.lblAttorneyFileNumber.Size = New System.Drawing.Size(126, 13)
        Me.lblAttorneyFileNumber.TabIndex = 15
        Me.lblAttorneyFileNumber.Text = "Attorney File Number"
        Me.lblAttorneyFileNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbAttorneyFileNumber
        '
        Me.tbAttorneyFileNumber.Location = New System.Drawing.Point(135, 269)
        Me.tbAttorneyFileNumber.Name = "tbAttorneyFileNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbAttorneyFileNumber, "AttorneyFileNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbAttorneyFileNumber, "CaseForeclosure")
        Me.tbAttorneyFileNumber.Size = New System.Drawing.Size(229, 20)
        Me.tbAttorneyFileNumber.TabIndex = 7
        '
        'cboBreachStatement
        '
        Me.cboBreachStatement.DisplayMember = "BreachTitle"
        Me.cboBreachStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBreachStatement.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboBreachStatement.FormattingEnabled = True
        Me.cboBreachStatement.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboBreachStatement.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboBreachStatement.Location = New System.Drawing.Point(135, 3)
        Me.cboBreachStatement.Name = "cboBreachStatement"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboBreachStatement, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboBreachStatement, "")
        Me.cboBreachStatement.FENRIZADisplayClass = Nothing
        Me.cboBreachStatement.FENRIZADisplayMember = "BreachTitle"
        Me.cboBreachStatement.FENRIZAFilter.Field = Nothing
        Me.cboBreachStatement.FENRIZAFilter.Value = Nothing
        Me.cboBreachStatement.FENRIZAValueMember = "BreachText"
        Me.cboBreachStatement.Size = New System.Drawing.Size(229, 21)
        Me.cboBreachStatement.TabIndex = 0
        Me.cboBreachStatement.ValueMember = "BreachText"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(373, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter1, Nothing)
        Me.Splitter1.Size = New System.Drawing.Size(3, 654)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'ugbParcel
        '
        Me.ugbParcel.Controls.Add(Me.pnlParcel)
        Me.ugbParcel.Dock = System.Windows.Forms.DockStyle.Left
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbParcel.HeaderAppearance = Appearance4
        Me.ugbParcel.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbParcel.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbParcel.Location = New System.Drawing.Point(0, 0)
        Me.ugbParcel.Name = "ugbParcel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbParcel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbParcel, Nothing)
        Me.ugbParcel.Size = New System.Drawing.Size(373, 654)
        Me.ugbParcel.TabIndex = 0
        Me.ugbParcel.Text = "Parcel"
        Me.ugbParcel.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlParcel
        '
        Me.pnlParcel.AutoScroll = True
        Me.pnlParcel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlParcel.ColumnCount = 2
        Me.pnlParcel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlParcel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlParcel.Controls.Add(Me.cboPropertyType, 1, 9)
        Me.pnlParcel.Controls.Add(Me.tbStateParcel, 1, 7)
        Me.pnlParcel.Controls.Add(Me.tbCountyParcel, 1, 6)
        Me.pnlParcel.Controls.Add(Me.tbZip, 1, 4)
        Me.pnlParcel.Controls.Add(Me.tbState, 1, 3)
        Me.pnlParcel.Controls.Add(Me.tbCity, 1, 2)
        Me.pnlParcel.Controls.Add(Me.tbAddress2, 1, 1)
        Me.pnlParcel.Controls.Add(Me.lblParcelAddress, 0, 0)
        Me.pnlParcel.Controls.Add(Me.lblParcelAddress2, 0, 1)
        Me.pnlParcel.Controls.Add(Me.lblParcelCity, 0, 2)
        Me.pnlParcel.Controls.Add(Me.lblParcelState, 0, 3)
        Me.pnlParcel.Controls.Add(Me.lblParcelZip, 0, 4)
        Me.pnlParcel.Controls.Add(Me.lblCountyParcelNumber, 0, 6)
        Me.pnlParcel.Controls.Add(Me.lblStateParcelNumber, 0, 7)
        Me.pnlParcel.Controls.Add(Me.lblSubdivision, 0, 8)
        Me.pnlParcel.Controls.Add(Me.lblPropertyType, 0, 9)
        Me.pnlParcel.Controls.Add(Me.lblLegalDescription, 0, 10)
        Me.pnlParcel.Controls.Add(Me.cbPortionEncumbered, 0, 11)
        Me.pnlParcel.Controls.Add(Me.tbAddress, 1, 0)
        Me.pnlParcel.Controls.Add(Me.cboSubdivision, 1, 8)
        Me.pnlParcel.Controls.Add(Me.pnlLegalDescription, 1, 10)
        Me.pnlParcel.Controls.Add(Me.lblCounty, 0, 5)
        Me.pnlParcel.Controls.Add(Me.CourtComboBox1, 1, 5)
        Me.pnlParcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParcel.Location = New System.Drawing.Point(3, 21)
        Me.pnlParcel.Name = "pnlParcel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlParcel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlParcel, Nothing)
        Me.pnlParcel.RowCount = 12
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlParcel.Size = New System.Drawing.Size(367, 630)
        Me.pnlParcel.TabIndex = 0
        '
        'cboPropertyType
        '
        Me.cboPropertyType.AllowedLookupCodes = ""
        Me.cboPropertyType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionCode
        Me.cboPropertyType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Active
        Me.cboPropertyType.FormattingEnabled = True
        Me.cboPropertyType.InGrid = False
        Me.cboPropertyType.Location = New System.Drawing.Point(122, 246)
        Me.cboPropertyType.LookupGroup = "PropertyType"
        Me.cboPropertyType.MaxWidth = 242
        Me.cboPropertyType.Name = "cboPropertyType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboPropertyType, "PropertyType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboPropertyType, "CaseParcel")
        Me.cboPropertyType.ReadOnly = False
        Me.cboPropertyType.SelectedCode = ""
        Me.cboPropertyType.SelectedItem = Nothing
        Me.cboPropertyType.SelectedValue = ""
        Me.cboPropertyType.Size = New System.Drawing.Size(242, 21)
        Me.cboPropertyType.TabAfterSelection = False
        Me.cboPropertyType.TabIndex = 9
        '
        'tbStateParcel
        '
        Me.tbStateParcel.Location = New System.Drawing.Point(122, 192)
        Me.tbStateParcel.Name = "tbStateParcel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbStateParcel, "StateParcelNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbStateParcel, "CaseParcel")
        Me.tbStateParcel.Size = New System.Drawing.Size(242, 20)
        Me.tbStateParcel.TabIndex = 7
        '
        'tbCountyParcel
        '
        Me.tbCountyParcel.Location = New System.Drawing.Point(122, 165)
        Me.tbCountyParcel.Name = "tbCountyParcel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbCountyParcel, "CountyParcelNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbCountyParcel, "CaseParcel")
        Me.tbCountyParcel.Size = New System.Drawing.Size(242, 20)
        Me.tbCountyParcel.TabIndex = 6
        '
        'tbZip
        '
        Me.tbZip.Location = New System.Drawing.Point(122, 111)
        Me.tbZip.Name = "tbZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbZip, "PropertyZip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbZip, "CaseParcel")
        Me.tbZip.Size = New System.Drawing.Size(242, 20)
        Me.tbZip.TabIndex = 4
        '
        'tbState
        '
        Me.tbState.Location = New System.Drawing.Point(122, 84)
        Me.tbState.Name = "tbState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbState, "PropertyState")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbState, "CaseParcel")
        Me.tbState.Size = New System.Drawing.Size(242, 20)
        Me.tbState.TabIndex = 3
        '
        'tbCity
        '
        Me.tbCity.Location = New System.Drawing.Point(122, 57)
        Me.tbCity.Name = "tbCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbCity, "PropertyCity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbCity, "CaseParcel")
        Me.tbCity.Size = New System.Drawing.Size(242, 20)
        Me.tbCity.TabIndex = 2
        '
        'tbAddress2
        '
        Me.tbAddress2.Location = New System.Drawing.Point(122, 30)
        Me.tbAddress2.Name = "tbAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbAddress2, "PropertyAddress2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbAddress2, "CaseParcel")
        Me.tbAddress2.Size = New System.Drawing.Size(242, 20)
        Me.tbAddress2.TabIndex = 1
        '
        'lblParcelAddress
        '
        Me.lblParcelAddress.AutoSize = True
        Me.lblParcelAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblParcelAddress.Location = New System.Drawing.Point(3, 7)
        Me.lblParcelAddress.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblParcelAddress.Name = "lblParcelAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblParcelAddress, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblParcelAddress, Nothing)
        Me.lblParcelAddress.Size = New System.Drawing.Size(113, 13)
        Me.lblParcelAddress.TabIndex = 0
        Me.lblParcelAddress.Text = "Address"
        Me.lblParcelAddress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblParcelAddress2
        '
        Me.lblParcelAddress2.AutoSize = True
        Me.lblParcelAddress2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblParcelAddress2.Location = New System.Drawing.Point(3, 34)
        Me.lblParcelAddress2.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblParcelAddress2.Name = "lblParcelAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblParcelAddress2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblParcelAddress2, Nothing)
        Me.lblParcelAddress2.Size = New System.Drawing.Size(113, 13)
        Me.lblParcelAddress2.TabIndex = 1
        Me.lblParcelAddress2.Text = "Address 2"
        Me.lblParcelAddress2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblParcelCity
        '
        Me.lblParcelCity.AutoSize = True
        Me.lblParcelCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblParcelCity.Location = New System.Drawing.Point(3, 61)
        Me.lblParcelCity.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblParcelCity.Name = "lblParcelCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblParcelCity, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblParcelCity, Nothing)
        Me.lblParcelCity.Size = New System.Drawing.Size(113, 13)
        Me.lblParcelCity.TabIndex = 2
        Me.lblParcelCity.Text = "City"
        Me.lblParcelCity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblParcelState
        '
        Me.lblParcelState.AutoSize = True
        Me.lblParcelState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblParcelState.Location = New System.Drawing.Point(3, 88)
        Me.lblParcelState.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblParcelState.Name = "lblParcelState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblParcelState, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblParcelState, Nothing)
        Me.lblParcelState.Size = New System.Drawing.Size(113, 13)
        Me.lblParcelState.TabIndex = 3
        Me.lblParcelState.Text = "State"
        Me.lblParcelState.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblParcelZip
        '
        Me.lblParcelZip.AutoSize = True
        Me.lblParcelZip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblParcelZip.Location = New System.Drawing.Point(3, 115)
        Me.lblParcelZip.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblParcelZip.Name = "lblParcelZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblParcelZip, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblParcelZip, Nothing)
        Me.lblParcelZip.Size = New System.Drawing.Size(113, 13)
        Me.lblParcelZip.TabIndex = 4
        Me.lblParcelZip.Text = "Zip"
        Me.lblParcelZip.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCountyParcelNumber
        '
        Me.lblCountyParcelNumber.AutoSize = True
        Me.lblCountyParcelNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCountyParcelNumber.Location = New System.Drawing.Point(3, 169)
        Me.lblCountyParcelNumber.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCountyParcelNumber.Name = "lblCountyParcelNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCountyParcelNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCountyParcelNumber, Nothing)
        Me.lblCountyParcelNumber.Size = New System.Drawing.Size(113, 13)
        Me.lblCountyParcelNumber.TabIndex = 5
        Me.lblCountyParcelNumber.Text = "County Parcel Number"
        Me.lblCountyParcelNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStateParcelNumber
        '
        Me.lblStateParcelNumber.AutoSize = True
        Me.lblStateParcelNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStateParcelNumber.Location = New System.Drawing.Point(3, 196)
        Me.lblStateParcelNumber.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblStateParcelNumber.Name = "lblStateParcelNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStateParcelNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStateParcelNumber, Nothing)
        Me.lblStateParcelNumber.Size = New System.Drawing.Size(113, 13)
        Me.lblStateParcelNumber.TabIndex = 6
        Me.lblStateParcelNumber.Text = "State Parcel Number"
        Me.lblStateParcelNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSubdivision
        '
        Me.lblSubdivision.AutoSize = True
        Me.lblSubdivision.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSubdivision.Location = New System.Drawing.Point(3, 223)
        Me.lblSubdivision.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblSubdivision.Name = "lblSubdivision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSubdivision, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSubdivision, Nothing)
        Me.lblSubdivision.Size = New System.Drawing.Size(113, 13)
        Me.lblSubdivision.TabIndex = 7
        Me.lblSubdivision.Text = "Subdivision"
        Me.lblSubdivision.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPropertyType
        '
        Me.lblPropertyType.AutoSize = True
        Me.lblPropertyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPropertyType.Location = New System.Drawing.Point(3, 250)
        Me.lblPropertyType.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblPropertyType.Name = "lblPropertyType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPropertyType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPropertyType, Nothing)
        Me.lblPropertyType.Size = New System.Drawing.Size(113, 13)
        Me.lblPropertyType.TabIndex = 8
        Me.lblPropertyType.Text = "Property Type"
        Me.lblPropertyType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLegalDescription
        '
        Me.lblLegalDescription.AutoSize = True
        Me.lblLegalDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLegalDescription.Location = New System.Drawing.Point(3, 277)
        Me.lblLegalDescription.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblLegalDescription.Name = "lblLegalDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLegalDescription, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLegalDescription, Nothing)
        Me.lblLegalDescription.Size = New System.Drawing.Size(113, 139)
        Me.lblLegalDescription.TabIndex = 9
        Me.lblLegalDescription.Text = "Legal Description"
        Me.lblLegalDescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cbPortionEncumbered
        '
        Me.cbPortionEncumbered.AutoSize = True
        Me.pnlParcel.SetColumnSpan(Me.cbPortionEncumbered, 2)
        Me.cbPortionEncumbered.Location = New System.Drawing.Point(3, 426)
        Me.cbPortionEncumbered.Name = "cbPortionEncumbered"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cbPortionEncumbered, "Portion")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cbPortionEncumbered, "CaseParcel")
        Me.cbPortionEncumbered.Size = New System.Drawing.Size(204, 17)
        Me.cbPortionEncumbered.TabIndex = 11
        Me.cbPortionEncumbered.Text = "A Portion of the Property Encumbered"
        Me.cbPortionEncumbered.UseVisualStyleBackColor = True
        '
        'tbAddress
        '
        Me.tbAddress.Location = New System.Drawing.Point(122, 3)
        Me.tbAddress.Name = "tbAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbAddress, "PropertyAddress1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbAddress, "CaseParcel")
        Me.tbAddress.Size = New System.Drawing.Size(242, 20)
        Me.tbAddress.TabIndex = 0
        '
        'cboSubdivision
        '
        Me.cboSubdivision.AllowedLookupCodes = ""
        Me.cboSubdivision.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionCode
        Me.cboSubdivision.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Active
        Me.cboSubdivision.FormattingEnabled = True
        Me.cboSubdivision.InGrid = False
        Me.cboSubdivision.Location = New System.Drawing.Point(122, 219)
        Me.cboSubdivision.LookupGroup = "Subdivision"
        Me.cboSubdivision.MaxWidth = 242
        Me.cboSubdivision.Name = "cboSubdivision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboSubdivision, "Subdivision")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboSubdivision, "CaseParcel")
        Me.cboSubdivision.ReadOnly = False
        Me.cboSubdivision.SelectedCode = ""
        Me.cboSubdivision.SelectedItem = Nothing
        Me.cboSubdivision.SelectedValue = ""
        Me.cboSubdivision.Size = New System.Drawing.Size(242, 21)
        Me.cboSubdivision.TabAfterSelection = False
        Me.cboSubdivision.TabIndex = 8
        '
        'pnlLegalDescription
        '
        Me.pnlLegalDescription.Controls.Add(Me.tbLegalDescription)
        Me.pnlLegalDescription.Controls.Add(Me.tsLegal)
        Me.pnlLegalDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLegalDescription.Location = New System.Drawing.Point(122, 273)
        Me.pnlLegalDescription.Name = "pnlLegalDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlLegalDescription, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlLegalDescription, Nothing)
        Me.pnlLegalDescription.Size = New System.Drawing.Size(242, 147)
        Me.pnlLegalDescription.TabIndex = 10
        '
        'tbLegalDescription
        '
        Me.tbLegalDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbLegalDescription.Location = New System.Drawing.Point(0, 25)
        Me.tbLegalDescription.Multiline = True
        Me.tbLegalDescription.Name = "tbLegalDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbLegalDescription, "LegalDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbLegalDescription, "CaseParcel")
        Me.tbLegalDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbLegalDescription.Size = New System.Drawing.Size(242, 122)
        Me.tbLegalDescription.TabIndex = 1
        '
        'tsLegal
        '
        Me.tsLegal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsLegal.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLegal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUpload, Me.btnViewLegal, Me.btnClearLegal})
        Me.tsLegal.Location = New System.Drawing.Point(0, 0)
        Me.tsLegal.Name = "tsLegal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsLegal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsLegal, Nothing)
        Me.tsLegal.Size = New System.Drawing.Size(242, 25)
        Me.tsLegal.TabIndex = 0
        Me.tsLegal.Text = "ToolStrip1"
        '
        'btnUpload
        '
        Me.btnUpload.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUpload.Image = My.Resources.Resources.Document_16
        Me.btnUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(65, 22)
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.ToolTipText = "Upload Legal Document"
        '
        'btnViewLegal
        '
        Me.btnViewLegal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnViewLegal.Image = My.Resources.Resources.Reports_16
        Me.btnViewLegal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnViewLegal.Name = "btnViewLegal"
        Me.btnViewLegal.Size = New System.Drawing.Size(52, 22)
        Me.btnViewLegal.Text = "View"
        Me.btnViewLegal.ToolTipText = "View Legal Document"
        '
        'btnClearLegal
        '
        Me.btnClearLegal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnClearLegal.Image = My.Resources.Resources.Delete_16
        Me.btnClearLegal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearLegal.Name = "btnClearLegal"
        Me.btnClearLegal.Size = New System.Drawing.Size(70, 22)
        Me.btnClearLegal.Text = "Remove"
        Me.btnClearLegal.ToolTipText = "Remove Legal Document"
        '
        'lblCounty
        '
        Me.lblCounty.AutoSize = True
        Me.lblCounty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCounty.Location = New System.Drawing.Point(3, 142)
        Me.lblCounty.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblCounty.Name = "lblCounty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCounty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCounty, Nothing)
        Me.lblCounty.Size = New System.Drawing.Size(113, 13)
        Me.lblCounty.TabIndex = 22
        Me.lblCounty.Text = "County"
        Me.lblCounty.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CourtComboBox1
        '
        Me.CourtComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CourtComboBox1.FormattingEnabled = True
        Me.CourtComboBox1.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CourtComboBox1.GroupColor = System.Drawing.SystemColors.WindowText
        Me.CourtComboBox1.Location = New System.Drawing.Point(122, 138)
        Me.CourtComboBox1.Name = "CourtComboBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtComboBox1, "CountyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtComboBox1, "CaseParcel")
        Me.CourtComboBox1.FENRIZADisplayClass = "G.Counties"
        Me.CourtComboBox1.FENRIZADisplayMember = "CountyName"
        Me.CourtComboBox1.FENRIZAFilter.Field = Nothing
        Me.CourtComboBox1.FENRIZAFilter.Value = Nothing
        Me.CourtComboBox1.FENRIZAValueMember = "CountyID"
        Me.CourtComboBox1.Size = New System.Drawing.Size(242, 21)
        Me.CourtComboBox1.TabIndex = 5
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucForeclosureParcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucForeclosureParcel"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(1148, 656)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbPreSale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPreSale.ResumeLayout(False)
        Me.pnlPreSale.ResumeLayout(False)
        Me.pnlPreSale.PerformLayout()
        Me.pnlBankruptcies.ResumeLayout(False)
        Me.pnlBankruptcies.PerformLayout()
        CType(Me.fgBankruptcies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsBankruptcies.ResumeLayout(False)
        Me.tsBankruptcies.PerformLayout()
        Me.pnlMid.ResumeLayout(False)
        CType(Me.ugbDeedOfTrust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDeedOfTrust.ResumeLayout(False)
        Me.pnlDeedOfTrust.ResumeLayout(False)
        Me.pnlDeedOfTrust.PerformLayout()
        Me.pnlReRecordings.ResumeLayout(False)
        Me.pnlReRecordings.PerformLayout()
        CType(Me.fgReRecording, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsReRecordings.ResumeLayout(False)
        Me.tsReRecordings.PerformLayout()
        CType(Me.ugbForeclosure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbForeclosure.ResumeLayout(False)
        Me.pnlForeclosure.ResumeLayout(False)
        Me.pnlForeclosure.PerformLayout()
        CType(Me.ugbParcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParcel.ResumeLayout(False)
        Me.pnlParcel.ResumeLayout(False)
        Me.pnlParcel.PerformLayout()
        Me.pnlLegalDescription.ResumeLayout(False)
        Me.pnlLegalDescription.PerformLayout()
        Me.tsLegal.ResumeLayout(False)
        Me.tsLegal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
