Partial Class frmSearchCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchCase))
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.pnlSearchCase = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.cboComplaintNumber = New System.Windows.Forms.ComboBox()
        Me.lblComplaintNumberOR = New System.Windows.Forms.Label()
        Me.lblComplaintNumber = New System.Windows.Forms.Label()
        Me.txtComplaintNumber = New System.Windows.Forms.TextBox()
        Me.cboStatuteNumber = New System.Windows.Forms.ComboBox()
        Me.txtStatuteNumber = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblStatuteOR = New System.Windows.Forms.Label()
        Me.cboBondNumber = New System.Windows.Forms.ComboBox()
        Me.txtBondNumber = New System.Windows.Forms.TextBox()
        Me.BondNumberLabel = New System.Windows.Forms.Label()
        Me.lblBondNumberOR = New System.Windows.Forms.Label()
        Me.cboCitationVehicleTagNumber = New System.Windows.Forms.ComboBox()
        Me.txtCitationVehicleTagNumber = New System.Windows.Forms.TextBox()
        Me.lblVehicleTagOR = New System.Windows.Forms.Label()
        Me.VehicleTagNumberLabel = New System.Windows.Forms.Label()
        Me.lblFileDateOR = New System.Windows.Forms.Label()
        Me.txtCaseOpenDateRange = New System.Windows.Forms.TextBox()
        Me.txtCaseOpenDate = New System.Windows.Forms.TextBox()
        Me.dtpCaseOpenDateRange = New System.Windows.Forms.DateTimePicker()
        Me.dtpCaseOpenDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFileDateOptionalTo = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblOffenseDateOR = New System.Windows.Forms.Label()
        Me.txtOffenseDateRange = New System.Windows.Forms.TextBox()
        Me.txtOffenseDate = New System.Windows.Forms.TextBox()
        Me.dtpOffenseDateRange = New System.Windows.Forms.DateTimePicker()
        Me.dtpOffenseDate = New System.Windows.Forms.DateTimePicker()
        Me.lblOffenseDateOptionalTo = New System.Windows.Forms.Label()
        Me.lblOffenseDate = New System.Windows.Forms.Label()
        Me.CaseNumberSplitPanel = New System.Windows.Forms.Panel()
        Me.cboCourtType = New System.Windows.Forms.ComboBox()
        Me.lblCourtType = New System.Windows.Forms.Label()
        Me.txtYear = New FENRIZA.DradaNo.FENRIZATextboxWithPasteEvent()
        Me.txtSequence = New System.Windows.Forms.TextBox()
        Me.lblSequence = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboCaseType = New System.Windows.Forms.ComboBox()
        Me.CaseNumberSingleTextBox = New System.Windows.Forms.TextBox()
        Me.cboWarrantNumber = New System.Windows.Forms.ComboBox()
        Me.txtWarrantNumber = New System.Windows.Forms.TextBox()
        Me.lblWarrantNumber = New System.Windows.Forms.Label()
        Me.lblWarrantNumberOr = New System.Windows.Forms.Label()
        Me.cboObtsNumber = New System.Windows.Forms.ComboBox()
        Me.txtObtsNumber = New System.Windows.Forms.TextBox()
        Me.lblObtsNumber = New System.Windows.Forms.Label()
        Me.lblobtsnumberor = New System.Windows.Forms.Label()
        Me.cboBookingNumber = New System.Windows.Forms.ComboBox()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.lblbookingnumber = New System.Windows.Forms.Label()
        Me.lblbookingnumberor = New System.Windows.Forms.Label()
        Me.cboSAOCaseNumber = New System.Windows.Forms.ComboBox()
        Me.cboCitationNumber = New System.Windows.Forms.ComboBox()
        Me.cboArrestingCaseNumber = New System.Windows.Forms.ComboBox()
        Me.lblarestingcasenumberor = New System.Windows.Forms.Label()
        Me.lblArrestingCaseNumber = New System.Windows.Forms.Label()
        Me.txtArrestingCaseNumber = New System.Windows.Forms.TextBox()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.lblcitationunmberor = New System.Windows.Forms.Label()
        Me.lblsaoor = New System.Windows.Forms.Label()
        Me.lblCitationNumber = New System.Windows.Forms.Label()
        Me.txtCitationNumber = New System.Windows.Forms.TextBox()
        Me.lblSAOCaseNumber = New System.Windows.Forms.Label()
        Me.txtSAOCaseNumber = New System.Windows.Forms.TextBox()
        Me.txtAttorneyFileNumber = New System.Windows.Forms.TextBox()
        Me.lblAttorneyFileNumberOR = New System.Windows.Forms.Label()
        Me.lblAttorneyFileNumber = New System.Windows.Forms.Label()
        Me.pnlSearchParty = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.FamilyCodeLabel = New System.Windows.Forms.Label()
        Me.txtFamilyCode = New System.Windows.Forms.TextBox()
        Me.cboFamilyCode = New System.Windows.Forms.ComboBox()
        Me.DOCNumberLabel = New System.Windows.Forms.Label()
        Me.txtDOCNumber = New System.Windows.Forms.TextBox()
        Me.cboDOCNumber = New System.Windows.Forms.ComboBox()
        Me.lblInmateID = New System.Windows.Forms.Label()
        Me.txtInmateID = New System.Windows.Forms.TextBox()
        Me.cboInmateID = New System.Windows.Forms.ComboBox()
        Me.PINTextBox = New System.Windows.Forms.TextBox()
        Me.PartyPINLabel = New System.Windows.Forms.Label()
        Me.chkSearchSealedExpunged = New System.Windows.Forms.CheckBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.cboCaseType2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblTotalAmountOutstanding = New System.Windows.Forms.Label()
        Me.cboCourtType2 = New System.Windows.Forms.ComboBox()
        Me.lblCourtType2 = New System.Windows.Forms.Label()
        Me.txtSSN = New System.Windows.Forms.MaskedTextBox()
        Me.lblCasePartyType = New System.Windows.Forms.Label()
        Me.cboCasePartyType = New System.Windows.Forms.ComboBox()
        Me.lblLastOrBusinessName = New System.Windows.Forms.Label()
        Me.lblDOB = New System.Windows.Forms.Label()
        Me.txtLastOrBusinessName = New System.Windows.Forms.TextBox()
        Me.cboLastOrBusinessName = New System.Windows.Forms.ComboBox()
        Me.lblDriversLicenseNumber = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtDriversLicenseNumber = New System.Windows.Forms.TextBox()
        Me.cboFirstName = New System.Windows.Forms.ComboBox()
        Me.lblMiddleName = New System.Windows.Forms.Label()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.lblSSN = New System.Windows.Forms.Label()
        Me.cboMiddleName = New System.Windows.Forms.ComboBox()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.cboPaymentPlanID = New System.Windows.Forms.ComboBox()
        Me.cboPaymentScheduleID = New System.Windows.Forms.ComboBox()
        Me.lblCouponOR = New System.Windows.Forms.Label()
        Me.lblCouponNumber = New System.Windows.Forms.Label()
        Me.txtPaymentScheduleID = New System.Windows.Forms.TextBox()
        Me.lblContractNumber = New System.Windows.Forms.Label()
        Me.txtPaymentPlanID = New System.Windows.Forms.TextBox()
        Me.pnlSearchProperty = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblUnpaidPrincipalBalanceOptionalTo = New System.Windows.Forms.Label()
        Me.lblRecordingDateOptionalTo = New System.Windows.Forms.Label()
        Me.cboRecordDocumentType = New System.Windows.Forms.ComboBox()
        Me.cboZipCode = New System.Windows.Forms.ComboBox()
        Me.cboCity = New System.Windows.Forms.ComboBox()
        Me.cboStreetAddress = New System.Windows.Forms.ComboBox()
        Me.txtUnpaidPrincipalBalance2 = New System.Windows.Forms.TextBox()
        Me.txtUnpaidPrincipalBalance1 = New System.Windows.Forms.TextBox()
        Me.dtpElectionDemandDate2 = New System.Windows.Forms.DateTimePicker()
        Me.txtElectionDemandDate2 = New System.Windows.Forms.TextBox()
        Me.dtpElectionDemandDate1 = New System.Windows.Forms.DateTimePicker()
        Me.txtElectionDemandDate1 = New System.Windows.Forms.TextBox()
        Me.cboLawFirm = New System.Windows.Forms.ComboBox()
        Me.cboSubdivision = New System.Windows.Forms.ComboBox()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtStreetAddress = New System.Windows.Forms.TextBox()
        Me.lblUnpaidPrincipalBalance = New System.Windows.Forms.Label()
        Me.lblLawFirm = New System.Windows.Forms.Label()
        Me.lblElectionDemandDate = New System.Windows.Forms.Label()
        Me.lblSubdivision = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblStreetAddress = New System.Windows.Forms.Label()
        Me.chkCheckAkaNames = New System.Windows.Forms.CheckBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.chkShowCharges = New System.Windows.Forms.CheckBox()
        Me.btnAddPIAParty = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.cboCaseNumber = New System.Windows.Forms.ComboBox()
        Me.scChargeEventSplitter = New System.Windows.Forms.SplitContainer()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgCaseEvents = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnAddToList = New System.Windows.Forms.Button()
        Me.ug = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.pnlSearchCriteria = New System.Windows.Forms.Panel()
        Me.utcSearchCase = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.staResultsSummary = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ttslText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOpenCase = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.spcGrids = New System.Windows.Forms.SplitContainer()
        Me.frmSearchCase_Fill_Panel = New System.Windows.Forms.Panel()
        Me._frmSearchCase_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmTools = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmSearchCase_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmSearchCase_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.FenrizaTextboxWithPasteEvent1 = New FENRIZA.DradaNo.FENRIZATextboxWithPasteEvent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.GridPagingTrackerControl1 = New FENRIZA.Court.CourtControls.GridPagingTrackerControl()
        Me.txtDOB2 = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pnlSearchCase.SuspendLayout()
        Me.CaseNumberSplitPanel.SuspendLayout()
        Me.pnlSearchParty.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.pnlSearchProperty.SuspendLayout()
        CType(Me.scChargeEventSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scChargeEventSplitter.Panel1.SuspendLayout()
        Me.scChargeEventSplitter.Panel2.SuspendLayout()
        Me.scChargeEventSplitter.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCaseEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchCriteria.SuspendLayout()
        CType(Me.utcSearchCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcSearchCase.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        Me.staResultsSummary.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        CType(Me.spcGrids, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrids.Panel1.SuspendLayout()
        Me.spcGrids.Panel2.SuspendLayout()
        Me.spcGrids.SuspendLayout()
        CType(Me.utmTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSearchCase
        '
        Me.pnlSearchCase.Controls.Add(Me.cboComplaintNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblComplaintNumberOR)
        Me.pnlSearchCase.Controls.Add(Me.lblComplaintNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtComplaintNumber)
        Me.pnlSearchCase.Controls.Add(Me.cboStatuteNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtStatuteNumber)
        Me.pnlSearchCase.Controls.Add(Me.Label25)
        Me.pnlSearchCase.Controls.Add(Me.lblStatuteOR)
        Me.pnlSearchCase.Controls.Add(Me.cboBondNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtBondNumber)
        Me.pnlSearchCase.Controls.Add(Me.BondNumberLabel)
        Me.pnlSearchCase.Controls.Add(Me.lblBondNumberOR)
        Me.pnlSearchCase.Controls.Add(Me.cboCitationVehicleTagNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtCitationVehicleTagNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblVehicleTagOR)
        Me.pnlSearchCase.Controls.Add(Me.VehicleTagNumberLabel)
        Me.pnlSearchCase.Controls.Add(Me.lblFileDateOR)
        Me.pnlSearchCase.Controls.Add(Me.txtCaseOpenDateRange)
        Me.pnlSearchCase.Controls.Add(Me.txtCaseOpenDate)
        Me.pnlSearchCase.Controls.Add(Me.dtpCaseOpenDateRange)
        Me.pnlSearchCase.Controls.Add(Me.dtpCaseOpenDate)
        Me.pnlSearchCase.Controls.Add(Me.lblFileDateOptionalTo)
        Me.pnlSearchCase.Controls.Add(Me.Label21)
        Me.pnlSearchCase.Controls.Add(Me.lblOffenseDateOR)
        Me.pnlSearchCase.Controls.Add(Me.txtOffenseDateRange)
        Me.pnlSearchCase.Controls.Add(Me.txtOffenseDate)
        Me.pnlSearchCase.Controls.Add(Me.dtpOffenseDateRange)
        Me.pnlSearchCase.Controls.Add(Me.dtpOffenseDate)
        Me.pnlSearchCase.Controls.Add(Me.lblOffenseDateOptionalTo)
        Me.pnlSearchCase.Controls.Add(Me.lblOffenseDate)
        Me.pnlSearchCase.Controls.Add(Me.CaseNumberSplitPanel)
        Me.pnlSearchCase.Controls.Add(Me.CaseNumberSingleTextBox)
        Me.pnlSearchCase.Controls.Add(Me.cboWarrantNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtWarrantNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblWarrantNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblWarrantNumberOr)
        Me.pnlSearchCase.Controls.Add(Me.cboObtsNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtObtsNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblObtsNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblobtsnumberor)
        Me.pnlSearchCase.Controls.Add(Me.cboBookingNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtBookingNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblbookingnumber)
        Me.pnlSearchCase.Controls.Add(Me.lblbookingnumberor)
        Me.pnlSearchCase.Controls.Add(Me.cboSAOCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.cboCitationNumber)
        Me.pnlSearchCase.Controls.Add(Me.cboArrestingCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblarestingcasenumberor)
        Me.pnlSearchCase.Controls.Add(Me.lblArrestingCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtArrestingCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblcitationunmberor)
        Me.pnlSearchCase.Controls.Add(Me.lblsaoor)
        Me.pnlSearchCase.Controls.Add(Me.lblCitationNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtCitationNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblSAOCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtSAOCaseNumber)
        Me.pnlSearchCase.Controls.Add(Me.txtAttorneyFileNumber)
        Me.pnlSearchCase.Controls.Add(Me.lblAttorneyFileNumberOR)
        Me.pnlSearchCase.Controls.Add(Me.lblAttorneyFileNumber)
        Me.pnlSearchCase.Location = New System.Drawing.Point(1, 22)
        Me.pnlSearchCase.Name = "pnlSearchCase"
        Me.pnlSearchCase.Size = New System.Drawing.Size(850, 262)
        '
        'cboComplaintNumber
        '
        Me.cboComplaintNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComplaintNumber.FormattingEnabled = True
        Me.cboComplaintNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboComplaintNumber.Location = New System.Drawing.Point(278, 188)
        Me.cboComplaintNumber.Name = "cboComplaintNumber"
        Me.cboComplaintNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboComplaintNumber.TabIndex = 195
        Me.cboComplaintNumber.TabStop = False
        '
        'lblComplaintNumberOR
        '
        Me.lblComplaintNumberOR.AutoSize = True
        Me.lblComplaintNumberOR.BackColor = System.Drawing.Color.Transparent
        Me.lblComplaintNumberOR.Location = New System.Drawing.Point(3, 191)
        Me.lblComplaintNumberOR.Name = "lblComplaintNumberOR"
        Me.lblComplaintNumberOR.Size = New System.Drawing.Size(35, 13)
        Me.lblComplaintNumberOR.TabIndex = 194
        Me.lblComplaintNumberOR.Text = "- OR -"
        '
        'lblComplaintNumber
        '
        Me.lblComplaintNumber.AutoSize = True
        Me.lblComplaintNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblComplaintNumber.Location = New System.Drawing.Point(46, 191)
        Me.lblComplaintNumber.Name = "lblComplaintNumber"
        Me.lblComplaintNumber.Size = New System.Drawing.Size(63, 13)
        Me.lblComplaintNumber.TabIndex = 193
        Me.lblComplaintNumber.Text = "Complaint #"
        Me.lblComplaintNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComplaintNumber
        '
        Me.txtComplaintNumber.Location = New System.Drawing.Point(115, 188)
        Me.txtComplaintNumber.Name = "txtComplaintNumber"
        Me.txtComplaintNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtComplaintNumber.TabIndex = 192
        Me.txtComplaintNumber.Tag = "af."
        '
        'cboStatuteNumber
        '
        Me.cboStatuteNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatuteNumber.FormattingEnabled = True
        Me.cboStatuteNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboStatuteNumber.Location = New System.Drawing.Point(278, 165)
        Me.cboStatuteNumber.Name = "cboStatuteNumber"
        Me.cboStatuteNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboStatuteNumber.TabIndex = 20
        Me.cboStatuteNumber.TabStop = False
        '
        'txtStatuteNumber
        '
        Me.txtStatuteNumber.Location = New System.Drawing.Point(115, 165)
        Me.txtStatuteNumber.MaxLength = 50
        Me.txtStatuteNumber.Name = "txtStatuteNumber"
        Me.txtStatuteNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtStatuteNumber.TabIndex = 19
        Me.txtStatuteNumber.Tag = "cc."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(58, 168)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 13)
        Me.Label25.TabIndex = 189
        Me.Label25.Text = "Statute #"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatuteOR
        '
        Me.lblStatuteOR.AutoSize = True
        Me.lblStatuteOR.BackColor = System.Drawing.Color.Transparent
        Me.lblStatuteOR.Location = New System.Drawing.Point(2, 168)
        Me.lblStatuteOR.Name = "lblStatuteOR"
        Me.lblStatuteOR.Size = New System.Drawing.Size(35, 13)
        Me.lblStatuteOR.TabIndex = 188
        Me.lblStatuteOR.Text = "- OR -"
        '
        'cboBondNumber
        '
        Me.cboBondNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBondNumber.FormattingEnabled = True
        Me.cboBondNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboBondNumber.Location = New System.Drawing.Point(722, 76)
        Me.cboBondNumber.Name = "cboBondNumber"
        Me.cboBondNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboBondNumber.TabIndex = 14
        Me.cboBondNumber.TabStop = False
        '
        'txtBondNumber
        '
        Me.txtBondNumber.Location = New System.Drawing.Point(559, 76)
        Me.txtBondNumber.Name = "txtBondNumber"
        Me.txtBondNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtBondNumber.TabIndex = 13
        '
        'BondNumberLabel
        '
        Me.BondNumberLabel.AutoSize = True
        Me.BondNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.BondNumberLabel.Location = New System.Drawing.Point(446, 76)
        Me.BondNumberLabel.Name = "BondNumberLabel"
        Me.BondNumberLabel.Size = New System.Drawing.Size(75, 13)
        Me.BondNumberLabel.TabIndex = 183
        Me.BondNumberLabel.Tag = ""
        Me.BondNumberLabel.Text = "Bond Number:"
        '
        'lblBondNumberOR
        '
        Me.lblBondNumberOR.AutoSize = True
        Me.lblBondNumberOR.BackColor = System.Drawing.Color.Transparent
        Me.lblBondNumberOR.Location = New System.Drawing.Point(405, 76)
        Me.lblBondNumberOR.Name = "lblBondNumberOR"
        Me.lblBondNumberOR.Size = New System.Drawing.Size(35, 13)
        Me.lblBondNumberOR.TabIndex = 182
        Me.lblBondNumberOR.Text = "- OR -"
        '
        'cboCitationVehicleTagNumber
        '
        Me.cboCitationVehicleTagNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCitationVehicleTagNumber.FormattingEnabled = True
        Me.cboCitationVehicleTagNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCitationVehicleTagNumber.Location = New System.Drawing.Point(722, 49)
        Me.cboCitationVehicleTagNumber.Name = "cboCitationVehicleTagNumber"
        Me.cboCitationVehicleTagNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboCitationVehicleTagNumber.TabIndex = 10
        Me.cboCitationVehicleTagNumber.TabStop = False
        '
        'txtCitationVehicleTagNumber
        '
        Me.txtCitationVehicleTagNumber.Location = New System.Drawing.Point(559, 50)
        Me.txtCitationVehicleTagNumber.Name = "txtCitationVehicleTagNumber"
        Me.txtCitationVehicleTagNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtCitationVehicleTagNumber.TabIndex = 9
        '
        'lblVehicleTagOR
        '
        Me.lblVehicleTagOR.AutoSize = True
        Me.lblVehicleTagOR.BackColor = System.Drawing.Color.Transparent
        Me.lblVehicleTagOR.Location = New System.Drawing.Point(405, 53)
        Me.lblVehicleTagOR.Name = "lblVehicleTagOR"
        Me.lblVehicleTagOR.Size = New System.Drawing.Size(35, 13)
        Me.lblVehicleTagOR.TabIndex = 181
        Me.lblVehicleTagOR.Text = "- OR -"
        '
        'VehicleTagNumberLabel
        '
        Me.VehicleTagNumberLabel.AutoSize = True
        Me.VehicleTagNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.VehicleTagNumberLabel.Location = New System.Drawing.Point(446, 53)
        Me.VehicleTagNumberLabel.Name = "VehicleTagNumberLabel"
        Me.VehicleTagNumberLabel.Size = New System.Drawing.Size(107, 13)
        Me.VehicleTagNumberLabel.TabIndex = 180
        Me.VehicleTagNumberLabel.Tag = ""
        Me.VehicleTagNumberLabel.Text = "Vehicle Tag Number:"
        '
        'lblFileDateOR
        '
        Me.lblFileDateOR.AutoSize = True
        Me.lblFileDateOR.BackColor = System.Drawing.Color.Transparent
        Me.lblFileDateOR.Location = New System.Drawing.Point(3, 237)
        Me.lblFileDateOR.Name = "lblFileDateOR"
        Me.lblFileDateOR.Size = New System.Drawing.Size(35, 13)
        Me.lblFileDateOR.TabIndex = 179
        Me.lblFileDateOR.Text = "- OR -"
        '
        'txtCaseOpenDateRange
        '
        Me.txtCaseOpenDateRange.Location = New System.Drawing.Point(378, 234)
        Me.txtCaseOpenDateRange.Name = "txtCaseOpenDateRange"
        Me.txtCaseOpenDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtCaseOpenDateRange.TabIndex = 28
        Me.txtCaseOpenDateRange.Tag = "chk.|date"
        '
        'txtCaseOpenDate
        '
        Me.txtCaseOpenDate.Location = New System.Drawing.Point(115, 234)
        Me.txtCaseOpenDate.Name = "txtCaseOpenDate"
        Me.txtCaseOpenDate.Size = New System.Drawing.Size(140, 20)
        Me.txtCaseOpenDate.TabIndex = 26
        Me.txtCaseOpenDate.Tag = "chk.|date"
        '
        'dtpCaseOpenDateRange
        '
        Me.dtpCaseOpenDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpCaseOpenDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCaseOpenDateRange.Location = New System.Drawing.Point(503, 234)
        Me.dtpCaseOpenDateRange.Name = "dtpCaseOpenDateRange"
        Me.dtpCaseOpenDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpCaseOpenDateRange.TabIndex = 178
        Me.dtpCaseOpenDateRange.Tag = "chk.|date"
        '
        'dtpCaseOpenDate
        '
        Me.dtpCaseOpenDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpCaseOpenDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCaseOpenDate.Location = New System.Drawing.Point(255, 234)
        Me.dtpCaseOpenDate.Name = "dtpCaseOpenDate"
        Me.dtpCaseOpenDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpCaseOpenDate.TabIndex = 177
        Me.dtpCaseOpenDate.TabStop = False
        Me.dtpCaseOpenDate.Tag = "chk.|date"
        '
        'lblFileDateOptionalTo
        '
        Me.lblFileDateOptionalTo.AutoSize = True
        Me.lblFileDateOptionalTo.BackColor = System.Drawing.Color.Transparent
        Me.lblFileDateOptionalTo.Location = New System.Drawing.Point(296, 237)
        Me.lblFileDateOptionalTo.Name = "lblFileDateOptionalTo"
        Me.lblFileDateOptionalTo.Size = New System.Drawing.Size(68, 13)
        Me.lblFileDateOptionalTo.TabIndex = 176
        Me.lblFileDateOptionalTo.Text = "(optional) TO"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(60, 237)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 175
        Me.Label21.Text = "File Date"
        '
        'lblOffenseDateOR
        '
        Me.lblOffenseDateOR.AutoSize = True
        Me.lblOffenseDateOR.BackColor = System.Drawing.Color.Transparent
        Me.lblOffenseDateOR.Location = New System.Drawing.Point(3, 214)
        Me.lblOffenseDateOR.Name = "lblOffenseDateOR"
        Me.lblOffenseDateOR.Size = New System.Drawing.Size(35, 13)
        Me.lblOffenseDateOR.TabIndex = 172
        Me.lblOffenseDateOR.Text = "- OR -"
        '
        'txtOffenseDateRange
        '
        Me.txtOffenseDateRange.Location = New System.Drawing.Point(378, 211)
        Me.txtOffenseDateRange.Name = "txtOffenseDateRange"
        Me.txtOffenseDateRange.Size = New System.Drawing.Size(125, 20)
        Me.txtOffenseDateRange.TabIndex = 24
        Me.txtOffenseDateRange.Tag = "chk.|date"
        '
        'txtOffenseDate
        '
        Me.txtOffenseDate.Location = New System.Drawing.Point(115, 211)
        Me.txtOffenseDate.Name = "txtOffenseDate"
        Me.txtOffenseDate.Size = New System.Drawing.Size(140, 20)
        Me.txtOffenseDate.TabIndex = 22
        Me.txtOffenseDate.Tag = "chk.|date"
        '
        'dtpOffenseDateRange
        '
        Me.dtpOffenseDateRange.CustomFormat = "MM/dd/yyyy"
        Me.dtpOffenseDateRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOffenseDateRange.Location = New System.Drawing.Point(503, 211)
        Me.dtpOffenseDateRange.Name = "dtpOffenseDateRange"
        Me.dtpOffenseDateRange.Size = New System.Drawing.Size(17, 20)
        Me.dtpOffenseDateRange.TabIndex = 171
        Me.dtpOffenseDateRange.Tag = "chk.|date"
        '
        'dtpOffenseDate
        '
        Me.dtpOffenseDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpOffenseDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOffenseDate.Location = New System.Drawing.Point(255, 211)
        Me.dtpOffenseDate.Name = "dtpOffenseDate"
        Me.dtpOffenseDate.Size = New System.Drawing.Size(17, 20)
        Me.dtpOffenseDate.TabIndex = 170
        Me.dtpOffenseDate.TabStop = False
        Me.dtpOffenseDate.Tag = "chk.|date"
        '
        'lblOffenseDateOptionalTo
        '
        Me.lblOffenseDateOptionalTo.AutoSize = True
        Me.lblOffenseDateOptionalTo.BackColor = System.Drawing.Color.Transparent
        Me.lblOffenseDateOptionalTo.Location = New System.Drawing.Point(296, 214)
        Me.lblOffenseDateOptionalTo.Name = "lblOffenseDateOptionalTo"
        Me.lblOffenseDateOptionalTo.Size = New System.Drawing.Size(68, 13)
        Me.lblOffenseDateOptionalTo.TabIndex = 169
        Me.lblOffenseDateOptionalTo.Text = "(optional) TO"
        '
        'lblOffenseDate
        '
        Me.lblOffenseDate.AutoSize = True
        Me.lblOffenseDate.BackColor = System.Drawing.Color.Transparent
        Me.lblOffenseDate.Location = New System.Drawing.Point(39, 214)
        Me.lblOffenseDate.Name = "lblOffenseDate"
        Me.lblOffenseDate.Size = New System.Drawing.Size(70, 13)
        Me.lblOffenseDate.TabIndex = 168
        Me.lblOffenseDate.Text = "Offense Date"
        '
        'CaseNumberSplitPanel
        '
        Me.CaseNumberSplitPanel.Controls.Add(Me.cboCourtType)
        Me.CaseNumberSplitPanel.Controls.Add(Me.lblCourtType)
        Me.CaseNumberSplitPanel.Controls.Add(Me.txtYear)
        Me.CaseNumberSplitPanel.Controls.Add(Me.txtSequence)
        Me.CaseNumberSplitPanel.Controls.Add(Me.lblSequence)
        Me.CaseNumberSplitPanel.Controls.Add(Me.Label18)
        Me.CaseNumberSplitPanel.Controls.Add(Me.cboCaseType)
        Me.CaseNumberSplitPanel.Location = New System.Drawing.Point(110, 1)
        Me.CaseNumberSplitPanel.Name = "CaseNumberSplitPanel"
        Me.CaseNumberSplitPanel.Size = New System.Drawing.Size(496, 25)
        Me.CaseNumberSplitPanel.TabIndex = 0
        Me.CaseNumberSplitPanel.Visible = False
        '
        'cboCourtType
        '
        Me.cboCourtType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCourtType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCourtType.DropDownWidth = 67
        Me.cboCourtType.FormattingEnabled = True
        Me.cboCourtType.Location = New System.Drawing.Point(251, 2)
        Me.cboCourtType.Name = "cboCourtType"
        Me.cboCourtType.Size = New System.Drawing.Size(67, 21)
        Me.cboCourtType.TabIndex = 3
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.BackColor = System.Drawing.Color.Transparent
        Me.lblCourtType.Location = New System.Drawing.Point(186, 5)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(59, 13)
        Me.lblCourtType.TabIndex = 4
        Me.lblCourtType.Text = "Court &Type"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(5, 2)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(53, 20)
        Me.txtYear.TabIndex = 1
        Me.txtYear.Tag = "c.UniformCaseNumber"
        '
        'txtSequence
        '
        Me.txtSequence.Location = New System.Drawing.Point(126, 2)
        Me.txtSequence.MaxLength = 10
        Me.txtSequence.Name = "txtSequence"
        Me.txtSequence.Size = New System.Drawing.Size(54, 20)
        Me.txtSequence.TabIndex = 2
        Me.txtSequence.Tag = "pn."
        '
        'lblSequence
        '
        Me.lblSequence.AutoSize = True
        Me.lblSequence.BackColor = System.Drawing.Color.Transparent
        Me.lblSequence.Location = New System.Drawing.Point(64, 5)
        Me.lblSequence.Name = "lblSequence"
        Me.lblSequence.Size = New System.Drawing.Size(56, 13)
        Me.lblSequence.TabIndex = 17
        Me.lblSequence.Text = "&Sequence"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(325, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Case Type"
        '
        'cboCaseType
        '
        Me.cboCaseType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCaseType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCaseType.DropDownWidth = 67
        Me.cboCaseType.FormattingEnabled = True
        Me.cboCaseType.Location = New System.Drawing.Point(388, 2)
        Me.cboCaseType.Name = "cboCaseType"
        Me.cboCaseType.Size = New System.Drawing.Size(67, 21)
        Me.cboCaseType.TabIndex = 4
        '
        'CaseNumberSingleTextBox
        '
        Me.CaseNumberSingleTextBox.Location = New System.Drawing.Point(115, 3)
        Me.CaseNumberSingleTextBox.MaxLength = 20
        Me.CaseNumberSingleTextBox.Name = "CaseNumberSingleTextBox"
        Me.CaseNumberSingleTextBox.Size = New System.Drawing.Size(284, 20)
        Me.CaseNumberSingleTextBox.TabIndex = 0
        Me.CaseNumberSingleTextBox.Visible = False
        '
        'cboWarrantNumber
        '
        Me.cboWarrantNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarrantNumber.FormattingEnabled = True
        Me.cboWarrantNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboWarrantNumber.Location = New System.Drawing.Point(278, 142)
        Me.cboWarrantNumber.Name = "cboWarrantNumber"
        Me.cboWarrantNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboWarrantNumber.TabIndex = 18
        Me.cboWarrantNumber.TabStop = False
        '
        'txtWarrantNumber
        '
        Me.txtWarrantNumber.Location = New System.Drawing.Point(115, 142)
        Me.txtWarrantNumber.MaxLength = 50
        Me.txtWarrantNumber.Name = "txtWarrantNumber"
        Me.txtWarrantNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtWarrantNumber.TabIndex = 18
        Me.txtWarrantNumber.Tag = "cc."
        '
        'lblWarrantNumber
        '
        Me.lblWarrantNumber.AutoSize = True
        Me.lblWarrantNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblWarrantNumber.Location = New System.Drawing.Point(54, 145)
        Me.lblWarrantNumber.Name = "lblWarrantNumber"
        Me.lblWarrantNumber.Size = New System.Drawing.Size(55, 13)
        Me.lblWarrantNumber.TabIndex = 51
        Me.lblWarrantNumber.Text = "Warrant #"
        Me.lblWarrantNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWarrantNumberOr
        '
        Me.lblWarrantNumberOr.AutoSize = True
        Me.lblWarrantNumberOr.BackColor = System.Drawing.Color.Transparent
        Me.lblWarrantNumberOr.Location = New System.Drawing.Point(2, 145)
        Me.lblWarrantNumberOr.Name = "lblWarrantNumberOr"
        Me.lblWarrantNumberOr.Size = New System.Drawing.Size(35, 13)
        Me.lblWarrantNumberOr.TabIndex = 50
        Me.lblWarrantNumberOr.Text = "- OR -"
        '
        'cboObtsNumber
        '
        Me.cboObtsNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboObtsNumber.FormattingEnabled = True
        Me.cboObtsNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboObtsNumber.Location = New System.Drawing.Point(278, 119)
        Me.cboObtsNumber.Name = "cboObtsNumber"
        Me.cboObtsNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboObtsNumber.TabIndex = 18
        Me.cboObtsNumber.TabStop = False
        '
        'txtObtsNumber
        '
        Me.txtObtsNumber.Location = New System.Drawing.Point(115, 119)
        Me.txtObtsNumber.MaxLength = 50
        Me.txtObtsNumber.Name = "txtObtsNumber"
        Me.txtObtsNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtObtsNumber.TabIndex = 17
        Me.txtObtsNumber.Tag = "cc."
        '
        'lblObtsNumber
        '
        Me.lblObtsNumber.AutoSize = True
        Me.lblObtsNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblObtsNumber.Location = New System.Drawing.Point(63, 122)
        Me.lblObtsNumber.Name = "lblObtsNumber"
        Me.lblObtsNumber.Size = New System.Drawing.Size(46, 13)
        Me.lblObtsNumber.TabIndex = 47
        Me.lblObtsNumber.Text = "OBTS #"
        Me.lblObtsNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblobtsnumberor
        '
        Me.lblobtsnumberor.AutoSize = True
        Me.lblobtsnumberor.BackColor = System.Drawing.Color.Transparent
        Me.lblobtsnumberor.Location = New System.Drawing.Point(2, 122)
        Me.lblobtsnumberor.Name = "lblobtsnumberor"
        Me.lblobtsnumberor.Size = New System.Drawing.Size(35, 13)
        Me.lblobtsnumberor.TabIndex = 46
        Me.lblobtsnumberor.Text = "- OR -"
        '
        'cboBookingNumber
        '
        Me.cboBookingNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBookingNumber.FormattingEnabled = True
        Me.cboBookingNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboBookingNumber.Location = New System.Drawing.Point(278, 96)
        Me.cboBookingNumber.Name = "cboBookingNumber"
        Me.cboBookingNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboBookingNumber.TabIndex = 16
        Me.cboBookingNumber.TabStop = False
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.Location = New System.Drawing.Point(115, 96)
        Me.txtBookingNumber.MaxLength = 50
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.txtBookingNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtBookingNumber.TabIndex = 15
        Me.txtBookingNumber.Tag = "c."
        '
        'lblbookingnumber
        '
        Me.lblbookingnumber.AutoSize = True
        Me.lblbookingnumber.BackColor = System.Drawing.Color.Transparent
        Me.lblbookingnumber.Location = New System.Drawing.Point(53, 99)
        Me.lblbookingnumber.Name = "lblbookingnumber"
        Me.lblbookingnumber.Size = New System.Drawing.Size(56, 13)
        Me.lblbookingnumber.TabIndex = 38
        Me.lblbookingnumber.Text = "Booking #"
        Me.lblbookingnumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbookingnumberor
        '
        Me.lblbookingnumberor.AutoSize = True
        Me.lblbookingnumberor.BackColor = System.Drawing.Color.Transparent
        Me.lblbookingnumberor.Location = New System.Drawing.Point(2, 99)
        Me.lblbookingnumberor.Name = "lblbookingnumberor"
        Me.lblbookingnumberor.Size = New System.Drawing.Size(35, 13)
        Me.lblbookingnumberor.TabIndex = 37
        Me.lblbookingnumberor.Text = "- OR -"
        '
        'cboSAOCaseNumber
        '
        Me.cboSAOCaseNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSAOCaseNumber.FormattingEnabled = True
        Me.cboSAOCaseNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboSAOCaseNumber.Location = New System.Drawing.Point(278, 27)
        Me.cboSAOCaseNumber.Name = "cboSAOCaseNumber"
        Me.cboSAOCaseNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboSAOCaseNumber.TabIndex = 6
        Me.cboSAOCaseNumber.TabStop = False
        '
        'cboCitationNumber
        '
        Me.cboCitationNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCitationNumber.FormattingEnabled = True
        Me.cboCitationNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCitationNumber.Location = New System.Drawing.Point(278, 50)
        Me.cboCitationNumber.Name = "cboCitationNumber"
        Me.cboCitationNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboCitationNumber.TabIndex = 8
        Me.cboCitationNumber.TabStop = False
        '
        'cboArrestingCaseNumber
        '
        Me.cboArrestingCaseNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrestingCaseNumber.FormattingEnabled = True
        Me.cboArrestingCaseNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboArrestingCaseNumber.Location = New System.Drawing.Point(278, 73)
        Me.cboArrestingCaseNumber.Name = "cboArrestingCaseNumber"
        Me.cboArrestingCaseNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboArrestingCaseNumber.TabIndex = 12
        Me.cboArrestingCaseNumber.TabStop = False
        '
        'lblarestingcasenumberor
        '
        Me.lblarestingcasenumberor.AutoSize = True
        Me.lblarestingcasenumberor.BackColor = System.Drawing.Color.Transparent
        Me.lblarestingcasenumberor.Location = New System.Drawing.Point(2, 76)
        Me.lblarestingcasenumberor.Name = "lblarestingcasenumberor"
        Me.lblarestingcasenumberor.Size = New System.Drawing.Size(35, 13)
        Me.lblarestingcasenumberor.TabIndex = 28
        Me.lblarestingcasenumberor.Text = "- OR -"
        '
        'lblArrestingCaseNumber
        '
        Me.lblArrestingCaseNumber.AutoSize = True
        Me.lblArrestingCaseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblArrestingCaseNumber.Location = New System.Drawing.Point(47, 76)
        Me.lblArrestingCaseNumber.Name = "lblArrestingCaseNumber"
        Me.lblArrestingCaseNumber.Size = New System.Drawing.Size(62, 13)
        Me.lblArrestingCaseNumber.TabIndex = 10
        Me.lblArrestingCaseNumber.Text = "A&rrst Case#"
        '
        'txtArrestingCaseNumber
        '
        Me.txtArrestingCaseNumber.Location = New System.Drawing.Point(115, 73)
        Me.txtArrestingCaseNumber.MaxLength = 50
        Me.txtArrestingCaseNumber.Name = "txtArrestingCaseNumber"
        Me.txtArrestingCaseNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtArrestingCaseNumber.TabIndex = 11
        Me.txtArrestingCaseNumber.Tag = "c."
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCaseNumber.Location = New System.Drawing.Point(70, 6)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(38, 13)
        Me.lblCaseNumber.TabIndex = 25
        Me.lblCaseNumber.Text = "Case#"
        '
        'lblcitationunmberor
        '
        Me.lblcitationunmberor.AutoSize = True
        Me.lblcitationunmberor.BackColor = System.Drawing.Color.Transparent
        Me.lblcitationunmberor.Location = New System.Drawing.Point(2, 53)
        Me.lblcitationunmberor.Name = "lblcitationunmberor"
        Me.lblcitationunmberor.Size = New System.Drawing.Size(35, 13)
        Me.lblcitationunmberor.TabIndex = 24
        Me.lblcitationunmberor.Text = "- OR -"
        '
        'lblsaoor
        '
        Me.lblsaoor.AutoSize = True
        Me.lblsaoor.BackColor = System.Drawing.Color.Transparent
        Me.lblsaoor.Location = New System.Drawing.Point(2, 30)
        Me.lblsaoor.Name = "lblsaoor"
        Me.lblsaoor.Size = New System.Drawing.Size(35, 13)
        Me.lblsaoor.TabIndex = 23
        Me.lblsaoor.Text = "- OR -"
        '
        'lblCitationNumber
        '
        Me.lblCitationNumber.AutoSize = True
        Me.lblCitationNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCitationNumber.Location = New System.Drawing.Point(60, 53)
        Me.lblCitationNumber.Name = "lblCitationNumber"
        Me.lblCitationNumber.Size = New System.Drawing.Size(49, 13)
        Me.lblCitationNumber.TabIndex = 8
        Me.lblCitationNumber.Text = "&Citation#"
        '
        'txtCitationNumber
        '
        Me.txtCitationNumber.Location = New System.Drawing.Point(115, 50)
        Me.txtCitationNumber.MaxLength = 50
        Me.txtCitationNumber.Name = "txtCitationNumber"
        Me.txtCitationNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtCitationNumber.TabIndex = 7
        Me.txtCitationNumber.Tag = "ct."
        '
        'lblSAOCaseNumber
        '
        Me.lblSAOCaseNumber.AutoSize = True
        Me.lblSAOCaseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblSAOCaseNumber.Location = New System.Drawing.Point(46, 30)
        Me.lblSAOCaseNumber.Name = "lblSAOCaseNumber"
        Me.lblSAOCaseNumber.Size = New System.Drawing.Size(63, 13)
        Me.lblSAOCaseNumber.TabIndex = 6
        Me.lblSAOCaseNumber.Text = "S&AO Case#"
        '
        'txtSAOCaseNumber
        '
        Me.txtSAOCaseNumber.Location = New System.Drawing.Point(115, 27)
        Me.txtSAOCaseNumber.MaxLength = 50
        Me.txtSAOCaseNumber.Name = "txtSAOCaseNumber"
        Me.txtSAOCaseNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtSAOCaseNumber.TabIndex = 5
        Me.txtSAOCaseNumber.Tag = "c."
        '
        'txtAttorneyFileNumber
        '
        Me.txtAttorneyFileNumber.Location = New System.Drawing.Point(115, 211)
        Me.txtAttorneyFileNumber.Name = "txtAttorneyFileNumber"
        Me.txtAttorneyFileNumber.Size = New System.Drawing.Size(157, 20)
        Me.txtAttorneyFileNumber.TabIndex = 5
        Me.txtAttorneyFileNumber.Tag = "af."
        '
        'lblAttorneyFileNumberOR
        '
        Me.lblAttorneyFileNumberOR.AutoSize = True
        Me.lblAttorneyFileNumberOR.BackColor = System.Drawing.Color.Transparent
        Me.lblAttorneyFileNumberOR.Location = New System.Drawing.Point(3, 214)
        Me.lblAttorneyFileNumberOR.Name = "lblAttorneyFileNumberOR"
        Me.lblAttorneyFileNumberOR.Size = New System.Drawing.Size(35, 13)
        Me.lblAttorneyFileNumberOR.TabIndex = 190
        Me.lblAttorneyFileNumberOR.Text = "- OR -"
        '
        'lblAttorneyFileNumber
        '
        Me.lblAttorneyFileNumber.AutoSize = True
        Me.lblAttorneyFileNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblAttorneyFileNumber.Location = New System.Drawing.Point(37, 214)
        Me.lblAttorneyFileNumber.Name = "lblAttorneyFileNumber"
        Me.lblAttorneyFileNumber.Size = New System.Drawing.Size(72, 13)
        Me.lblAttorneyFileNumber.TabIndex = 191
        Me.lblAttorneyFileNumber.Text = "Attorney File#"
        '
        'pnlSearchParty
        '
        Me.pnlSearchParty.Controls.Add(Me.FamilyCodeLabel)
        Me.pnlSearchParty.Controls.Add(Me.txtFamilyCode)
        Me.pnlSearchParty.Controls.Add(Me.cboFamilyCode)
        Me.pnlSearchParty.Controls.Add(Me.DOCNumberLabel)
        Me.pnlSearchParty.Controls.Add(Me.txtDOCNumber)
        Me.pnlSearchParty.Controls.Add(Me.cboDOCNumber)
        Me.pnlSearchParty.Controls.Add(Me.lblInmateID)
        Me.pnlSearchParty.Controls.Add(Me.txtInmateID)
        Me.pnlSearchParty.Controls.Add(Me.cboInmateID)
        Me.pnlSearchParty.Controls.Add(Me.PINTextBox)
        Me.pnlSearchParty.Controls.Add(Me.PartyPINLabel)
        Me.pnlSearchParty.Controls.Add(Me.chkSearchSealedExpunged)
        Me.pnlSearchParty.Controls.Add(Me.btnPrint)
        Me.pnlSearchParty.Controls.Add(Me.cboCaseType2)
        Me.pnlSearchParty.Controls.Add(Me.Label19)
        Me.pnlSearchParty.Controls.Add(Me.lblTotalAmountOutstanding)
        Me.pnlSearchParty.Controls.Add(Me.cboCourtType2)
        Me.pnlSearchParty.Controls.Add(Me.lblCourtType2)
        Me.pnlSearchParty.Controls.Add(Me.txtSSN)
        Me.pnlSearchParty.Controls.Add(Me.lblCasePartyType)
        Me.pnlSearchParty.Controls.Add(Me.cboCasePartyType)
        Me.pnlSearchParty.Controls.Add(Me.txtDOB2)
        Me.pnlSearchParty.Controls.Add(Me.lblLastOrBusinessName)
        Me.pnlSearchParty.Controls.Add(Me.lblDOB)
        Me.pnlSearchParty.Controls.Add(Me.txtLastOrBusinessName)
        Me.pnlSearchParty.Controls.Add(Me.cboLastOrBusinessName)
        Me.pnlSearchParty.Controls.Add(Me.lblDriversLicenseNumber)
        Me.pnlSearchParty.Controls.Add(Me.lblFirstName)
        Me.pnlSearchParty.Controls.Add(Me.txtFirstName)
        Me.pnlSearchParty.Controls.Add(Me.txtDriversLicenseNumber)
        Me.pnlSearchParty.Controls.Add(Me.cboFirstName)
        Me.pnlSearchParty.Controls.Add(Me.lblMiddleName)
        Me.pnlSearchParty.Controls.Add(Me.txtMiddleName)
        Me.pnlSearchParty.Controls.Add(Me.lblSSN)
        Me.pnlSearchParty.Controls.Add(Me.cboMiddleName)
        Me.pnlSearchParty.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlSearchParty.Name = "pnlSearchParty"
        Me.pnlSearchParty.Size = New System.Drawing.Size(850, 262)
        '
        'FamilyCodeLabel
        '
        Me.FamilyCodeLabel.AutoSize = True
        Me.FamilyCodeLabel.BackColor = System.Drawing.Color.Transparent
        Me.FamilyCodeLabel.Location = New System.Drawing.Point(2, 139)
        Me.FamilyCodeLabel.Name = "FamilyCodeLabel"
        Me.FamilyCodeLabel.Size = New System.Drawing.Size(47, 13)
        Me.FamilyCodeLabel.TabIndex = 71
        Me.FamilyCodeLabel.Text = "&FamilyID"
        '
        'txtFamilyCode
        '
        Me.txtFamilyCode.Location = New System.Drawing.Point(110, 137)
        Me.txtFamilyCode.MaxLength = 50
        Me.txtFamilyCode.Name = "txtFamilyCode"
        Me.txtFamilyCode.Size = New System.Drawing.Size(212, 20)
        Me.txtFamilyCode.TabIndex = 6
        Me.txtFamilyCode.Tag = "p."
        '
        'cboFamilyCode
        '
        Me.cboFamilyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFamilyCode.FormattingEnabled = True
        Me.cboFamilyCode.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboFamilyCode.Location = New System.Drawing.Point(327, 136)
        Me.cboFamilyCode.Name = "cboFamilyCode"
        Me.cboFamilyCode.Size = New System.Drawing.Size(121, 21)
        Me.cboFamilyCode.TabIndex = 6
        Me.cboFamilyCode.TabStop = False
        '
        'DOCNumberLabel
        '
        Me.DOCNumberLabel.AutoSize = True
        Me.DOCNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.DOCNumberLabel.Location = New System.Drawing.Point(2, 113)
        Me.DOCNumberLabel.Name = "DOCNumberLabel"
        Me.DOCNumberLabel.Size = New System.Drawing.Size(37, 13)
        Me.DOCNumberLabel.TabIndex = 68
        Me.DOCNumberLabel.Text = "&DOC#"
        '
        'txtDOCNumber
        '
        Me.txtDOCNumber.Location = New System.Drawing.Point(110, 111)
        Me.txtDOCNumber.MaxLength = 50
        Me.txtDOCNumber.Name = "txtDOCNumber"
        Me.txtDOCNumber.Size = New System.Drawing.Size(212, 20)
        Me.txtDOCNumber.TabIndex = 5
        Me.txtDOCNumber.Tag = "p."
        '
        'cboDOCNumber
        '
        Me.cboDOCNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDOCNumber.FormattingEnabled = True
        Me.cboDOCNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboDOCNumber.Location = New System.Drawing.Point(327, 110)
        Me.cboDOCNumber.Name = "cboDOCNumber"
        Me.cboDOCNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboDOCNumber.TabIndex = 5
        Me.cboDOCNumber.TabStop = False
        '
        'lblInmateID
        '
        Me.lblInmateID.AutoSize = True
        Me.lblInmateID.BackColor = System.Drawing.Color.Transparent
        Me.lblInmateID.Location = New System.Drawing.Point(3, 87)
        Me.lblInmateID.Name = "lblInmateID"
        Me.lblInmateID.Size = New System.Drawing.Size(53, 13)
        Me.lblInmateID.TabIndex = 65
        Me.lblInmateID.Text = "&Inmate ID"
        '
        'txtInmateID
        '
        Me.txtInmateID.Location = New System.Drawing.Point(111, 85)
        Me.txtInmateID.MaxLength = 50
        Me.txtInmateID.Name = "txtInmateID"
        Me.txtInmateID.Size = New System.Drawing.Size(212, 20)
        Me.txtInmateID.TabIndex = 4
        Me.txtInmateID.Tag = "p."
        '
        'cboInmateID
        '
        Me.cboInmateID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInmateID.FormattingEnabled = True
        Me.cboInmateID.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboInmateID.Location = New System.Drawing.Point(328, 84)
        Me.cboInmateID.Name = "cboInmateID"
        Me.cboInmateID.Size = New System.Drawing.Size(121, 21)
        Me.cboInmateID.TabIndex = 4
        Me.cboInmateID.TabStop = False
        '
        'PINTextBox
        '
        Me.PINTextBox.Location = New System.Drawing.Point(305, 179)
        Me.PINTextBox.Name = "PINTextBox"
        Me.PINTextBox.Size = New System.Drawing.Size(99, 20)
        Me.PINTextBox.TabIndex = 10
        '
        'PartyPINLabel
        '
        Me.PartyPINLabel.AutoSize = True
        Me.PartyPINLabel.BackColor = System.Drawing.Color.Transparent
        Me.PartyPINLabel.Location = New System.Drawing.Point(302, 159)
        Me.PartyPINLabel.Name = "PartyPINLabel"
        Me.PartyPINLabel.Size = New System.Drawing.Size(25, 13)
        Me.PartyPINLabel.TabIndex = 0
        Me.PartyPINLabel.Text = "PIN"
        '
        'chkSearchSealedExpunged
        '
        Me.chkSearchSealedExpunged.AutoSize = True
        Me.chkSearchSealedExpunged.Location = New System.Drawing.Point(687, 60)
        Me.chkSearchSealedExpunged.Name = "chkSearchSealedExpunged"
        Me.chkSearchSealedExpunged.Size = New System.Drawing.Size(155, 17)
        Me.chkSearchSealedExpunged.TabIndex = 61
        Me.chkSearchSealedExpunged.Text = "Search Sealed / Expunged"
        Me.chkSearchSealedExpunged.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(755, 151)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 60
        Me.btnPrint.Text = "Print Grid"
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Visible = False
        '
        'cboCaseType2
        '
        Me.cboCaseType2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCaseType2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCaseType2.DropDownWidth = 67
        Me.cboCaseType2.FormattingEnabled = True
        Me.cboCaseType2.Location = New System.Drawing.Point(611, 178)
        Me.cboCaseType2.Name = "cboCaseType2"
        Me.cboCaseType2.Size = New System.Drawing.Size(67, 21)
        Me.cboCaseType2.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(608, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Case Type"
        '
        'lblTotalAmountOutstanding
        '
        Me.lblTotalAmountOutstanding.AutoSize = True
        Me.lblTotalAmountOutstanding.Location = New System.Drawing.Point(463, 63)
        Me.lblTotalAmountOutstanding.Name = "lblTotalAmountOutstanding"
        Me.lblTotalAmountOutstanding.Size = New System.Drawing.Size(163, 13)
        Me.lblTotalAmountOutstanding.TabIndex = 57
        Me.lblTotalAmountOutstanding.Text = "Total Amount Outstanding: $0.00"
        '
        'cboCourtType2
        '
        Me.cboCourtType2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCourtType2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCourtType2.DropDownWidth = 67
        Me.cboCourtType2.FormattingEnabled = True
        Me.cboCourtType2.Location = New System.Drawing.Point(538, 178)
        Me.cboCourtType2.Name = "cboCourtType2"
        Me.cboCourtType2.Size = New System.Drawing.Size(67, 21)
        Me.cboCourtType2.TabIndex = 12
        '
        'lblCourtType2
        '
        Me.lblCourtType2.AutoSize = True
        Me.lblCourtType2.BackColor = System.Drawing.Color.Transparent
        Me.lblCourtType2.Location = New System.Drawing.Point(535, 160)
        Me.lblCourtType2.Name = "lblCourtType2"
        Me.lblCourtType2.Size = New System.Drawing.Size(59, 13)
        Me.lblCourtType2.TabIndex = 8
        Me.lblCourtType2.Text = "Court &Type"
        '
        'txtSSN
        '
        Me.txtSSN.Location = New System.Drawing.Point(213, 178)
        Me.txtSSN.Mask = "000-00-0000"
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.Size = New System.Drawing.Size(86, 20)
        Me.txtSSN.TabIndex = 9
        Me.txtSSN.Tag = "p."
        '
        'lblCasePartyType
        '
        Me.lblCasePartyType.AutoSize = True
        Me.lblCasePartyType.BackColor = System.Drawing.Color.Transparent
        Me.lblCasePartyType.Location = New System.Drawing.Point(407, 159)
        Me.lblCasePartyType.Name = "lblCasePartyType"
        Me.lblCasePartyType.Size = New System.Drawing.Size(61, 13)
        Me.lblCasePartyType.TabIndex = 7
        Me.lblCasePartyType.Text = "Party &Type:"
        '
        'cboCasePartyType
        '
        Me.cboCasePartyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCasePartyType.FormattingEnabled = True
        Me.cboCasePartyType.Location = New System.Drawing.Point(410, 178)
        Me.cboCasePartyType.Name = "cboCasePartyType"
        Me.cboCasePartyType.Size = New System.Drawing.Size(121, 21)
        Me.cboCasePartyType.TabIndex = 11
        '
        'lblLastOrBusinessName
        '
        Me.lblLastOrBusinessName.AutoSize = True
        Me.lblLastOrBusinessName.BackColor = System.Drawing.Color.Transparent
        Me.lblLastOrBusinessName.Location = New System.Drawing.Point(3, 9)
        Me.lblLastOrBusinessName.Name = "lblLastOrBusinessName"
        Me.lblLastOrBusinessName.Size = New System.Drawing.Size(105, 13)
        Me.lblLastOrBusinessName.TabIndex = 1
        Me.lblLastOrBusinessName.Text = "&Last/Business Name"
        '
        'lblDOB
        '
        Me.lblDOB.AutoSize = True
        Me.lblDOB.BackColor = System.Drawing.Color.Transparent
        Me.lblDOB.Location = New System.Drawing.Point(3, 160)
        Me.lblDOB.Name = "lblDOB"
        Me.lblDOB.Size = New System.Drawing.Size(30, 13)
        Me.lblDOB.TabIndex = 4
        Me.lblDOB.Text = "DO&B"
        '
        'txtLastOrBusinessName
        '
        Me.txtLastOrBusinessName.Location = New System.Drawing.Point(110, 6)
        Me.txtLastOrBusinessName.MaxLength = 255
        Me.txtLastOrBusinessName.Name = "txtLastOrBusinessName"
        Me.txtLastOrBusinessName.Size = New System.Drawing.Size(212, 20)
        Me.txtLastOrBusinessName.TabIndex = 1
        Me.txtLastOrBusinessName.Tag = "pn."
        '
        'cboLastOrBusinessName
        '
        Me.cboLastOrBusinessName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastOrBusinessName.FormattingEnabled = True
        Me.cboLastOrBusinessName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboLastOrBusinessName.Location = New System.Drawing.Point(328, 3)
        Me.cboLastOrBusinessName.Name = "cboLastOrBusinessName"
        Me.cboLastOrBusinessName.Size = New System.Drawing.Size(121, 21)
        Me.cboLastOrBusinessName.TabIndex = 1
        Me.cboLastOrBusinessName.TabStop = False
        '
        'lblDriversLicenseNumber
        '
        Me.lblDriversLicenseNumber.AutoSize = True
        Me.lblDriversLicenseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblDriversLicenseNumber.Location = New System.Drawing.Point(107, 160)
        Me.lblDriversLicenseNumber.Name = "lblDriversLicenseNumber"
        Me.lblDriversLicenseNumber.Size = New System.Drawing.Size(28, 13)
        Me.lblDriversLicenseNumber.TabIndex = 5
        Me.lblDriversLicenseNumber.Text = "&DL#"
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Location = New System.Drawing.Point(3, 35)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(57, 13)
        Me.lblFirstName.TabIndex = 2
        Me.lblFirstName.Text = "&First Name"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(111, 32)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(212, 20)
        Me.txtFirstName.TabIndex = 2
        Me.txtFirstName.Tag = "pn."
        '
        'txtDriversLicenseNumber
        '
        Me.txtDriversLicenseNumber.Location = New System.Drawing.Point(110, 178)
        Me.txtDriversLicenseNumber.MaxLength = 50
        Me.txtDriversLicenseNumber.Name = "txtDriversLicenseNumber"
        Me.txtDriversLicenseNumber.Size = New System.Drawing.Size(97, 20)
        Me.txtDriversLicenseNumber.TabIndex = 8
        Me.txtDriversLicenseNumber.Tag = "p."
        '
        'cboFirstName
        '
        Me.cboFirstName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFirstName.FormattingEnabled = True
        Me.cboFirstName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboFirstName.Location = New System.Drawing.Point(328, 30)
        Me.cboFirstName.Name = "cboFirstName"
        Me.cboFirstName.Size = New System.Drawing.Size(121, 21)
        Me.cboFirstName.TabIndex = 2
        Me.cboFirstName.TabStop = False
        '
        'lblMiddleName
        '
        Me.lblMiddleName.AutoSize = True
        Me.lblMiddleName.BackColor = System.Drawing.Color.Transparent
        Me.lblMiddleName.Location = New System.Drawing.Point(3, 60)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(69, 13)
        Me.lblMiddleName.TabIndex = 3
        Me.lblMiddleName.Text = "&Middle Name"
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Location = New System.Drawing.Point(111, 58)
        Me.txtMiddleName.MaxLength = 50
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(212, 20)
        Me.txtMiddleName.TabIndex = 3
        Me.txtMiddleName.Tag = "pn."
        '
        'lblSSN
        '
        Me.lblSSN.AutoSize = True
        Me.lblSSN.BackColor = System.Drawing.Color.Transparent
        Me.lblSSN.Location = New System.Drawing.Point(210, 160)
        Me.lblSSN.Name = "lblSSN"
        Me.lblSSN.Size = New System.Drawing.Size(29, 13)
        Me.lblSSN.TabIndex = 6
        Me.lblSSN.Text = "&SSN"
        '
        'cboMiddleName
        '
        Me.cboMiddleName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMiddleName.FormattingEnabled = True
        Me.cboMiddleName.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboMiddleName.Location = New System.Drawing.Point(328, 57)
        Me.cboMiddleName.Name = "cboMiddleName"
        Me.cboMiddleName.Size = New System.Drawing.Size(121, 21)
        Me.cboMiddleName.TabIndex = 3
        Me.cboMiddleName.TabStop = False
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.cboPaymentPlanID)
        Me.UltraTabPageControl1.Controls.Add(Me.cboPaymentScheduleID)
        Me.UltraTabPageControl1.Controls.Add(Me.lblCouponOR)
        Me.UltraTabPageControl1.Controls.Add(Me.lblCouponNumber)
        Me.UltraTabPageControl1.Controls.Add(Me.txtPaymentScheduleID)
        Me.UltraTabPageControl1.Controls.Add(Me.lblContractNumber)
        Me.UltraTabPageControl1.Controls.Add(Me.txtPaymentPlanID)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(850, 262)
        '
        'cboPaymentPlanID
        '
        Me.cboPaymentPlanID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentPlanID.FormattingEnabled = True
        Me.cboPaymentPlanID.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboPaymentPlanID.Location = New System.Drawing.Point(274, 4)
        Me.cboPaymentPlanID.Name = "cboPaymentPlanID"
        Me.cboPaymentPlanID.Size = New System.Drawing.Size(121, 21)
        Me.cboPaymentPlanID.TabIndex = 36
        Me.cboPaymentPlanID.TabStop = False
        '
        'cboPaymentScheduleID
        '
        Me.cboPaymentScheduleID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentScheduleID.FormattingEnabled = True
        Me.cboPaymentScheduleID.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboPaymentScheduleID.Location = New System.Drawing.Point(274, 31)
        Me.cboPaymentScheduleID.Name = "cboPaymentScheduleID"
        Me.cboPaymentScheduleID.Size = New System.Drawing.Size(121, 21)
        Me.cboPaymentScheduleID.TabIndex = 37
        Me.cboPaymentScheduleID.TabStop = False
        '
        'lblCouponOR
        '
        Me.lblCouponOR.AutoSize = True
        Me.lblCouponOR.BackColor = System.Drawing.Color.Transparent
        Me.lblCouponOR.Location = New System.Drawing.Point(2, 35)
        Me.lblCouponOR.Name = "lblCouponOR"
        Me.lblCouponOR.Size = New System.Drawing.Size(35, 13)
        Me.lblCouponOR.TabIndex = 35
        Me.lblCouponOR.Text = "- OR -"
        '
        'lblCouponNumber
        '
        Me.lblCouponNumber.AutoSize = True
        Me.lblCouponNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCouponNumber.Location = New System.Drawing.Point(51, 35)
        Me.lblCouponNumber.Name = "lblCouponNumber"
        Me.lblCouponNumber.Size = New System.Drawing.Size(54, 13)
        Me.lblCouponNumber.TabIndex = 33
        Me.lblCouponNumber.Text = "Coupon #"
        '
        'txtPaymentScheduleID
        '
        Me.txtPaymentScheduleID.Location = New System.Drawing.Point(111, 31)
        Me.txtPaymentScheduleID.MaxLength = 50
        Me.txtPaymentScheduleID.Name = "txtPaymentScheduleID"
        Me.txtPaymentScheduleID.Size = New System.Drawing.Size(157, 20)
        Me.txtPaymentScheduleID.TabIndex = 2
        Me.txtPaymentScheduleID.Tag = "ct."
        '
        'lblContractNumber
        '
        Me.lblContractNumber.AutoSize = True
        Me.lblContractNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblContractNumber.Location = New System.Drawing.Point(48, 7)
        Me.lblContractNumber.Name = "lblContractNumber"
        Me.lblContractNumber.Size = New System.Drawing.Size(57, 13)
        Me.lblContractNumber.TabIndex = 31
        Me.lblContractNumber.Text = "Contract #"
        '
        'txtPaymentPlanID
        '
        Me.txtPaymentPlanID.Location = New System.Drawing.Point(111, 4)
        Me.txtPaymentPlanID.MaxLength = 50
        Me.txtPaymentPlanID.Name = "txtPaymentPlanID"
        Me.txtPaymentPlanID.Size = New System.Drawing.Size(157, 20)
        Me.txtPaymentPlanID.TabIndex = 1
        Me.txtPaymentPlanID.Tag = "c."
        '
        'pnlSearchProperty
        '
        Me.pnlSearchProperty.Controls.Add(Me.lblUnpaidPrincipalBalanceOptionalTo)
        Me.pnlSearchProperty.Controls.Add(Me.lblRecordingDateOptionalTo)
        Me.pnlSearchProperty.Controls.Add(Me.cboRecordDocumentType)
        Me.pnlSearchProperty.Controls.Add(Me.cboZipCode)
        Me.pnlSearchProperty.Controls.Add(Me.cboCity)
        Me.pnlSearchProperty.Controls.Add(Me.cboStreetAddress)
        Me.pnlSearchProperty.Controls.Add(Me.txtUnpaidPrincipalBalance2)
        Me.pnlSearchProperty.Controls.Add(Me.txtUnpaidPrincipalBalance1)
        Me.pnlSearchProperty.Controls.Add(Me.dtpElectionDemandDate2)
        Me.pnlSearchProperty.Controls.Add(Me.txtElectionDemandDate2)
        Me.pnlSearchProperty.Controls.Add(Me.dtpElectionDemandDate1)
        Me.pnlSearchProperty.Controls.Add(Me.txtElectionDemandDate1)
        Me.pnlSearchProperty.Controls.Add(Me.cboLawFirm)
        Me.pnlSearchProperty.Controls.Add(Me.cboSubdivision)
        Me.pnlSearchProperty.Controls.Add(Me.txtZipCode)
        Me.pnlSearchProperty.Controls.Add(Me.txtCity)
        Me.pnlSearchProperty.Controls.Add(Me.txtStreetAddress)
        Me.pnlSearchProperty.Controls.Add(Me.lblUnpaidPrincipalBalance)
        Me.pnlSearchProperty.Controls.Add(Me.lblLawFirm)
        Me.pnlSearchProperty.Controls.Add(Me.lblElectionDemandDate)
        Me.pnlSearchProperty.Controls.Add(Me.lblSubdivision)
        Me.pnlSearchProperty.Controls.Add(Me.lblZip)
        Me.pnlSearchProperty.Controls.Add(Me.lblCity)
        Me.pnlSearchProperty.Controls.Add(Me.lblStreetAddress)
        Me.pnlSearchProperty.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlSearchProperty.Name = "pnlSearchProperty"
        Me.pnlSearchProperty.Size = New System.Drawing.Size(850, 262)
        '
        'lblUnpaidPrincipalBalanceOptionalTo
        '
        Me.lblUnpaidPrincipalBalanceOptionalTo.AutoSize = True
        Me.lblUnpaidPrincipalBalanceOptionalTo.BackColor = System.Drawing.Color.Transparent
        Me.lblUnpaidPrincipalBalanceOptionalTo.Location = New System.Drawing.Point(340, 166)
        Me.lblUnpaidPrincipalBalanceOptionalTo.Name = "lblUnpaidPrincipalBalanceOptionalTo"
        Me.lblUnpaidPrincipalBalanceOptionalTo.Size = New System.Drawing.Size(68, 13)
        Me.lblUnpaidPrincipalBalanceOptionalTo.TabIndex = 21
        Me.lblUnpaidPrincipalBalanceOptionalTo.Text = "(optional) TO"
        '
        'lblRecordingDateOptionalTo
        '
        Me.lblRecordingDateOptionalTo.AutoSize = True
        Me.lblRecordingDateOptionalTo.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordingDateOptionalTo.Location = New System.Drawing.Point(277, 114)
        Me.lblRecordingDateOptionalTo.Name = "lblRecordingDateOptionalTo"
        Me.lblRecordingDateOptionalTo.Size = New System.Drawing.Size(68, 13)
        Me.lblRecordingDateOptionalTo.TabIndex = 20
        Me.lblRecordingDateOptionalTo.Text = "(optional) TO"
        '
        'cboRecordDocumentType
        '
        Me.cboRecordDocumentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecordDocumentType.FormattingEnabled = True
        Me.cboRecordDocumentType.Location = New System.Drawing.Point(478, 111)
        Me.cboRecordDocumentType.Name = "cboRecordDocumentType"
        Me.cboRecordDocumentType.Size = New System.Drawing.Size(121, 21)
        Me.cboRecordDocumentType.TabIndex = 16
        '
        'cboZipCode
        '
        Me.cboZipCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZipCode.FormattingEnabled = True
        Me.cboZipCode.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboZipCode.Location = New System.Drawing.Point(478, 58)
        Me.cboZipCode.Name = "cboZipCode"
        Me.cboZipCode.Size = New System.Drawing.Size(121, 21)
        Me.cboZipCode.TabIndex = 12
        '
        'cboCity
        '
        Me.cboCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCity.FormattingEnabled = True
        Me.cboCity.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCity.Location = New System.Drawing.Point(478, 33)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(121, 21)
        Me.cboCity.TabIndex = 10
        '
        'cboStreetAddress
        '
        Me.cboStreetAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStreetAddress.FormattingEnabled = True
        Me.cboStreetAddress.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboStreetAddress.Location = New System.Drawing.Point(478, 7)
        Me.cboStreetAddress.Name = "cboStreetAddress"
        Me.cboStreetAddress.Size = New System.Drawing.Size(121, 21)
        Me.cboStreetAddress.TabIndex = 8
        '
        'txtUnpaidPrincipalBalance2
        '
        Me.txtUnpaidPrincipalBalance2.Location = New System.Drawing.Point(414, 163)
        Me.txtUnpaidPrincipalBalance2.Name = "txtUnpaidPrincipalBalance2"
        Me.txtUnpaidPrincipalBalance2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnpaidPrincipalBalance2.Size = New System.Drawing.Size(185, 20)
        Me.txtUnpaidPrincipalBalance2.TabIndex = 19
        '
        'txtUnpaidPrincipalBalance1
        '
        Me.txtUnpaidPrincipalBalance1.Location = New System.Drawing.Point(128, 163)
        Me.txtUnpaidPrincipalBalance1.Name = "txtUnpaidPrincipalBalance1"
        Me.txtUnpaidPrincipalBalance1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnpaidPrincipalBalance1.Size = New System.Drawing.Size(184, 20)
        Me.txtUnpaidPrincipalBalance1.TabIndex = 18
        '
        'dtpElectionDemandDate2
        '
        Me.dtpElectionDemandDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpElectionDemandDate2.Location = New System.Drawing.Point(455, 111)
        Me.dtpElectionDemandDate2.Name = "dtpElectionDemandDate2"
        Me.dtpElectionDemandDate2.Size = New System.Drawing.Size(17, 20)
        Me.dtpElectionDemandDate2.TabIndex = 0
        '
        'txtElectionDemandDate2
        '
        Me.txtElectionDemandDate2.Location = New System.Drawing.Point(351, 111)
        Me.txtElectionDemandDate2.Name = "txtElectionDemandDate2"
        Me.txtElectionDemandDate2.Size = New System.Drawing.Size(104, 20)
        Me.txtElectionDemandDate2.TabIndex = 15
        '
        'dtpElectionDemandDate1
        '
        Me.dtpElectionDemandDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpElectionDemandDate1.Location = New System.Drawing.Point(232, 111)
        Me.dtpElectionDemandDate1.Name = "dtpElectionDemandDate1"
        Me.dtpElectionDemandDate1.Size = New System.Drawing.Size(17, 20)
        Me.dtpElectionDemandDate1.TabIndex = 0
        '
        'txtElectionDemandDate1
        '
        Me.txtElectionDemandDate1.Location = New System.Drawing.Point(128, 111)
        Me.txtElectionDemandDate1.Name = "txtElectionDemandDate1"
        Me.txtElectionDemandDate1.Size = New System.Drawing.Size(104, 20)
        Me.txtElectionDemandDate1.TabIndex = 14
        '
        'cboLawFirm
        '
        Me.cboLawFirm.FormattingEnabled = True
        Me.cboLawFirm.Location = New System.Drawing.Point(128, 137)
        Me.cboLawFirm.Name = "cboLawFirm"
        Me.cboLawFirm.Size = New System.Drawing.Size(471, 21)
        Me.cboLawFirm.TabIndex = 17
        '
        'cboSubdivision
        '
        Me.cboSubdivision.FormattingEnabled = True
        Me.cboSubdivision.Location = New System.Drawing.Point(128, 85)
        Me.cboSubdivision.Name = "cboSubdivision"
        Me.cboSubdivision.Size = New System.Drawing.Size(471, 21)
        Me.cboSubdivision.TabIndex = 13
        '
        'txtZipCode
        '
        Me.txtZipCode.Location = New System.Drawing.Point(128, 58)
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(344, 20)
        Me.txtZipCode.TabIndex = 11
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(128, 33)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(344, 20)
        Me.txtCity.TabIndex = 9
        '
        'txtStreetAddress
        '
        Me.txtStreetAddress.Location = New System.Drawing.Point(128, 7)
        Me.txtStreetAddress.Name = "txtStreetAddress"
        Me.txtStreetAddress.Size = New System.Drawing.Size(344, 20)
        Me.txtStreetAddress.TabIndex = 7
        '
        'lblUnpaidPrincipalBalance
        '
        Me.lblUnpaidPrincipalBalance.AutoSize = True
        Me.lblUnpaidPrincipalBalance.BackColor = System.Drawing.Color.Transparent
        Me.lblUnpaidPrincipalBalance.Location = New System.Drawing.Point(3, 165)
        Me.lblUnpaidPrincipalBalance.Name = "lblUnpaidPrincipalBalance"
        Me.lblUnpaidPrincipalBalance.Size = New System.Drawing.Size(126, 13)
        Me.lblUnpaidPrincipalBalance.TabIndex = 6
        Me.lblUnpaidPrincipalBalance.Text = "&Unpaid Principal Balance"
        '
        'lblLawFirm
        '
        Me.lblLawFirm.AutoSize = True
        Me.lblLawFirm.BackColor = System.Drawing.Color.Transparent
        Me.lblLawFirm.Location = New System.Drawing.Point(3, 139)
        Me.lblLawFirm.Name = "lblLawFirm"
        Me.lblLawFirm.Size = New System.Drawing.Size(49, 13)
        Me.lblLawFirm.TabIndex = 5
        Me.lblLawFirm.Text = "&Law Firm"
        '
        'lblElectionDemandDate
        '
        Me.lblElectionDemandDate.AutoSize = True
        Me.lblElectionDemandDate.BackColor = System.Drawing.Color.Transparent
        Me.lblElectionDemandDate.Location = New System.Drawing.Point(3, 113)
        Me.lblElectionDemandDate.Name = "lblElectionDemandDate"
        Me.lblElectionDemandDate.Size = New System.Drawing.Size(82, 13)
        Me.lblElectionDemandDate.TabIndex = 4
        Me.lblElectionDemandDate.Text = "&Recording Date"
        '
        'lblSubdivision
        '
        Me.lblSubdivision.AutoSize = True
        Me.lblSubdivision.BackColor = System.Drawing.Color.Transparent
        Me.lblSubdivision.Location = New System.Drawing.Point(3, 87)
        Me.lblSubdivision.Name = "lblSubdivision"
        Me.lblSubdivision.Size = New System.Drawing.Size(61, 13)
        Me.lblSubdivision.TabIndex = 3
        Me.lblSubdivision.Text = "&Subdivision"
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.BackColor = System.Drawing.Color.Transparent
        Me.lblZip.Location = New System.Drawing.Point(3, 60)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(50, 13)
        Me.lblZip.TabIndex = 2
        Me.lblZip.Text = "&Zip Code"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCity.Location = New System.Drawing.Point(3, 35)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(24, 13)
        Me.lblCity.TabIndex = 1
        Me.lblCity.Text = "&City"
        '
        'lblStreetAddress
        '
        Me.lblStreetAddress.AutoSize = True
        Me.lblStreetAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblStreetAddress.Location = New System.Drawing.Point(3, 9)
        Me.lblStreetAddress.Name = "lblStreetAddress"
        Me.lblStreetAddress.Size = New System.Drawing.Size(76, 13)
        Me.lblStreetAddress.TabIndex = 0
        Me.lblStreetAddress.Text = "&Street Address"
        '
        'chkCheckAkaNames
        '
        Me.chkCheckAkaNames.AutoSize = True
        Me.chkCheckAkaNames.Checked = True
        Me.chkCheckAkaNames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckAkaNames.Location = New System.Drawing.Point(729, 30)
        Me.chkCheckAkaNames.Name = "chkCheckAkaNames"
        Me.chkCheckAkaNames.Size = New System.Drawing.Size(113, 17)
        Me.chkCheckAkaNames.TabIndex = 50
        Me.chkCheckAkaNames.Text = "Show AKA Names"
        Me.chkCheckAkaNames.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnClear.Location = New System.Drawing.Point(767, 2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 40
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'chkShowCharges
        '
        Me.chkShowCharges.AutoSize = True
        Me.chkShowCharges.Location = New System.Drawing.Point(605, 30)
        Me.chkShowCharges.Name = "chkShowCharges"
        Me.chkShowCharges.Size = New System.Drawing.Size(95, 17)
        Me.chkShowCharges.TabIndex = 45
        Me.chkShowCharges.Text = "Show Char&ges"
        Me.chkShowCharges.UseVisualStyleBackColor = True
        '
        'btnAddPIAParty
        '
        Me.btnAddPIAParty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPIAParty.Location = New System.Drawing.Point(686, 1)
        Me.btnAddPIAParty.Name = "btnAddPIAParty"
        Me.btnAddPIAParty.Size = New System.Drawing.Size(75, 23)
        Me.btnAddPIAParty.TabIndex = 35
        Me.btnAddPIAParty.Text = "Add PIA Party"
        Me.btnAddPIAParty.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(605, 1)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 30
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.Location = New System.Drawing.Point(469, 10)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 23)
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'cboCaseNumber
        '
        Me.cboCaseNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseNumber.FormattingEnabled = True
        Me.cboCaseNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCaseNumber.Location = New System.Drawing.Point(278, 5)
        Me.cboCaseNumber.Name = "cboCaseNumber"
        Me.cboCaseNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboCaseNumber.TabIndex = 35
        Me.cboCaseNumber.TabStop = False
        '
        'scChargeEventSplitter
        '
        Me.scChargeEventSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scChargeEventSplitter.Location = New System.Drawing.Point(0, 0)
        Me.scChargeEventSplitter.Name = "scChargeEventSplitter"
        '
        'scChargeEventSplitter.Panel1
        '
        Me.scChargeEventSplitter.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scChargeEventSplitter.Panel1.Controls.Add(Me.fgCharges)
        Me.scChargeEventSplitter.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'scChargeEventSplitter.Panel2
        '
        Me.scChargeEventSplitter.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scChargeEventSplitter.Panel2.Controls.Add(Me.fgCaseEvents)
        Me.scChargeEventSplitter.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.scChargeEventSplitter.Size = New System.Drawing.Size(848, 120)
        Me.scChargeEventSplitter.SplitterDistance = 413
        Me.scChargeEventSplitter.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.AutoGenerateColumns = False
        Me.fgCharges.BackColor = System.Drawing.Color.AliceBlue
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCharges.Location = New System.Drawing.Point(1, 1)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.Count = 1
        Me.fgCharges.Rows.DefaultSize = 19
        Me.fgCharges.Rows.MinSize = 20
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCharges.Size = New System.Drawing.Size(411, 118)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 0
        Me.fgCharges.TabStop = False
        '
        'fgCaseEvents
        '
        Me.fgCaseEvents.AutoGenerateColumns = False
        Me.fgCaseEvents.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseEvents.ColumnInfo = resources.GetString("fgCaseEvents.ColumnInfo")
        Me.fgCaseEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseEvents.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgCaseEvents.ExtendLastCol = True
        Me.fgCaseEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseEvents.Location = New System.Drawing.Point(1, 1)
        Me.fgCaseEvents.Name = "fgCaseEvents"
        Me.fgCaseEvents.Rows.Count = 1
        Me.fgCaseEvents.Rows.DefaultSize = 19
        Me.fgCaseEvents.Rows.MinSize = 20
        Me.fgCaseEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseEvents.Size = New System.Drawing.Size(429, 118)
        Me.fgCaseEvents.StyleInfo = resources.GetString("fgCaseEvents.StyleInfo")
        Me.fgCaseEvents.TabIndex = 0
        Me.fgCaseEvents.TabStop = False
        '
        'btnAddToList
        '
        Me.btnAddToList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddToList.Location = New System.Drawing.Point(379, 10)
        Me.btnAddToList.Name = "btnAddToList"
        Me.btnAddToList.Size = New System.Drawing.Size(75, 23)
        Me.btnAddToList.TabIndex = 0
        Me.btnAddToList.Text = "Add To List"
        Me.btnAddToList.UseVisualStyleBackColor = True
        '
        'ug
        '
        Appearance10.BackColor = System.Drawing.Color.White
        Me.ug.DisplayLayout.Appearance = Appearance10
        Me.ug.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.ug.DisplayLayout.MaxColScrollRegions = 1
        Me.ug.DisplayLayout.MaxRowScrollRegions = 1
        Me.ug.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ug.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ug.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders
        Me.ug.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ug.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.ug.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.ug.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Me.ug.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ug.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.FontData.Name = "Arial"
        Appearance13.FontData.SizeInPoints = 10.0!
        Appearance13.ForeColor = System.Drawing.Color.Black
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.ug.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug.DisplayLayout.Override.RowSelectorAppearance = Appearance1
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.ForeColor = System.Drawing.Color.Black
        Me.ug.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.ug.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ug.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ug.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.ug.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Show
        Me.ug.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ug.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ug.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ug.Location = New System.Drawing.Point(0, 25)
        Me.ug.Name = "ug"
        Me.ug.Size = New System.Drawing.Size(848, 125)
        Me.ug.TabIndex = 6
        '
        'pnlSearchCriteria
        '
        Me.pnlSearchCriteria.Controls.Add(Me.utcSearchCase)
        Me.pnlSearchCriteria.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchCriteria.Name = "pnlSearchCriteria"
        Me.pnlSearchCriteria.Size = New System.Drawing.Size(852, 285)
        Me.pnlSearchCriteria.TabIndex = 5
        '
        'utcSearchCase
        '
        Me.utcSearchCase.Controls.Add(Me.pnlSearchCase)
        Me.utcSearchCase.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcSearchCase.Controls.Add(Me.pnlSearchParty)
        Me.utcSearchCase.Controls.Add(Me.UltraTabPageControl1)
        Me.utcSearchCase.Controls.Add(Me.pnlSearchProperty)
        Me.utcSearchCase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcSearchCase.Location = New System.Drawing.Point(0, 0)
        Me.utcSearchCase.Name = "utcSearchCase"
        Me.utcSearchCase.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcSearchCase.Size = New System.Drawing.Size(852, 285)
        Me.utcSearchCase.TabIndex = 0
        UltraTab1.Key = "searchcasenumber"
        UltraTab1.TabPage = Me.pnlSearchCase
        UltraTab1.Text = "Search By Case &Number"
        UltraTab2.Key = "searchparty"
        UltraTab2.TabPage = Me.pnlSearchParty
        UltraTab2.Text = "Search By &Party"
        UltraTab3.Key = "searchpaymentplan"
        UltraTab3.TabPage = Me.UltraTabPageControl1
        UltraTab3.Text = "Search By Payment Plan"
        UltraTab4.Key = "searchproperty"
        UltraTab4.TabPage = Me.pnlSearchProperty
        UltraTab4.Text = "Search By &Property"
        Me.utcSearchCase.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        Me.utcSearchCase.TabStop = False
        Me.utcSearchCase.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.chkCheckAkaNames)
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.btnClear)
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.chkShowCharges)
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.btnAddPIAParty)
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.btnSearch)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(850, 262)
        '
        'staResultsSummary
        '
        Me.staResultsSummary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ttslText})
        Me.staResultsSummary.Location = New System.Drawing.Point(0, 605)
        Me.staResultsSummary.Name = "staResultsSummary"
        Me.staResultsSummary.Size = New System.Drawing.Size(852, 22)
        Me.staResultsSummary.TabIndex = 32
        Me.staResultsSummary.Text = "Results Summary"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ToolStripProgressBar1.Visible = False
        '
        'ttslText
        '
        Me.ttslText.Name = "ttslText"
        Me.ttslText.Size = New System.Drawing.Size(837, 17)
        Me.ttslText.Spring = True
        Me.ttslText.Text = "Results"
        Me.ttslText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOpenCase)
        Me.pnlButtons.Controls.Add(Me.btnDone)
        Me.pnlButtons.Controls.Add(Me.btnAddToList)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 567)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(852, 38)
        Me.pnlButtons.TabIndex = 33
        '
        'btnOpenCase
        '
        Me.btnOpenCase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenCase.Location = New System.Drawing.Point(756, 10)
        Me.btnOpenCase.Name = "btnOpenCase"
        Me.btnOpenCase.Size = New System.Drawing.Size(84, 23)
        Me.btnOpenCase.TabIndex = 3
        Me.btnOpenCase.Text = "Open Case"
        Me.btnOpenCase.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(675, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(765, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'spcGrids
        '
        Me.spcGrids.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcGrids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcGrids.Location = New System.Drawing.Point(0, 285)
        Me.spcGrids.Name = "spcGrids"
        Me.spcGrids.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcGrids.Panel1
        '
        Me.spcGrids.Panel1.Controls.Add(Me.ug)
        Me.spcGrids.Panel1.Controls.Add(Me.GridPagingTrackerControl1)
        '
        'spcGrids.Panel2
        '
        Me.spcGrids.Panel2.Controls.Add(Me.scChargeEventSplitter)
        Me.spcGrids.Size = New System.Drawing.Size(852, 282)
        Me.spcGrids.SplitterDistance = 154
        Me.spcGrids.TabIndex = 34
        Me.spcGrids.TabStop = False
        '
        'frmSearchCase_Fill_Panel
        '
        Me.frmSearchCase_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmSearchCase_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmSearchCase_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.frmSearchCase_Fill_Panel.Name = "frmSearchCase_Fill_Panel"
        Me.frmSearchCase_Fill_Panel.Size = New System.Drawing.Size(852, 605)
        Me.frmSearchCase_Fill_Panel.TabIndex = 0
        '
        '_frmSearchCase_Toolbars_Dock_Area_Left
        '
        Me._frmSearchCase_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSearchCase_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._frmSearchCase_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmSearchCase_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSearchCase_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._frmSearchCase_Toolbars_Dock_Area_Left.Name = "_frmSearchCase_Toolbars_Dock_Area_Left"
        Me._frmSearchCase_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 605)
        Me._frmSearchCase_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmTools
        '
        'utmTools
        '
        Me.utmTools.DesignerFlags = 1
        Me.utmTools.DockWithinContainer = Me
        Me.utmTools.DockWithinContainerBaseType = GetType(FENRIZA.DradaNo.FENRIZAForm)
        '
        '_frmSearchCase_Toolbars_Dock_Area_Right
        '
        Me._frmSearchCase_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSearchCase_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._frmSearchCase_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmSearchCase_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSearchCase_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(852, 0)
        Me._frmSearchCase_Toolbars_Dock_Area_Right.Name = "_frmSearchCase_Toolbars_Dock_Area_Right"
        Me._frmSearchCase_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 605)
        Me._frmSearchCase_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmTools
        '
        '_frmSearchCase_Toolbars_Dock_Area_Top
        '
        Me._frmSearchCase_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSearchCase_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._frmSearchCase_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmSearchCase_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSearchCase_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmSearchCase_Toolbars_Dock_Area_Top.Name = "_frmSearchCase_Toolbars_Dock_Area_Top"
        Me._frmSearchCase_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(852, 0)
        Me._frmSearchCase_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmTools
        '
        '_frmSearchCase_Toolbars_Dock_Area_Bottom
        '
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 605)
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.Name = "_frmSearchCase_Toolbars_Dock_Area_Bottom"
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(852, 0)
        Me._frmSearchCase_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmTools
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.ComboBox1.Location = New System.Drawing.Point(278, 27)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 29
        Me.ComboBox1.TabStop = False
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(332, 4)
        Me.ComboBox2.MaxLength = 2
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(296, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "&Type"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.ComboBox3.Location = New System.Drawing.Point(278, 50)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox3.TabIndex = 30
        Me.ComboBox3.TabStop = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.ComboBox4.Location = New System.Drawing.Point(278, 73)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox4.TabIndex = 31
        Me.ComboBox4.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(2, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "- OR -"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(47, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "A&rrst Case#"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(115, 73)
        Me.TextBox1.MaxLength = 50
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(157, 20)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Tag = "c."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(71, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Case#"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(2, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "- OR -"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(2, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "- OR -"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(60, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "&Citation#"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(115, 50)
        Me.TextBox2.MaxLength = 50
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(157, 20)
        Me.TextBox2.TabIndex = 9
        Me.TextBox2.Tag = "ct."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(46, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "S&AO Case#"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(115, 27)
        Me.TextBox3.MaxLength = 50
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(157, 20)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.Tag = "c."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(171, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "&Sequence"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(233, 4)
        Me.TextBox4.MaxLength = 10
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(54, 20)
        Me.TextBox4.TabIndex = 3
        Me.TextBox4.Tag = "pn."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(80, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "&Year"
        '
        'FenrizaTextboxWithPasteEvent1
        '
        Me.FenrizaTextboxWithPasteEvent1.Location = New System.Drawing.Point(115, 4)
        Me.FenrizaTextboxWithPasteEvent1.MaxLength = 4
        Me.FenrizaTextboxWithPasteEvent1.Name = "FenrizaTextboxWithPasteEvent1"
        Me.FenrizaTextboxWithPasteEvent1.Size = New System.Drawing.Size(53, 20)
        Me.FenrizaTextboxWithPasteEvent1.TabIndex = 1
        Me.FenrizaTextboxWithPasteEvent1.Tag = "c.UniformCaseNumber"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(526, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Add PIA Party"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(432, 32)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "Show Char&ges"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(432, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Search"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Me
        '
        'GridPagingTrackerControl1
        '
        Me.GridPagingTrackerControl1.AutoSize = True
        Me.GridPagingTrackerControl1.BackColor = System.Drawing.Color.AliceBlue
        Me.GridPagingTrackerControl1.CurrentPage = 1
        Me.GridPagingTrackerControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridPagingTrackerControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridPagingTrackerControl1.MaximumSize = New System.Drawing.Size(0, 25)
        Me.GridPagingTrackerControl1.MaxItemsPerPage = 20
        Me.GridPagingTrackerControl1.MaxPages = 50
        Me.GridPagingTrackerControl1.MinimumSize = New System.Drawing.Size(640, 25)
        Me.GridPagingTrackerControl1.Name = "GridPagingTrackerControl1"
        Me.GridPagingTrackerControl1.Size = New System.Drawing.Size(640, 25)
        Me.GridPagingTrackerControl1.TabIndex = 8
        Me.GridPagingTrackerControl1.TotalItems = 1
        Me.GridPagingTrackerControl1.Visible = False
        '
        'txtDOB2
        '
        Me.txtDOB2.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDOB2.IsInFrmScanBatch = False
        Me.txtDOB2.Location = New System.Drawing.Point(6, 178)
        Me.txtDOB2.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.txtDOB2.MinDate = New Date(CType(0, Long))
        Me.txtDOB2.Name = "txtDOB2"
        Me.txtDOB2.Size = New System.Drawing.Size(98, 21)
        Me.txtDOB2.TabIndex = 7
        Me.txtDOB2.Value = New Date(CType(0, Long))
        '
        'frmSearchCase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(852, 627)
        Me.Controls.Add(Me.spcGrids)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlSearchCriteria)
        Me.Controls.Add(Me.frmSearchCase_Fill_Panel)
        Me.Controls.Add(Me._frmSearchCase_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmSearchCase_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmSearchCase_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.staResultsSummary)
        Me.Controls.Add(Me._frmSearchCase_Toolbars_Dock_Area_Top)
        Me.EnterBehavesAsTab = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSearchCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Case Search"
        Me.pnlSearchCase.ResumeLayout(False)
        Me.pnlSearchCase.PerformLayout()
        Me.CaseNumberSplitPanel.ResumeLayout(False)
        Me.CaseNumberSplitPanel.PerformLayout()
        Me.pnlSearchParty.ResumeLayout(False)
        Me.pnlSearchParty.PerformLayout()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.pnlSearchProperty.ResumeLayout(False)
        Me.pnlSearchProperty.PerformLayout()
        Me.scChargeEventSplitter.Panel1.ResumeLayout(False)
        Me.scChargeEventSplitter.Panel2.ResumeLayout(False)
        CType(Me.scChargeEventSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scChargeEventSplitter.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCaseEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchCriteria.ResumeLayout(False)
        CType(Me.utcSearchCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcSearchCase.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.PerformLayout()
        Me.staResultsSummary.ResumeLayout(False)
        Me.staResultsSummary.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.spcGrids.Panel1.ResumeLayout(False)
        Me.spcGrids.Panel1.PerformLayout()
        Me.spcGrids.Panel2.ResumeLayout(False)
        CType(Me.spcGrids, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrids.ResumeLayout(False)
        CType(Me.utmTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
