Partial Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseBond))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar3 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("menuOptions")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ButtonTool9_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim ButtonTool12_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPostBond")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool23_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnNewBond")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool24_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCancel")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool25_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAddCharge")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool26_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnSearchBonds")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool27_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnForfeit")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool28_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRelease")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool29_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPayEstreature")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("menuOptions")
        Dim ButtonTool1_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPostBond")
        Dim ButtonTool27_Leaf1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnForfeit")
        Dim ButtonTool4_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPayEstreature")
        Dim ButtonTool5_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRelease")
        Dim ButtonTool3_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDeleteBond")
        Dim ButtonTool10_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRemoveBond")
        Dim ButtonTool4_Leaf1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDeleteBond")
        Dim ButtonTool6_Leaf As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRemoveBond")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool1")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.ugbAssignedTo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlAssignedToInformation = New System.Windows.Forms.Panel()
        Me.btnSetAssignedTo = New System.Windows.Forms.Button()
        Me.lblAssignedTo = New System.Windows.Forms.Label()
        Me.txtAssignedToName = New System.Windows.Forms.TextBox()
        Me.ugbexCheckInfo = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.pnlChecks = New System.Windows.Forms.Panel()
        Me.ugbDisbursementInformation = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblPendingPayEstreatureTrans = New System.Windows.Forms.Label()
        Me.fgTransactions = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ugbBondInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblChecksPending = New System.Windows.Forms.Label()
        Me.ptlBondStatus = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pnlBondInformation = New System.Windows.Forms.Panel()
        Me.SearchCaseButton = New System.Windows.Forms.Button()
        Me.OrgCaseChargeTextBox = New System.Windows.Forms.TextBox()
        Me.OrgCaseNumTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblJudgmentDate = New System.Windows.Forms.Label()
        Me.lblRevokeDate = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSurrenderDate = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblReceiptAvailable = New System.Windows.Forms.Label()
        Me.lblReceiptNumber = New System.Windows.Forms.Label()
        Me.cboReceiptNumber = New System.Windows.Forms.ComboBox()
        Me.lblReceiptNumberText = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ttbBondType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkNonCase = New System.Windows.Forms.CheckBox()
        Me.lblReleasedDate = New System.Windows.Forms.Label()
        Me.lblBondNumber = New System.Windows.Forms.Label()
        Me.lblForfeitDate = New System.Windows.Forms.Label()
        Me.txtBondNumber = New System.Windows.Forms.TextBox()
        Me.lblPostDate = New System.Windows.Forms.Label()
        Me.lblBookingNumber = New System.Windows.Forms.Label()
        Me.lblReleasedDateText = New System.Windows.Forms.Label()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.lblForfeitDateText = New System.Windows.Forms.Label()
        Me.lblBondAmount = New System.Windows.Forms.Label()
        Me.lblPostDateText = New System.Windows.Forms.Label()
        Me.ttbPaymentTypeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblBondAmountAvailable = New System.Windows.Forms.Label()
        Me.lblDateIssued = New System.Windows.Forms.Label()
        Me.lblAvailable = New System.Windows.Forms.Label()
        Me.pdbDateIssued = New FENRIZA.GalsaLix.CourtDateBox()
        Me.txtBondAmount = New System.Windows.Forms.TextBox()
        Me.chkBlanket = New System.Windows.Forms.CheckBox()
        Me.lblPaymentType = New System.Windows.Forms.Label()
        Me.lblCharge = New System.Windows.Forms.Label()
        Me.ugbInsuranceInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlInsuranceInformation = New System.Windows.Forms.Panel()
        Me.txtInsurerAddress = New System.Windows.Forms.TextBox()
        Me.LblInsurerAddress = New System.Windows.Forms.Label()
        Me.btnSearchInsurer = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtInsurer = New System.Windows.Forms.TextBox()
        Me.txtInsurerPartyCode = New System.Windows.Forms.TextBox()
        Me.ugbDepositor = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblDepPartyID = New System.Windows.Forms.Label()
        Me.pnlDepositorInformation = New System.Windows.Forms.Panel()
        Me.SameAsDefendantCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblPartyCode = New System.Windows.Forms.Label()
        Me.txtDepCountry = New System.Windows.Forms.TextBox()
        Me.txtPartyCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClearDepositor = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEditDepositor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDepZip = New System.Windows.Forms.TextBox()
        Me.btnSearchDepositorParty = New System.Windows.Forms.Button()
        Me.txtDepState = New System.Windows.Forms.TextBox()
        Me.txtDepName = New System.Windows.Forms.TextBox()
        Me.txtDepCity = New System.Windows.Forms.TextBox()
        Me.txtDepAddr1 = New System.Windows.Forms.TextBox()
        Me.txtDepAddr2 = New System.Windows.Forms.TextBox()
        Me.ugbDefendant = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblDefPartyID = New System.Windows.Forms.Label()
        Me.pnlDefendantInformation = New System.Windows.Forms.Panel()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txtDefCountry = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnClearDefendant = New System.Windows.Forms.Button()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.btnEditDefendant = New System.Windows.Forms.Button()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtDefZip = New System.Windows.Forms.TextBox()
        Me.lblCityStateZip = New System.Windows.Forms.Label()
        Me.txtDefState = New System.Windows.Forms.TextBox()
        Me.btnSearchDefendantParty = New System.Windows.Forms.Button()
        Me.txtDefCity = New System.Windows.Forms.TextBox()
        Me.txtDefName = New System.Windows.Forms.TextBox()
        Me.txtDefAddress2 = New System.Windows.Forms.TextBox()
        Me.txtDefAddress1 = New System.Windows.Forms.TextBox()
        Me._ucBondManagement_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucBondManagement_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucBondManagement_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.BaseFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.ugbAssignedTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAssignedTo.SuspendLayout()
        Me.pnlAssignedToInformation.SuspendLayout()
        CType(Me.ugbexCheckInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbexCheckInfo.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.ugbDisbursementInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDisbursementInformation.SuspendLayout()
        CType(Me.fgTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbBondInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBondInfo.SuspendLayout()
        Me.pnlBondInformation.SuspendLayout()
        CType(Me.ugbInsuranceInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbInsuranceInfo.SuspendLayout()
        Me.pnlInsuranceInformation.SuspendLayout()
        CType(Me.ugbDepositor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDepositor.SuspendLayout()
        Me.pnlDepositorInformation.SuspendLayout()
        CType(Me.ugbDefendant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDefendant.SuspendLayout()
        Me.pnlDefendantInformation.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BaseFlowLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        'FenrizaClassAssigner1
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        'ugbAssignedTo
        Me.ugbAssignedTo.Controls.Add(Me.pnlAssignedToInformation)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbAssignedTo.HeaderAppearance = Appearance1
        Me.ugbAssignedTo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbAssignedTo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAssignedTo.Location = New System.Drawing.Point(8, 621)
        Me.ugbAssignedTo.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbAssignedTo.Name = "ugbAssignedTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbAssignedTo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbAssignedTo, Nothing)
        Me.ugbAssignedTo.Size = New System.Drawing.Size(515, 58)
        Me.ugbAssignedTo.TabIndex = 38
        Me.ugbAssignedTo.Text = "Assigned To"
        Me.ugbAssignedTo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'pnlAssignedToInformation
        Me.pnlAssignedToInformation.Controls.Add(Me.btnSetAssignedTo)
        Me.pnlAssignedToInformation.Controls.Add(Me.lblAssignedTo)
        Me.pnlAssignedToInformation.Controls.Add(Me.txtAssignedToName)
        Me.pnlAssignedToInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssignedToInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlAssignedToInformation.Name = "pnlAssignedToInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlAssignedToInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAssignedToInformation, Nothing)
        Me.pnlAssignedToInformation.Size = New System.Drawing.Size(509, 34)
        Me.pnlAssignedToInformation.TabIndex = 6
        'btnSetAssignedTo
        Me.btnSetAssignedTo.Location = New System.Drawing.Point(414, 5)
        Me.btnSetAssignedTo.Name = "btnSetAssignedTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSetAssignedTo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSetAssignedTo, "")
        Me.btnSetAssignedTo.Size = New System.Drawing.Size(75, 23)
        Me.btnSetAssignedTo.TabIndex = 43
        Me.btnSetAssignedTo.TabStop = False
        Me.btnSetAssignedTo.Text = "Assign Bond"
        Me.btnSetAssignedTo.UseVisualStyleBackColor = True
        'lblAssignedTo
        Me.lblAssignedTo.AutoSize = True
        Me.lblAssignedTo.Location = New System.Drawing.Point(3, 10)
        Me.lblAssignedTo.Name = "lblAssignedTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAssignedTo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAssignedTo, "")
        Me.lblAssignedTo.Size = New System.Drawing.Size(66, 13)
        Me.lblAssignedTo.TabIndex = 40
        Me.lblAssignedTo.Text = "Assigned To"
        'txtAssignedToName
        Me.txtAssignedToName.Location = New System.Drawing.Point(71, 6)
        Me.txtAssignedToName.Name = "txtAssignedToName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAssignedToName, "AssignedTo")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAssignedToName, "CaseBond")
        Me.txtAssignedToName.ReadOnly = True
        Me.txtAssignedToName.Size = New System.Drawing.Size(333, 20)
        Me.txtAssignedToName.TabIndex = 42
        Me.txtAssignedToName.TabStop = False
        'ugbexCheckInfo
        Me.ugbexCheckInfo.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.ugbexCheckInfo.ExpandedSize = New System.Drawing.Size(515, 117)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbexCheckInfo.HeaderAppearance = Appearance2
        Me.ugbexCheckInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbexCheckInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbexCheckInfo.Location = New System.Drawing.Point(8, 685)
        Me.ugbexCheckInfo.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbexCheckInfo.Name = "ugbexCheckInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbexCheckInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbexCheckInfo, Nothing)
        Me.ugbexCheckInfo.Size = New System.Drawing.Size(515, 117)
        Me.ugbexCheckInfo.TabIndex = 37
        Me.ugbexCheckInfo.Text = "Disbursement Information"
        Me.ugbexCheckInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        Me.ugbexCheckInfo.Visible = False
        'UltraExpandableGroupBoxPanel1
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.pnlChecks)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 24)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraExpandableGroupBoxPanel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraExpandableGroupBoxPanel1, Nothing)
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(509, 90)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        'pnlChecks
        Me.pnlChecks.AutoScroll = True
        Me.pnlChecks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChecks.Location = New System.Drawing.Point(0, 0)
        Me.pnlChecks.Name = "pnlChecks"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlChecks, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlChecks, Nothing)
        Me.pnlChecks.Size = New System.Drawing.Size(509, 90)
        Me.pnlChecks.TabIndex = 0
        'ugbDisbursementInformation
        Me.ugbDisbursementInformation.Controls.Add(Me.lblPendingPayEstreatureTrans)
        Me.ugbDisbursementInformation.Controls.Add(Me.fgTransactions)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbDisbursementInformation.HeaderAppearance = Appearance3
        Me.ugbDisbursementInformation.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbDisbursementInformation.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbDisbursementInformation.Location = New System.Drawing.Point(8, 808)
        Me.ugbDisbursementInformation.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbDisbursementInformation.Name = "ugbDisbursementInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbDisbursementInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbDisbursementInformation, Nothing)
        Me.ugbDisbursementInformation.Size = New System.Drawing.Size(515, 174)
        Me.ugbDisbursementInformation.TabIndex = 5
        Me.ugbDisbursementInformation.Text = "Disbursement Information"
        Me.ugbDisbursementInformation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'lblPendingPayEstreatureTrans
        Me.lblPendingPayEstreatureTrans.AutoSize = True
        Me.lblPendingPayEstreatureTrans.BackColor = System.Drawing.Color.Transparent
        Me.lblPendingPayEstreatureTrans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendingPayEstreatureTrans.ForeColor = System.Drawing.Color.Red
        Me.lblPendingPayEstreatureTrans.Location = New System.Drawing.Point(227, 3)
        Me.lblPendingPayEstreatureTrans.Name = "lblPendingPayEstreatureTrans"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPendingPayEstreatureTrans, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPendingPayEstreatureTrans, Nothing)
        Me.lblPendingPayEstreatureTrans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPendingPayEstreatureTrans.Size = New System.Drawing.Size(257, 13)
        Me.lblPendingPayEstreatureTrans.TabIndex = 40
        Me.lblPendingPayEstreatureTrans.Text = "Pending Pay Estreature Transaction: 100001"
        'fgTransactions
        Me.fgTransactions.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgTransactions.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgTransactions.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgTransactions.ColumnInfo = resources.GetString("fgTransactions.ColumnInfo")
        Me.fgTransactions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTransactions.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgTransactions.ExtendLastCol = True
        Me.fgTransactions.Location = New System.Drawing.Point(3, 21)
        Me.fgTransactions.Name = "fgTransactions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgTransactions, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgTransactions, Nothing)
        Me.fgTransactions.Rows.Count = 1
        Me.fgTransactions.Rows.DefaultSize = 17
        Me.fgTransactions.Rows.MinSize = 20
        Me.fgTransactions.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgTransactions.ShowCursor = True
        Me.fgTransactions.Size = New System.Drawing.Size(509, 150)
        Me.fgTransactions.StyleInfo = resources.GetString("fgTransactions.StyleInfo")
        Me.fgTransactions.TabIndex = 7
        'ugbBondInfo
        Me.ugbBondInfo.Controls.Add(Me.lblChecksPending)
        Me.ugbBondInfo.Controls.Add(Me.ptlBondStatus)
        Me.ugbBondInfo.Controls.Add(Me.pnlBondInformation)
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbBondInfo.HeaderAppearance = Appearance4
        Me.ugbBondInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbBondInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbBondInfo.Location = New System.Drawing.Point(8, 3)
        Me.ugbBondInfo.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbBondInfo.Name = "ugbBondInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbBondInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbBondInfo, "")
        Me.ugbBondInfo.Size = New System.Drawing.Size(515, 198)
        Me.ugbBondInfo.TabIndex = 1
        Me.ugbBondInfo.Text = "Bond Information"
        Me.ugbBondInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'lblChecksPending
        Me.lblChecksPending.AutoSize = True
        Me.lblChecksPending.BackColor = System.Drawing.Color.Transparent
        Me.lblChecksPending.ForeColor = System.Drawing.Color.Red
        Me.lblChecksPending.Location = New System.Drawing.Point(418, 6)
        Me.lblChecksPending.Name = "lblChecksPending"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblChecksPending, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblChecksPending, Nothing)
        Me.lblChecksPending.Size = New System.Drawing.Size(91, 13)
        Me.lblChecksPending.TabIndex = 17
        Me.lblChecksPending.Text = "Check(s) Pending"
        'ptlBondStatus
        Me.ptlBondStatus.AutoSize = True
        Me.ptlBondStatus.BackColor = System.Drawing.Color.Transparent
        Me.ptlBondStatus.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ptlBondStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ptlBondStatus.Location = New System.Drawing.Point(182, 1)
        Me.ptlBondStatus.Name = "ptlBondStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlBondStatus, "BondStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlBondStatus, "CaseBond")
        Me.ptlBondStatus.FENRIZADisplayClass = "G.BondStatuses"
        Me.ptlBondStatus.FENRIZADisplayField = "StatusDescription"
        Me.ptlBondStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equal
        Me.ptlBondStatus.FENRIZAFilter.Field = Nothing
        Me.ptlBondStatus.FENRIZAFilter.Value = Nothing
        Me.ptlBondStatus.FENRIZAValueMember = "BondStatus"
        Me.ptlBondStatus.Size = New System.Drawing.Size(127, 19)
        Me.ptlBondStatus.TabIndex = 16
        Me.ptlBondStatus.Text = "BOND STATUS"
        Me.ptlBondStatus.Value = Nothing
        'pnlBondInformation
        Me.pnlBondInformation.Controls.Add(Me.SearchCaseButton)
        Me.pnlBondInformation.Controls.Add(Me.OrgCaseChargeTextBox)
        Me.pnlBondInformation.Controls.Add(Me.OrgCaseNumTextBox)
        Me.pnlBondInformation.Controls.Add(Me.Label13)
        Me.pnlBondInformation.Controls.Add(Me.Label9)
        Me.pnlBondInformation.Controls.Add(Me.Label11)
        Me.pnlBondInformation.Controls.Add(Me.lblJudgmentDate)
        Me.pnlBondInformation.Controls.Add(Me.lblRevokeDate)
        Me.pnlBondInformation.Controls.Add(Me.Label12)
        Me.pnlBondInformation.Controls.Add(Me.lblSurrenderDate)
        Me.pnlBondInformation.Controls.Add(Me.Label10)
        Me.pnlBondInformation.Controls.Add(Me.lblReceiptAvailable)
        Me.pnlBondInformation.Controls.Add(Me.lblReceiptNumber)
        Me.pnlBondInformation.Controls.Add(Me.cboReceiptNumber)
        Me.pnlBondInformation.Controls.Add(Me.lblReceiptNumberText)
        Me.pnlBondInformation.Controls.Add(Me.Label8)
        Me.pnlBondInformation.Controls.Add(Me.ttbBondType)
        Me.pnlBondInformation.Controls.Add(Me.txtComment)
        Me.pnlBondInformation.Controls.Add(Me.Label6)
        Me.pnlBondInformation.Controls.Add(Me.chkNonCase)
        Me.pnlBondInformation.Controls.Add(Me.lblReleasedDate)
        Me.pnlBondInformation.Controls.Add(Me.lblBondNumber)
        Me.pnlBondInformation.Controls.Add(Me.lblForfeitDate)
        Me.pnlBondInformation.Controls.Add(Me.txtBondNumber)
        Me.pnlBondInformation.Controls.Add(Me.lblPostDate)
        Me.pnlBondInformation.Controls.Add(Me.lblBookingNumber)
        Me.pnlBondInformation.Controls.Add(Me.lblReleasedDateText)
        Me.pnlBondInformation.Controls.Add(Me.txtBookingNumber)
        Me.pnlBondInformation.Controls.Add(Me.lblForfeitDateText)
        Me.pnlBondInformation.Controls.Add(Me.lblBondAmount)
        Me.pnlBondInformation.Controls.Add(Me.lblPostDateText)
        Me.pnlBondInformation.Controls.Add(Me.ttbPaymentTypeID)
        Me.pnlBondInformation.Controls.Add(Me.lblBondAmountAvailable)
        Me.pnlBondInformation.Controls.Add(Me.lblDateIssued)
        Me.pnlBondInformation.Controls.Add(Me.lblAvailable)
        Me.pnlBondInformation.Controls.Add(Me.pdbDateIssued)
        Me.pnlBondInformation.Controls.Add(Me.txtBondAmount)
        Me.pnlBondInformation.Controls.Add(Me.chkBlanket)
        Me.pnlBondInformation.Controls.Add(Me.lblPaymentType)
        Me.pnlBondInformation.Controls.Add(Me.lblCharge)
        Me.pnlBondInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBondInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlBondInformation.Name = "pnlBondInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBondInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBondInformation, Nothing)
        Me.pnlBondInformation.Size = New System.Drawing.Size(509, 174)
        Me.pnlBondInformation.TabIndex = 5
        'SearchCaseButton
        Me.SearchCaseButton.BackColor = System.Drawing.Color.AliceBlue
        Me.SearchCaseButton.BackgroundImage = My.Resources.Resources.Window_Search_16
        Me.SearchCaseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SearchCaseButton.FlatAppearance.BorderSize = 0
        Me.SearchCaseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchCaseButton.Location = New System.Drawing.Point(259, 188)
        Me.SearchCaseButton.Name = "SearchCaseButton"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SearchCaseButton, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SearchCaseButton, Nothing)
        Me.SearchCaseButton.Size = New System.Drawing.Size(31, 24)
        Me.SearchCaseButton.TabIndex = 56
        Me.SearchCaseButton.UseVisualStyleBackColor = False
        'OrgCaseChargeTextBox
        Me.OrgCaseChargeTextBox.Location = New System.Drawing.Point(10, 230)
        Me.OrgCaseChargeTextBox.Name = "OrgCaseChargeTextBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.OrgCaseChargeTextBox, "OriginalCharge")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.OrgCaseChargeTextBox, "CaseBond")
        Me.OrgCaseChargeTextBox.Size = New System.Drawing.Size(488, 20)
        Me.OrgCaseChargeTextBox.TabIndex = 55
        'OrgCaseNumTextBox
        Me.OrgCaseNumTextBox.Location = New System.Drawing.Point(10, 191)
        Me.OrgCaseNumTextBox.Name = "OrgCaseNumTextBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.OrgCaseNumTextBox, "OriginalCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.OrgCaseNumTextBox, "CaseBond")
        Me.OrgCaseNumTextBox.Size = New System.Drawing.Size(244, 20)
        Me.OrgCaseNumTextBox.TabIndex = 54
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 214)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(79, 13)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "Original Charge"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 174)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Original Case Number"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(357, 57)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, "")
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Judgment:"
        'lblJudgmentDate
        Me.lblJudgmentDate.AutoSize = True
        Me.lblJudgmentDate.Location = New System.Drawing.Point(419, 57)
        Me.lblJudgmentDate.Name = "lblJudgmentDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJudgmentDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudgmentDate, "")
        Me.lblJudgmentDate.Size = New System.Drawing.Size(65, 13)
        Me.lblJudgmentDate.TabIndex = 50
        Me.lblJudgmentDate.Text = "02/01/2008"
        'lblRevokeDate
        Me.lblRevokeDate.AutoSize = True
        Me.lblRevokeDate.Location = New System.Drawing.Point(419, 16)
        Me.lblRevokeDate.Name = "lblRevokeDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRevokeDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRevokeDate, "")
        Me.lblRevokeDate.Size = New System.Drawing.Size(65, 13)
        Me.lblRevokeDate.TabIndex = 49
        Me.lblRevokeDate.Text = "02/01/2008"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(365, 16)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, "")
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "Revoke:"
        'lblSurrenderDate
        Me.lblSurrenderDate.AutoSize = True
        Me.lblSurrenderDate.Location = New System.Drawing.Point(419, 30)
        Me.lblSurrenderDate.Name = "lblSurrenderDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSurrenderDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSurrenderDate, "")
        Me.lblSurrenderDate.Size = New System.Drawing.Size(65, 13)
        Me.lblSurrenderDate.TabIndex = 47
        Me.lblSurrenderDate.Text = "02/01/2008"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(357, 30)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, "")
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Surrender:"
        'lblReceiptAvailable
        Me.lblReceiptAvailable.AutoSize = True
        Me.lblReceiptAvailable.Location = New System.Drawing.Point(411, 90)
        Me.lblReceiptAvailable.Name = "lblReceiptAvailable"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReceiptAvailable, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReceiptAvailable, Nothing)
        Me.lblReceiptAvailable.Size = New System.Drawing.Size(70, 13)
        Me.lblReceiptAvailable.TabIndex = 45
        Me.lblReceiptAvailable.Text = "(1000.00 Avl)"
        'lblReceiptNumber
        Me.lblReceiptNumber.AutoSize = True
        Me.lblReceiptNumber.Location = New System.Drawing.Point(326, 90)
        Me.lblReceiptNumber.Name = "lblReceiptNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReceiptNumber, "HoldFeeReceiptNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReceiptNumber, "CaseBond")
        Me.lblReceiptNumber.Size = New System.Drawing.Size(55, 13)
        Me.lblReceiptNumber.TabIndex = 44
        Me.lblReceiptNumber.Text = "12345678"
        'cboReceiptNumber
        Me.cboReceiptNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReceiptNumber.FormattingEnabled = True
        Me.cboReceiptNumber.Location = New System.Drawing.Point(315, 86)
        Me.cboReceiptNumber.Name = "cboReceiptNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboReceiptNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboReceiptNumber, "")
        Me.cboReceiptNumber.Size = New System.Drawing.Size(90, 21)
        Me.cboReceiptNumber.TabIndex = 43
        'lblReceiptNumberText
        Me.lblReceiptNumberText.AutoSize = True
        Me.lblReceiptNumberText.Location = New System.Drawing.Point(167, 90)
        Me.lblReceiptNumberText.Name = "lblReceiptNumberText"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReceiptNumberText, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReceiptNumberText, Nothing)
        Me.lblReceiptNumberText.Size = New System.Drawing.Size(149, 13)
        Me.lblReceiptNumberText.TabIndex = 42
        Me.lblReceiptNumberText.Text = "Payment received on receipt#"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(178, 10)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Bond Type"
        'ttbBondType
        Me.ttbBondType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ttbBondType.DisplayClassObject = Nothing
        Me.ttbBondType.Location = New System.Drawing.Point(259, 7)
        Me.ttbBondType.Name = "ttbBondType"
        Me.ttbBondType.FENRIZAAllowNull = False
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ttbBondType, "BondTypeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ttbBondType, "CaseBond")
        Me.ttbBondType.FENRIZADisplayClass = "tblCaseBond.BondTypeID"
        Me.ttbBondType.FENRIZADisplayMember = "BondTypeCode"
        Me.ttbBondType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Like
        Me.ttbBondType.FENRIZAFilter.Field = Nothing
        Me.ttbBondType.FENRIZAFilter.Value = Nothing
        Me.ttbBondType.FENRIZAValueMember = "BondTypeID"
        Me.ttbBondType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.ttbBondType.Size = New System.Drawing.Size(80, 20)
        Me.ttbBondType.TabIndex = 40
        Me.ttbBondType.Value = ""
        'txtComment
        Me.txtComment.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComment.Location = New System.Drawing.Point(104, 147)
        Me.txtComment.Name = "txtComment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtComment, "Comment")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtComment, "CaseBond")
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.Size = New System.Drawing.Size(395, 20)
        Me.txtComment.TabIndex = 5
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(101, 131)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, "")
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Description"
        'chkNonCase
        Me.chkNonCase.AutoSize = True
        Me.chkNonCase.Location = New System.Drawing.Point(78, 89)
        Me.chkNonCase.Name = "chkNonCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkNonCase, "NonCase")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkNonCase, "CaseBond")
        Me.chkNonCase.Size = New System.Drawing.Size(73, 17)
        Me.chkNonCase.TabIndex = 0
        Me.chkNonCase.TabStop = False
        Me.chkNonCase.Text = "Non-Case"
        Me.chkNonCase.UseVisualStyleBackColor = True
        'lblReleasedDate
        Me.lblReleasedDate.AutoSize = True
        Me.lblReleasedDate.Location = New System.Drawing.Point(419, 70)
        Me.lblReleasedDate.Name = "lblReleasedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReleasedDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReleasedDate, "")
        Me.lblReleasedDate.Size = New System.Drawing.Size(65, 13)
        Me.lblReleasedDate.TabIndex = 36
        Me.lblReleasedDate.Text = "02/01/2008"
        'lblBondNumber
        Me.lblBondNumber.AutoSize = True
        Me.lblBondNumber.Location = New System.Drawing.Point(7, 10)
        Me.lblBondNumber.Name = "lblBondNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondNumber, "")
        Me.lblBondNumber.Size = New System.Drawing.Size(42, 13)
        Me.lblBondNumber.TabIndex = 0
        Me.lblBondNumber.Text = "Bond #"
        'lblForfeitDate
        Me.lblForfeitDate.AutoSize = True
        Me.lblForfeitDate.Location = New System.Drawing.Point(419, 44)
        Me.lblForfeitDate.Name = "lblForfeitDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblForfeitDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblForfeitDate, "")
        Me.lblForfeitDate.Size = New System.Drawing.Size(65, 13)
        Me.lblForfeitDate.TabIndex = 35
        Me.lblForfeitDate.Text = "02/01/2008"
        'txtBondNumber
        Me.txtBondNumber.Location = New System.Drawing.Point(69, 7)
        Me.txtBondNumber.Name = "txtBondNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBondNumber, "BondNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBondNumber, "CaseBond")
        Me.txtBondNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtBondNumber.TabIndex = 1
        'lblPostDate
        Me.lblPostDate.AutoSize = True
        Me.lblPostDate.Location = New System.Drawing.Point(419, 3)
        Me.lblPostDate.Name = "lblPostDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPostDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPostDate, "")
        Me.lblPostDate.Size = New System.Drawing.Size(65, 13)
        Me.lblPostDate.TabIndex = 34
        Me.lblPostDate.Text = "02/01/2008"
        'lblBookingNumber
        Me.lblBookingNumber.AutoSize = True
        Me.lblBookingNumber.Location = New System.Drawing.Point(6, 33)
        Me.lblBookingNumber.Name = "lblBookingNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBookingNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBookingNumber, "")
        Me.lblBookingNumber.Size = New System.Drawing.Size(56, 13)
        Me.lblBookingNumber.TabIndex = 2
        Me.lblBookingNumber.Text = "Booking #"
        'lblReleasedDateText
        Me.lblReleasedDateText.AutoSize = True
        Me.lblReleasedDateText.Location = New System.Drawing.Point(358, 70)
        Me.lblReleasedDateText.Name = "lblReleasedDateText"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReleasedDateText, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReleasedDateText, "")
        Me.lblReleasedDateText.Size = New System.Drawing.Size(55, 13)
        Me.lblReleasedDateText.TabIndex = 33
        Me.lblReleasedDateText.Text = "Released:"
        'txtBookingNumber
        Me.txtBookingNumber.Location = New System.Drawing.Point(69, 30)
        Me.txtBookingNumber.MaxLength = 8
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBookingNumber, "BookingNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBookingNumber, "CaseBond")
        Me.txtBookingNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtBookingNumber.TabIndex = 2
        'lblForfeitDateText
        Me.lblForfeitDateText.AutoSize = True
        Me.lblForfeitDateText.Location = New System.Drawing.Point(374, 44)
        Me.lblForfeitDateText.Name = "lblForfeitDateText"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblForfeitDateText, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblForfeitDateText, "")
        Me.lblForfeitDateText.Size = New System.Drawing.Size(39, 13)
        Me.lblForfeitDateText.TabIndex = 32
        Me.lblForfeitDateText.Text = "Forfeit:"
        'lblBondAmount
        Me.lblBondAmount.AutoSize = True
        Me.lblBondAmount.Location = New System.Drawing.Point(7, 131)
        Me.lblBondAmount.Name = "lblBondAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondAmount, "")
        Me.lblBondAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblBondAmount.TabIndex = 4
        Me.lblBondAmount.Text = "Amount"
        'lblPostDateText
        Me.lblPostDateText.AutoSize = True
        Me.lblPostDateText.Location = New System.Drawing.Point(382, 3)
        Me.lblPostDateText.Name = "lblPostDateText"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPostDateText, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPostDateText, "")
        Me.lblPostDateText.Size = New System.Drawing.Size(31, 13)
        Me.lblPostDateText.TabIndex = 31
        Me.lblPostDateText.Text = "Post:"
        'ttbPaymentTypeID
        Me.ttbPaymentTypeID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ttbPaymentTypeID.DisplayClassObject = Nothing
        Me.ttbPaymentTypeID.Location = New System.Drawing.Point(259, 54)
        Me.ttbPaymentTypeID.Name = "ttbPaymentTypeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ttbPaymentTypeID, "PaymentTypeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ttbPaymentTypeID, "ThisPaymentType")
        Me.ttbPaymentTypeID.FENRIZADisplayClass = "G.PaymentTypes"
        Me.ttbPaymentTypeID.FENRIZADisplayMember = "PaymentType"
        Me.ttbPaymentTypeID.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equal
        Me.ttbPaymentTypeID.FENRIZAFilter.Field = "ForApplicationUseOnly"
        Me.ttbPaymentTypeID.FENRIZAFilter.Value = "False"
        Me.ttbPaymentTypeID.FENRIZAValueMember = "PaymentTypeID"
        Me.ttbPaymentTypeID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.ttbPaymentTypeID.Size = New System.Drawing.Size(80, 20)
        Me.ttbPaymentTypeID.TabIndex = 8
        Me.ttbPaymentTypeID.Value = ""
        'lblBondAmountAvailable
        Me.lblBondAmountAvailable.AutoSize = True
        Me.lblBondAmountAvailable.Location = New System.Drawing.Point(256, 33)
        Me.lblBondAmountAvailable.Name = "lblBondAmountAvailable"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondAmountAvailable, "BondAmountAvailable")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondAmountAvailable, "CaseBond")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.lblBondAmountAvailable, "0.00")
        Me.lblBondAmountAvailable.Size = New System.Drawing.Size(25, 13)
        Me.lblBondAmountAvailable.TabIndex = 30
        Me.lblBondAmountAvailable.Text = "300"
        'lblDateIssued
        Me.lblDateIssued.AutoSize = True
        Me.lblDateIssued.Location = New System.Drawing.Point(7, 57)
        Me.lblDateIssued.Name = "lblDateIssued"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDateIssued, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDateIssued, "")
        Me.lblDateIssued.Size = New System.Drawing.Size(38, 13)
        Me.lblDateIssued.TabIndex = 6
        Me.lblDateIssued.Text = "Issued"
        'lblAvailable
        Me.lblAvailable.AutoSize = True
        Me.lblAvailable.Location = New System.Drawing.Point(178, 33)
        Me.lblAvailable.Name = "lblAvailable"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAvailable, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAvailable, Nothing)
        Me.lblAvailable.Size = New System.Drawing.Size(50, 13)
        Me.lblAvailable.TabIndex = 29
        Me.lblAvailable.Text = "Available"
        'pdbDateIssued
        Me.pdbDateIssued.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbDateIssued.IsInFrmScanBatch = False
        Me.pdbDateIssued.Location = New System.Drawing.Point(69, 53)
        Me.pdbDateIssued.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbDateIssued.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbDateIssued.MinDate = New Date(CType(0, Long))
        Me.pdbDateIssued.Name = "pdbDateIssued"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbDateIssued, "DateIssued")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbDateIssued, "CaseBond")
        Me.pdbDateIssued.Size = New System.Drawing.Size(101, 21)
        Me.pdbDateIssued.TabIndex = 3
        'txtBondAmount
        Me.txtBondAmount.Location = New System.Drawing.Point(10, 147)
        Me.txtBondAmount.Name = "txtBondAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBondAmount, "BondAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBondAmount, "CaseBond")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtBondAmount, "0.00")
        Me.txtBondAmount.Size = New System.Drawing.Size(88, 20)
        Me.txtBondAmount.TabIndex = 4
        'chkBlanket
        Me.chkBlanket.AutoSize = True
        Me.chkBlanket.Location = New System.Drawing.Point(10, 89)
        Me.chkBlanket.Name = "chkBlanket"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkBlanket, "Blanket")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkBlanket, "CaseBond")
        Me.chkBlanket.Size = New System.Drawing.Size(62, 17)
        Me.chkBlanket.TabIndex = 0
        Me.chkBlanket.TabStop = False
        Me.chkBlanket.Text = "Blanket"
        Me.chkBlanket.UseVisualStyleBackColor = True
        'lblPaymentType
        Me.lblPaymentType.AutoSize = True
        Me.lblPaymentType.Location = New System.Drawing.Point(178, 56)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentType, "")
        Me.lblPaymentType.Size = New System.Drawing.Size(75, 13)
        Me.lblPaymentType.TabIndex = 16
        Me.lblPaymentType.Text = "Payment Type"
        'lblCharge
        Me.lblCharge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCharge.Location = New System.Drawing.Point(7, 112)
        Me.lblCharge.Name = "lblCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCharge, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCharge, "")
        Me.lblCharge.Size = New System.Drawing.Size(486, 16)
        Me.lblCharge.TabIndex = 26
        Me.lblCharge.Text = "No Charge Assigned"
        'ugbInsuranceInfo
        Me.ugbInsuranceInfo.Controls.Add(Me.pnlInsuranceInformation)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.ugbInsuranceInfo.HeaderAppearance = Appearance5
        Me.ugbInsuranceInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbInsuranceInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbInsuranceInfo.Location = New System.Drawing.Point(8, 532)
        Me.ugbInsuranceInfo.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbInsuranceInfo.Name = "ugbInsuranceInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbInsuranceInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbInsuranceInfo, Nothing)
        Me.ugbInsuranceInfo.Size = New System.Drawing.Size(515, 83)
        Me.ugbInsuranceInfo.TabIndex = 4
        Me.ugbInsuranceInfo.Text = "Insurance Information"
        Me.ugbInsuranceInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'pnlInsuranceInformation
        Me.pnlInsuranceInformation.Controls.Add(Me.txtInsurerAddress)
        Me.pnlInsuranceInformation.Controls.Add(Me.LblInsurerAddress)
        Me.pnlInsuranceInformation.Controls.Add(Me.btnSearchInsurer)
        Me.pnlInsuranceInformation.Controls.Add(Me.Label5)
        Me.pnlInsuranceInformation.Controls.Add(Me.txtInsurer)
        Me.pnlInsuranceInformation.Controls.Add(Me.txtInsurerPartyCode)
        Me.pnlInsuranceInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInsuranceInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlInsuranceInformation.Name = "pnlInsuranceInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlInsuranceInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlInsuranceInformation, Nothing)
        Me.pnlInsuranceInformation.Size = New System.Drawing.Size(509, 59)
        Me.pnlInsuranceInformation.TabIndex = 6
        'txtInsurerAddress
        Me.txtInsurerAddress.Location = New System.Drawing.Point(71, 33)
        Me.txtInsurerAddress.Multiline = True
        Me.txtInsurerAddress.Name = "txtInsurerAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtInsurerAddress, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtInsurerAddress, "")
        Me.txtInsurerAddress.ReadOnly = True
        Me.txtInsurerAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInsurerAddress.Size = New System.Drawing.Size(333, 16)
        Me.txtInsurerAddress.TabIndex = 45
        Me.txtInsurerAddress.TabStop = False
        'LblInsurerAddress
        Me.LblInsurerAddress.AutoSize = True
        Me.LblInsurerAddress.Enabled = False
        Me.LblInsurerAddress.Location = New System.Drawing.Point(3, 36)
        Me.LblInsurerAddress.Name = "LblInsurerAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.LblInsurerAddress, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.LblInsurerAddress, "")
        Me.LblInsurerAddress.Size = New System.Drawing.Size(45, 13)
        Me.LblInsurerAddress.TabIndex = 44
        Me.LblInsurerAddress.Text = "Address"
        'btnSearchInsurer
        Me.btnSearchInsurer.Location = New System.Drawing.Point(414, 6)
        Me.btnSearchInsurer.Name = "btnSearchInsurer"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSearchInsurer, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSearchInsurer, "")
        Me.btnSearchInsurer.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchInsurer.TabIndex = 43
        Me.btnSearchInsurer.TabStop = False
        Me.btnSearchInsurer.Text = "Search"
        Me.btnSearchInsurer.UseVisualStyleBackColor = True
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 11)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, "")
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Party Code"
        'txtInsurer
        Me.txtInsurer.Location = New System.Drawing.Point(138, 7)
        Me.txtInsurer.Name = "txtInsurer"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtInsurer, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtInsurer, "")
        Me.txtInsurer.ReadOnly = True
        Me.txtInsurer.Size = New System.Drawing.Size(266, 20)
        Me.txtInsurer.TabIndex = 42
        Me.txtInsurer.TabStop = False
        'txtInsurerPartyCode
        Me.txtInsurerPartyCode.Location = New System.Drawing.Point(71, 7)
        Me.txtInsurerPartyCode.Name = "txtInsurerPartyCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtInsurerPartyCode, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtInsurerPartyCode, "")
        Me.txtInsurerPartyCode.Size = New System.Drawing.Size(61, 20)
        Me.txtInsurerPartyCode.TabIndex = 1
        'ugbDepositor
        Me.ugbDepositor.Controls.Add(Me.lblDepPartyID)
        Me.ugbDepositor.Controls.Add(Me.pnlDepositorInformation)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.ugbDepositor.HeaderAppearance = Appearance6
        Me.ugbDepositor.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbDepositor.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbDepositor.Location = New System.Drawing.Point(8, 358)
        Me.ugbDepositor.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbDepositor.Name = "ugbDepositor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbDepositor, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbDepositor, "")
        Me.ugbDepositor.Size = New System.Drawing.Size(515, 168)
        Me.ugbDepositor.TabIndex = 3
        Me.ugbDepositor.Text = "Depositor Information"
        Me.ugbDepositor.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'lblDepPartyID
        Me.lblDepPartyID.AutoSize = True
        Me.lblDepPartyID.BackColor = System.Drawing.Color.Transparent
        Me.lblDepPartyID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepPartyID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblDepPartyID.Location = New System.Drawing.Point(371, 5)
        Me.lblDepPartyID.Name = "lblDepPartyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDepPartyID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDepPartyID, Nothing)
        Me.lblDepPartyID.Size = New System.Drawing.Size(54, 13)
        Me.lblDepPartyID.TabIndex = 51
        Me.lblDepPartyID.Text = "PartyID:"
        'pnlDepositorInformation
        Me.pnlDepositorInformation.Controls.Add(Me.SameAsDefendantCheckBox)
        Me.pnlDepositorInformation.Controls.Add(Me.Label7)
        Me.pnlDepositorInformation.Controls.Add(Me.lblPartyCode)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepCountry)
        Me.pnlDepositorInformation.Controls.Add(Me.txtPartyCode)
        Me.pnlDepositorInformation.Controls.Add(Me.Label4)
        Me.pnlDepositorInformation.Controls.Add(Me.Label3)
        Me.pnlDepositorInformation.Controls.Add(Me.btnClearDepositor)
        Me.pnlDepositorInformation.Controls.Add(Me.Label2)
        Me.pnlDepositorInformation.Controls.Add(Me.btnEditDepositor)
        Me.pnlDepositorInformation.Controls.Add(Me.Label1)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepZip)
        Me.pnlDepositorInformation.Controls.Add(Me.btnSearchDepositorParty)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepState)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepName)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepCity)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepAddr1)
        Me.pnlDepositorInformation.Controls.Add(Me.txtDepAddr2)
        Me.pnlDepositorInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDepositorInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlDepositorInformation.Name = "pnlDepositorInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlDepositorInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlDepositorInformation, Nothing)
        Me.pnlDepositorInformation.Size = New System.Drawing.Size(509, 144)
        Me.pnlDepositorInformation.TabIndex = 6
        'SameAsDefendantCheckBox
        Me.SameAsDefendantCheckBox.AutoSize = True
        Me.SameAsDefendantCheckBox.Location = New System.Drawing.Point(147, 6)
        Me.SameAsDefendantCheckBox.Name = "SameAsDefendantCheckBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SameAsDefendantCheckBox, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SameAsDefendantCheckBox, Nothing)
        Me.SameAsDefendantCheckBox.Size = New System.Drawing.Size(121, 17)
        Me.SameAsDefendantCheckBox.TabIndex = 41
        Me.SameAsDefendantCheckBox.Text = "Same As Defendant"
        Me.SameAsDefendantCheckBox.UseVisualStyleBackColor = True
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 122)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, "")
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Country"
        'lblPartyCode
        Me.lblPartyCode.AutoSize = True
        Me.lblPartyCode.Location = New System.Drawing.Point(7, 7)
        Me.lblPartyCode.Name = "lblPartyCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPartyCode, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPartyCode, "")
        Me.lblPartyCode.Size = New System.Drawing.Size(59, 13)
        Me.lblPartyCode.TabIndex = 33
        Me.lblPartyCode.Text = "Party Code"
        'txtDepCountry
        Me.txtDepCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepCountry.Location = New System.Drawing.Point(79, 119)
        Me.txtDepCountry.Name = "txtDepCountry"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepCountry, "DepositorCountry")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepCountry, "CaseBond")
        Me.txtDepCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepCountry.Size = New System.Drawing.Size(325, 20)
        Me.txtDepCountry.TabIndex = 29
        'txtPartyCode
        Me.txtPartyCode.Location = New System.Drawing.Point(79, 4)
        Me.txtPartyCode.Name = "txtPartyCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtPartyCode, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtPartyCode, "")
        Me.txtPartyCode.Size = New System.Drawing.Size(61, 20)
        Me.txtPartyCode.TabIndex = 1
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 30)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, "")
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Name"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 53)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, "")
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Address1"
        'btnClearDepositor
        Me.btnClearDepositor.Location = New System.Drawing.Point(414, 88)
        Me.btnClearDepositor.Name = "btnClearDepositor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnClearDepositor, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnClearDepositor, "")
        Me.btnClearDepositor.Size = New System.Drawing.Size(75, 23)
        Me.btnClearDepositor.TabIndex = 32
        Me.btnClearDepositor.TabStop = False
        Me.btnClearDepositor.Text = "Clear Party"
        Me.btnClearDepositor.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 76)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "")
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Address2"
        'btnEditDepositor
        Me.btnEditDepositor.Location = New System.Drawing.Point(414, 59)
        Me.btnEditDepositor.Name = "btnEditDepositor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnEditDepositor, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnEditDepositor, "")
        Me.btnEditDepositor.Size = New System.Drawing.Size(75, 23)
        Me.btnEditDepositor.TabIndex = 31
        Me.btnEditDepositor.TabStop = False
        Me.btnEditDepositor.Text = "Edit Party"
        Me.btnEditDepositor.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 99)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "City/St/Zip"
        'txtDepZip
        Me.txtDepZip.AcceptsReturn = True
        Me.txtDepZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepZip.Location = New System.Drawing.Point(304, 96)
        Me.txtDepZip.Name = "txtDepZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepZip, "DepositorZip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepZip, "CaseBond")
        Me.txtDepZip.Size = New System.Drawing.Size(100, 20)
        Me.txtDepZip.TabIndex = 7
        'btnSearchDepositorParty
        Me.btnSearchDepositorParty.Location = New System.Drawing.Point(414, 30)
        Me.btnSearchDepositorParty.Name = "btnSearchDepositorParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSearchDepositorParty, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSearchDepositorParty, "")
        Me.btnSearchDepositorParty.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchDepositorParty.TabIndex = 40
        Me.btnSearchDepositorParty.TabStop = False
        Me.btnSearchDepositorParty.Text = "Search"
        Me.btnSearchDepositorParty.UseVisualStyleBackColor = True
        'txtDepState
        Me.txtDepState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepState.Location = New System.Drawing.Point(259, 96)
        Me.txtDepState.Name = "txtDepState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepState, "DepositorState")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepState, "CaseBond")
        Me.txtDepState.Size = New System.Drawing.Size(40, 20)
        Me.txtDepState.TabIndex = 6
        'txtDepName
        Me.txtDepName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepName.Location = New System.Drawing.Point(79, 27)
        Me.txtDepName.Name = "txtDepName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepName, "DepositorName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepName, "CaseBond")
        Me.txtDepName.Size = New System.Drawing.Size(325, 20)
        Me.txtDepName.TabIndex = 2
        'txtDepCity
        Me.txtDepCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepCity.Location = New System.Drawing.Point(79, 96)
        Me.txtDepCity.Name = "txtDepCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepCity, "DepositorCity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepCity, "CaseBond")
        Me.txtDepCity.Size = New System.Drawing.Size(175, 20)
        Me.txtDepCity.TabIndex = 5
        'txtDepAddr1
        Me.txtDepAddr1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepAddr1.Location = New System.Drawing.Point(79, 50)
        Me.txtDepAddr1.Name = "txtDepAddr1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepAddr1, "DepositorAddress1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepAddr1, "CaseBond")
        Me.txtDepAddr1.Size = New System.Drawing.Size(325, 20)
        Me.txtDepAddr1.TabIndex = 3
        'txtDepAddr2
        Me.txtDepAddr2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepAddr2.Location = New System.Drawing.Point(79, 73)
        Me.txtDepAddr2.Name = "txtDepAddr2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepAddr2, "DepositorAddress2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepAddr2, "CaseBond")
        Me.txtDepAddr2.Size = New System.Drawing.Size(325, 20)
        Me.txtDepAddr2.TabIndex = 4
        'ugbDefendant
        Me.ugbDefendant.Controls.Add(Me.lblDefPartyID)
        Me.ugbDefendant.Controls.Add(Me.pnlDefendantInformation)
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Tahoma"
        Me.ugbDefendant.HeaderAppearance = Appearance7
        Me.ugbDefendant.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbDefendant.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbDefendant.Location = New System.Drawing.Point(8, 207)
        Me.ugbDefendant.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.ugbDefendant.Name = "ugbDefendant"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbDefendant, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbDefendant, "")
        Me.ugbDefendant.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ugbDefendant.Size = New System.Drawing.Size(515, 145)
        Me.ugbDefendant.TabIndex = 2
        Me.ugbDefendant.Text = "Defendant Information"
        Me.ugbDefendant.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'lblDefPartyID
        Me.lblDefPartyID.AutoSize = True
        Me.lblDefPartyID.BackColor = System.Drawing.Color.Transparent
        Me.lblDefPartyID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefPartyID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblDefPartyID.Location = New System.Drawing.Point(371, 5)
        Me.lblDefPartyID.Name = "lblDefPartyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDefPartyID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDefPartyID, Nothing)
        Me.lblDefPartyID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefPartyID.Size = New System.Drawing.Size(57, 13)
        Me.lblDefPartyID.TabIndex = 39
        Me.lblDefPartyID.Text = "PartyID: "
        'pnlDefendantInformation
        Me.pnlDefendantInformation.Controls.Add(Me.lblCountry)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefCountry)
        Me.pnlDefendantInformation.Controls.Add(Me.lblName)
        Me.pnlDefendantInformation.Controls.Add(Me.btnClearDefendant)
        Me.pnlDefendantInformation.Controls.Add(Me.lblAddress1)
        Me.pnlDefendantInformation.Controls.Add(Me.btnEditDefendant)
        Me.pnlDefendantInformation.Controls.Add(Me.lblAddress2)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefZip)
        Me.pnlDefendantInformation.Controls.Add(Me.lblCityStateZip)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefState)
        Me.pnlDefendantInformation.Controls.Add(Me.btnSearchDefendantParty)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefCity)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefName)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefAddress2)
        Me.pnlDefendantInformation.Controls.Add(Me.txtDefAddress1)
        Me.pnlDefendantInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDefendantInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlDefendantInformation.Name = "pnlDefendantInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlDefendantInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlDefendantInformation, Nothing)
        Me.pnlDefendantInformation.Size = New System.Drawing.Size(509, 121)
        Me.pnlDefendantInformation.TabIndex = 5
        'lblCountry
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Location = New System.Drawing.Point(6, 99)
        Me.lblCountry.Name = "lblCountry"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCountry, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCountry, "")
        Me.lblCountry.Size = New System.Drawing.Size(43, 13)
        Me.lblCountry.TabIndex = 28
        Me.lblCountry.Text = "Country"
        'txtDefCountry
        Me.txtDefCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefCountry.Location = New System.Drawing.Point(79, 96)
        Me.txtDefCountry.Name = "txtDefCountry"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefCountry, "DefendantCountry")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefCountry, "CaseBond")
        Me.txtDefCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefCountry.Size = New System.Drawing.Size(325, 20)
        Me.txtDefCountry.TabIndex = 27
        'lblName
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(6, 7)
        Me.lblName.Name = "lblName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblName, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblName, "")
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        'btnClearDefendant
        Me.btnClearDefendant.Location = New System.Drawing.Point(414, 66)
        Me.btnClearDefendant.Name = "btnClearDefendant"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnClearDefendant, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnClearDefendant, "")
        Me.btnClearDefendant.Size = New System.Drawing.Size(75, 23)
        Me.btnClearDefendant.TabIndex = 26
        Me.btnClearDefendant.TabStop = False
        Me.btnClearDefendant.Text = "Clear Party"
        Me.btnClearDefendant.UseVisualStyleBackColor = True
        'lblAddress1
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(6, 30)
        Me.lblAddress1.Name = "lblAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAddress1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAddress1, "")
        Me.lblAddress1.Size = New System.Drawing.Size(51, 13)
        Me.lblAddress1.TabIndex = 1
        Me.lblAddress1.Text = "Address1"
        'btnEditDefendant
        Me.btnEditDefendant.Location = New System.Drawing.Point(414, 37)
        Me.btnEditDefendant.Name = "btnEditDefendant"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnEditDefendant, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnEditDefendant, "")
        Me.btnEditDefendant.Size = New System.Drawing.Size(75, 23)
        Me.btnEditDefendant.TabIndex = 25
        Me.btnEditDefendant.TabStop = False
        Me.btnEditDefendant.Text = "Edit Party"
        Me.btnEditDefendant.UseVisualStyleBackColor = True
        'lblAddress2
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.Location = New System.Drawing.Point(6, 53)
        Me.lblAddress2.Name = "lblAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAddress2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAddress2, "")
        Me.lblAddress2.Size = New System.Drawing.Size(51, 13)
        Me.lblAddress2.TabIndex = 2
        Me.lblAddress2.Text = "Address2"
        'txtDefZip
        Me.txtDefZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefZip.Location = New System.Drawing.Point(304, 73)
        Me.txtDefZip.Name = "txtDefZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefZip, "DefendantZip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefZip, "CaseBond")
        Me.txtDefZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefZip.Size = New System.Drawing.Size(100, 20)
        Me.txtDefZip.TabIndex = 6
        'lblCityStateZip
        Me.lblCityStateZip.AutoSize = True
        Me.lblCityStateZip.Location = New System.Drawing.Point(6, 76)
        Me.lblCityStateZip.Name = "lblCityStateZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCityStateZip, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCityStateZip, "")
        Me.lblCityStateZip.Size = New System.Drawing.Size(59, 13)
        Me.lblCityStateZip.TabIndex = 3
        Me.lblCityStateZip.Text = "City/St/Zip"
        'txtDefState
        Me.txtDefState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefState.Location = New System.Drawing.Point(259, 73)
        Me.txtDefState.Name = "txtDefState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefState, "DefendantState")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefState, "CaseBond")
        Me.txtDefState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefState.Size = New System.Drawing.Size(40, 20)
        Me.txtDefState.TabIndex = 5
        'btnSearchDefendantParty
        Me.btnSearchDefendantParty.Location = New System.Drawing.Point(414, 8)
        Me.btnSearchDefendantParty.Name = "btnSearchDefendantParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSearchDefendantParty, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSearchDefendantParty, "")
        Me.btnSearchDefendantParty.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchDefendantParty.TabIndex = 26
        Me.btnSearchDefendantParty.TabStop = False
        Me.btnSearchDefendantParty.Text = "Search"
        Me.btnSearchDefendantParty.UseVisualStyleBackColor = True
        'txtDefCity
        Me.txtDefCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefCity.Location = New System.Drawing.Point(79, 73)
        Me.txtDefCity.Name = "txtDefCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefCity, "DefendantCity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefCity, "CaseBond")
        Me.txtDefCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefCity.Size = New System.Drawing.Size(175, 20)
        Me.txtDefCity.TabIndex = 4
        'txtDefName
        Me.txtDefName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefName.Location = New System.Drawing.Point(79, 4)
        Me.txtDefName.Name = "txtDefName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefName, "DefendantName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefName, "CaseBond")
        Me.txtDefName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefName.Size = New System.Drawing.Size(325, 20)
        Me.txtDefName.TabIndex = 1
        'txtDefAddress2
        Me.txtDefAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefAddress2.Location = New System.Drawing.Point(79, 50)
        Me.txtDefAddress2.Name = "txtDefAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefAddress2, "DefendantAddress2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefAddress2, "CaseBond")
        Me.txtDefAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefAddress2.Size = New System.Drawing.Size(325, 20)
        Me.txtDefAddress2.TabIndex = 3
        'txtDefAddress1
        Me.txtDefAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDefAddress1.Location = New System.Drawing.Point(79, 27)
        Me.txtDefAddress1.Name = "txtDefAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefAddress1, "DefendantAddress1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefAddress1, "CaseBond")
        Me.txtDefAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefAddress1.Size = New System.Drawing.Size(325, 20)
        Me.txtDefAddress1.TabIndex = 2
        '_ucBondManagement_Toolbars_Dock_Area_Left
        Me._ucBondManagement_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucBondManagement_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucBondManagement_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucBondManagement_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucBondManagement_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._ucBondManagement_Toolbars_Dock_Area_Left.Name = "_ucBondManagement_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucBondManagement_Toolbars_Dock_Area_Left, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucBondManagement_Toolbars_Dock_Area_Left, "")
        Me._ucBondManagement_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 681)
        Me._ucBondManagement_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        'utmMain
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar3.DockedColumn = 0
        UltraToolbar3.DockedRow = 0
        PopupMenuTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar3.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool2, PopupMenuTool5, ButtonTool9_Leaf})
        UltraToolbar3.Text = "utbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar3})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        Appearance21.Image = My.Resources.Resources.Check_32
        ButtonTool12_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        Appearance22.Image = My.Resources.Resources.Check_16
        ButtonTool12_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        ButtonTool12_Leaf.SharedPropsInternal.Caption = "Post Bond"
        ButtonTool12_Leaf.SharedPropsInternal.Category = "UNPOSTED"
        ButtonTool12_Leaf.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool12_Leaf.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F4
        Appearance23.Image = My.Resources.Resources.Add_32
        ButtonTool23_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance23
        Appearance24.Image = My.Resources.Resources.Add_16
        ButtonTool23_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        ButtonTool23_Leaf.SharedPropsInternal.Caption = "New Bond"
        ButtonTool23_Leaf.SharedPropsInternal.Category = "Create"
        Appearance25.Image = My.Resources.Resources.Stop_32
        ButtonTool24_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance25
        Appearance26.Image = My.Resources.Resources.Stop_16
        ButtonTool24_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance26
        ButtonTool24_Leaf.SharedPropsInternal.Caption = "Cancel/Clear"
        ButtonTool24_Leaf.SharedPropsInternal.Category = "Create"
        Appearance27.Image = My.Resources.Resources.AddCharge_32
        ButtonTool25_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance27
        Appearance28.Image = My.Resources.Resources.AddCharge_16
        ButtonTool25_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance28
        ButtonTool25_Leaf.SharedPropsInternal.Caption = "Add Charge"
        ButtonTool25_Leaf.SharedPropsInternal.Category = "Modify"
        Appearance29.Image = My.Resources.Resources.Symbol_Search_32
        ButtonTool26_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance29
        Appearance30.Image = My.Resources.Resources.Symbol_Search_16
        ButtonTool26_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance30
        ButtonTool26_Leaf.SharedPropsInternal.Caption = "Search Bonds"
        ButtonTool26_Leaf.SharedPropsInternal.Category = "Search"
        Appearance31.Image = My.Resources.Resources.Status_Flag_Red_32
        ButtonTool27_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance31
        Appearance32.Image = My.Resources.Resources.Status_Flag_Red_16
        ButtonTool27_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance32
        ButtonTool27_Leaf.SharedPropsInternal.Caption = "Forfeit Bond"
        ButtonTool27_Leaf.SharedPropsInternal.Category = "POSTED"
        ButtonTool27_Leaf.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance33.Image = My.Resources.Resources.Sign_Dollar_Green
        ButtonTool28_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance33
        Appearance34.Image = My.Resources.Resources.Sign_Dollar___Green_16
        ButtonTool28_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance34
        ButtonTool28_Leaf.SharedPropsInternal.Caption = "Release Bond"
        ButtonTool28_Leaf.SharedPropsInternal.Category = "POSTED"
        ButtonTool28_Leaf.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance35.Image = My.Resources.Resources.Sign_Dollar___Green_Check_32
        ButtonTool29_Leaf.SharedPropsInternal.AppearancesLarge.Appearance = Appearance35
        Appearance36.Image = My.Resources.Resources.Sign_Dollar___Green_Check_16
        ButtonTool29_Leaf.SharedPropsInternal.AppearancesSmall.Appearance = Appearance36
        ButtonTool29_Leaf.SharedPropsInternal.Caption = "Pay Estreature"
        ButtonTool29_Leaf.SharedPropsInternal.Category = "ESTREATURE-UNPAID"
        ButtonTool29_Leaf.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        PopupMenuTool6.SharedPropsInternal.Caption = "Print"
        PopupMenuTool6.SharedPropsInternal.Category = "ALL"
        PopupMenuTool7.SharedPropsInternal.Caption = "Options"
        PopupMenuTool7.SharedPropsInternal.Category = "ALL"
        ButtonTool3_Leaf.InstanceProps.IsFirstInGroup = True
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1_Leaf, ButtonTool27_Leaf1, ButtonTool4_Leaf, ButtonTool5_Leaf, ButtonTool3_Leaf, ButtonTool10_Leaf})
        ButtonTool4_Leaf1.SharedPropsInternal.Caption = "Delete Bond"
        ButtonTool4_Leaf1.SharedPropsInternal.Category = "ALL"
        ButtonTool6_Leaf.SharedPropsInternal.Caption = "Remove Bond (unassign)"
        ButtonTool6_Leaf.SharedPropsInternal.Category = "ALL"
        ControlContainerTool1.SharedPropsInternal.Caption = "ControlContainerTool1"
        Appearance37.Image = My.Resources.Resources.Symbol_Search_32
        ButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance37
        Appearance38.Image = My.Resources.Resources.Symbol_Search_16
        ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance38
        ButtonTool1.SharedPropsInternal.Caption = "View History"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool12_Leaf, ButtonTool23_Leaf, ButtonTool24_Leaf, ButtonTool25_Leaf, ButtonTool26_Leaf, ButtonTool27_Leaf, ButtonTool28_Leaf, ButtonTool29_Leaf, PopupMenuTool6, PopupMenuTool7, ButtonTool4_Leaf1, ButtonTool6_Leaf, ControlContainerTool1, ButtonTool1})
        '_ucBondManagement_Toolbars_Dock_Area_Right
        Me._ucBondManagement_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucBondManagement_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucBondManagement_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucBondManagement_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucBondManagement_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(548, 28)
        Me._ucBondManagement_Toolbars_Dock_Area_Right.Name = "_ucBondManagement_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucBondManagement_Toolbars_Dock_Area_Right, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucBondManagement_Toolbars_Dock_Area_Right, "")
        Me._ucBondManagement_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 681)
        Me._ucBondManagement_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '_ucBondManagement_Toolbars_Dock_Area_Top
        Me._ucBondManagement_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucBondManagement_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucBondManagement_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucBondManagement_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucBondManagement_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucBondManagement_Toolbars_Dock_Area_Top.Name = "_ucBondManagement_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucBondManagement_Toolbars_Dock_Area_Top, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucBondManagement_Toolbars_Dock_Area_Top, "")
        Me._ucBondManagement_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(548, 28)
        Me._ucBondManagement_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '_ucBondManagement_Toolbars_Dock_Area_Bottom
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 709)
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.Name = "_ucBondManagement_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucBondManagement_Toolbars_Dock_Area_Bottom, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucBondManagement_Toolbars_Dock_Area_Bottom, "")
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(548, 0)
        Me._ucBondManagement_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        'BaseFlowLayoutPanel
        Me.BaseFlowLayoutPanel.AutoScroll = True
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbBondInfo)
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbDefendant)
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbDepositor)
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbInsuranceInfo)
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbAssignedTo)
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbexCheckInfo)
        Me.BaseFlowLayoutPanel.Controls.Add(Me.ugbDisbursementInformation)
        Me.BaseFlowLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseFlowLayoutPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.BaseFlowLayoutPanel.Location = New System.Drawing.Point(0, 28)
        Me.BaseFlowLayoutPanel.Name = "BaseFlowLayoutPanel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.BaseFlowLayoutPanel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.BaseFlowLayoutPanel, Nothing)
        Me.BaseFlowLayoutPanel.Size = New System.Drawing.Size(548, 681)
        Me.BaseFlowLayoutPanel.TabIndex = 6
        Me.BaseFlowLayoutPanel.WrapContents = False
        'ucCaseBond
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.BaseFlowLayoutPanel)
        Me.Controls.Add(Me._ucBondManagement_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucBondManagement_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucBondManagement_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucBondManagement_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucCaseBond"
        Me.Size = New System.Drawing.Size(548, 709)
        CType(Me.ugbAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAssignedTo.ResumeLayout(False)
        Me.pnlAssignedToInformation.ResumeLayout(False)
        Me.pnlAssignedToInformation.PerformLayout()
        CType(Me.ugbexCheckInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbexCheckInfo.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        CType(Me.ugbDisbursementInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDisbursementInformation.ResumeLayout(False)
        Me.ugbDisbursementInformation.PerformLayout()
        CType(Me.fgTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbBondInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBondInfo.ResumeLayout(False)
        Me.ugbBondInfo.PerformLayout()
        Me.pnlBondInformation.ResumeLayout(False)
        Me.pnlBondInformation.PerformLayout()
        CType(Me.ugbInsuranceInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbInsuranceInfo.ResumeLayout(False)
        Me.pnlInsuranceInformation.ResumeLayout(False)
        Me.pnlInsuranceInformation.PerformLayout()
        CType(Me.ugbDepositor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDepositor.ResumeLayout(False)
        Me.ugbDepositor.PerformLayout()
        Me.pnlDepositorInformation.ResumeLayout(False)
        Me.pnlDepositorInformation.PerformLayout()
        CType(Me.ugbDefendant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDefendant.ResumeLayout(False)
        Me.ugbDefendant.PerformLayout()
        Me.pnlDefendantInformation.ResumeLayout(False)
        Me.pnlDefendantInformation.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BaseFlowLayoutPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
