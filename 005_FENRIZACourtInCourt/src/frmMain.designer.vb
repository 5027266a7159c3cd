Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Probation = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.cboChargeFilter = New System.Windows.Forms.ComboBox()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ConfinementMax = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ConfinementMin = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Suspended = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.CreditTimeServed = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.DrugTerm = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.lblDLSuspensionEndDate = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.btnDLSuspensionEndDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.txtDLSuspensionEndDate = New System.Windows.Forms.TextBox()
        Me.pnlSuspensionStartDate = New System.Windows.Forms.Panel()
        Me.lblSuspensionStartDate = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.btnDLSuspensionStartDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.txtDLSuspensionStartDate = New System.Windows.Forms.TextBox()
        Me.DLSuspension = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.DLRestriction = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.CommunityControl = New FENRIZA.Court.CourtControls.ucSentencingPanel_Button()
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlCommunityService = New System.Windows.Forms.Panel()
        Me.pnlCommNumPad = New System.Windows.Forms.Panel()
        Me.UcNumCommunityService = New FENRIZA.Court.CourtControls.Touch.ucNumberPad()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.lkpCountyOfSupervision = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.UltraTabPageControl15 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlProvisionsNotes = New System.Windows.Forms.Panel()
        Me.pnlSpecialProvisions = New System.Windows.Forms.Panel()
        Me.lkpSpecialProvisions = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.pnlProvisions = New System.Windows.Forms.Panel()
        Me.lkpProvisions = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.pnlSentencingNotesOtherBg = New System.Windows.Forms.Panel()
        Me.pnlSentenceNotes = New System.Windows.Forms.Panel()
        Me.lblSentencingNotesOther = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.UltraTabPageControl36 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSentenceStatus = New System.Windows.Forms.Panel()
        Me.PanelSentenceStatus = New System.Windows.Forms.Panel()
        Me.txtChargeCount = New System.Windows.Forms.TextBox()
        Me.lblChargeCount = New System.Windows.Forms.Label()
        Me.txtCaseNumber = New System.Windows.Forms.TextBox()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.UltraTabPageControl39 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSentencingFees = New System.Windows.Forms.Panel()
        Me.fgSentencingFees = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlSentencingFeesToolbar = New System.Windows.Forms.Panel()
        Me.lblBalanceDueAmt = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSentencingAddLien = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSentencingManageLiens = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSentencingWaiveFees = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSentencingAssessAllFees = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSentencingAddFeeGroup = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSentencingAddFee = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSentLeft = New System.Windows.Forms.Panel()
        Me.pnlSentencingMain = New System.Windows.Forms.Panel()
        Me.pnlSentencingBg = New System.Windows.Forms.Panel()
        Me.pnlSentencing = New System.Windows.Forms.Panel()
        Me.utcSentencing = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.tabShared = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlSentenceEffectiveDate = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.btnSentenceEffectiveDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpSentenceEffectiveDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.txtSentenceEffectiveDate = New System.Windows.Forms.TextBox()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.lblSentenceImposedDate = New System.Windows.Forms.Label()
        Me.pnlSentenceImposedDate = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.btnSentenceImposedDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpSentenceImposedDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.txtSentenceImposedDate = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.ChargeCode = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkOverride = New System.Windows.Forms.CheckBox()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.btnSentencingJudge = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDispositionJudge = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.btnCourtActionTaken = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlCourtDecisionDate = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.btnCourtDecisionDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpCourtDecisionDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.txtCourtDecisionDate = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnPlea = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlCourtFinalPleaEnteredDate = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.btnCourtFinalPleaEnteredDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpCourtFinalPleaEnteredDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.txtCourtFinalPleaEnteredDate = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnChargeStatus = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter()
        Me.ChargesPanel = New System.Windows.Forms.Panel()
        Me.cboCourtChargeDegree = New System.Windows.Forms.ComboBox()
        Me.cboCourtChargeLevel = New System.Windows.Forms.ComboBox()
        Me.ChargesGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.flpChargeButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.CopySentencingButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.PasteSentencingButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnApplyCourtTypeTemplate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnApplyAllTemplate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnRecommendation = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnAddCharge = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.chkOverrideNewCharge = New System.Windows.Forms.CheckBox()
        Me.btnManageSentencing = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnAddBond = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnEditBond = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnCaseHistory = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnCaseNotes = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlCaseFees = New System.Windows.Forms.Panel()
        Me.pnlFeesToolBar = New System.Windows.Forms.Panel()
        Me.btnFilterByCharge = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnAddLien = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.lblQuickDockets = New System.Windows.Forms.Label()
        Me.DocketButton5 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DocketButton4 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DocketButton3 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DocketButton2 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DocketButton1 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.ManageLiensButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.WaiveFeesButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.cmdAssessAllFees = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.cmdAddFeeGroup = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.cmdAddFee = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.UltraTabPageControl14 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlForms = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl16 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LookupPanel1 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.LookupPanel2 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.LookupPanel3 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.DocketsPanel = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl28 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.MotionsPanel = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl31 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.CompliancesPanel = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl32 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ProsecutorPhasePanel = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl33 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.PanelEvents = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl34 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.PanelProcessActions = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl35 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.PanelCourtAppearance = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl37 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSummary = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl38 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlMuniSentencing = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl17 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl18 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel2 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl19 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel3 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl20 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel4 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl21 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel5 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl22 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel6 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl23 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel7 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl24 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel8 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl25 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UcSentencingPanel9 = New FENRIZA.Court.CourtControls.ucSentencingPanel()
        Me.UltraTabPageControl26 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.UcNumberPad2 = New FENRIZA.Court.CourtControls.Touch.ucNumberPad()
        Me.LookupPanel4 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.UltraTabPageControl27 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LookupPanel5 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.LookupPanel6 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.LookupPanel7 = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.UltraTabPageControl29 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlCases = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl30 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.utc = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.usplitQuickButtons = New Infragistics.Win.Misc.UltraSplitter()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.MuniSentencingButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.SummaryButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.FormsButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.ProsecutorPhaseButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.ProcessActionsButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.EventsButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.CompliancesButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.MotionsButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.FeesButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.DocketsButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.SentencingButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.AppearanceButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.UltraTabControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.utcMain = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage4 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me._frmMain_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.tmrCourtStatusResizeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController2 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController3 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController4 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController5 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController6 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController7 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController8 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController9 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController10 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController11 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController12 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController13 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController14 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController15 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController16 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController17 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController18 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController19 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController20 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController21 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController22 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController23 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController24 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController25 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController26 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController27 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController28 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController29 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController30 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController31 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.UltraTabPageControl8.SuspendLayout()
        Me.UltraTabPageControl10.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.pnlSuspensionStartDate.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.UltraTabPageControl11.SuspendLayout()
        Me.UltraTabPageControl9.SuspendLayout()
        Me.UltraTabPageControl12.SuspendLayout()
        Me.pnlCommunityService.SuspendLayout()
        Me.pnlCommNumPad.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.UltraTabPageControl15.SuspendLayout()
        Me.pnlProvisionsNotes.SuspendLayout()
        Me.pnlSpecialProvisions.SuspendLayout()
        Me.pnlProvisions.SuspendLayout()
        Me.pnlSentencingNotesOtherBg.SuspendLayout()
        Me.pnlSentenceNotes.SuspendLayout()
        Me.UltraTabPageControl36.SuspendLayout()
        Me.pnlSentenceStatus.SuspendLayout()
        Me.UltraTabPageControl39.SuspendLayout()
        Me.pnlSentencingFees.SuspendLayout()
        CType(Me.fgSentencingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSentencingFeesToolbar.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlSentLeft.SuspendLayout()
        Me.pnlSentencingMain.SuspendLayout()
        Me.pnlSentencingBg.SuspendLayout()
        Me.pnlSentencing.SuspendLayout()
        CType(Me.utcSentencing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcSentencing.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.pnlSentenceEffectiveDate.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.pnlSentenceImposedDate.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.pnlCourtDecisionDate.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.pnlCourtFinalPleaEnteredDate.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ChargesPanel.SuspendLayout()
        CType(Me.ChargesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.flpChargeButtons.SuspendLayout()
        Me.UltraTabPageControl13.SuspendLayout()
        Me.pnlFeesToolBar.SuspendLayout()
        Me.UltraTabPageControl14.SuspendLayout()
        Me.UltraTabPageControl16.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl28.SuspendLayout()
        Me.UltraTabPageControl31.SuspendLayout()
        Me.UltraTabPageControl32.SuspendLayout()
        Me.UltraTabPageControl33.SuspendLayout()
        Me.UltraTabPageControl34.SuspendLayout()
        Me.UltraTabPageControl35.SuspendLayout()
        Me.UltraTabPageControl37.SuspendLayout()
        Me.UltraTabPageControl38.SuspendLayout()
        Me.UltraTabPageControl18.SuspendLayout()
        Me.UltraTabPageControl19.SuspendLayout()
        Me.UltraTabPageControl20.SuspendLayout()
        Me.UltraTabPageControl21.SuspendLayout()
        Me.UltraTabPageControl22.SuspendLayout()
        Me.UltraTabPageControl23.SuspendLayout()
        Me.UltraTabPageControl24.SuspendLayout()
        Me.UltraTabPageControl25.SuspendLayout()
        Me.UltraTabPageControl26.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.UltraTabPageControl27.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.UltraTabPageControl29.SuspendLayout()
        Me.UltraTabPageControl30.SuspendLayout()
        CType(Me.utc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utc.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.utcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcMain.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.Probation)
        Me.UltraTabPageControl3.Controls.Add(Me.cboChargeFilter)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(201, 1)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(881, 562)
        '
        'Probation
        '
        Me.Probation.BackColor = System.Drawing.Color.Gainsboro
        Me.Probation.CaseCharge = Nothing
        Me.Probation.CodeFieldName = "ProbationLengthCode"
        Me.Probation.CodeLookupGroup = "ProbationLengthCode"
        Me.Probation.CodeTitle = "Length Code"
        Me.Probation.CodeVisible = True
        Me.Probation.ConditionsAllowMultiple = True
        Me.Probation.ConditionsLookupGroup = "ProbationCondition"
        Me.Probation.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.AddWhenPlus
        Me.Probation.ConditionsTitle = "Conditions"
        Me.Probation.ConditionsVisible = True
        Me.Probation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Probation.Location = New System.Drawing.Point(0, 0)
        Me.Probation.Name = "Probation"
        Me.Probation.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.Probation.Size = New System.Drawing.Size(881, 562)
        Me.Probation.TabIndex = 205
        Me.Probation.TypeFieldName = "ProbationTypeCode"
        Me.Probation.TypeLookupGroup = "ProbationType"
        Me.Probation.TypeTitle = "Probation Type"
        Me.Probation.TypeVisible = True
        '
        'cboChargeFilter
        '
        Me.cboChargeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeFilter.FormattingEnabled = True
        Me.cboChargeFilter.Location = New System.Drawing.Point(-10000, -10000)
        Me.cboChargeFilter.Name = "cboChargeFilter"
        Me.cboChargeFilter.Size = New System.Drawing.Size(121, 23)
        Me.cboChargeFilter.TabIndex = 206
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.ConfinementMax)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(881, 562)
        '
        'ConfinementMax
        '
        Me.ConfinementMax.BackColor = System.Drawing.Color.Gainsboro
        Me.ConfinementMax.CaseCharge = Nothing
        Me.ConfinementMax.CodeFieldName = "MaxConfinementCode"
        Me.ConfinementMax.CodeLookupGroup = "ConfinementLengthCode"
        Me.ConfinementMax.CodeTitle = "Length Code"
        Me.ConfinementMax.CodeVisible = True
        Me.ConfinementMax.ConditionsAllowMultiple = False
        Me.ConfinementMax.ConditionsLookupGroup = ""
        Me.ConfinementMax.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.ConfinementMax.ConditionsTitle = "Title"
        Me.ConfinementMax.ConditionsVisible = True
        Me.ConfinementMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfinementMax.Location = New System.Drawing.Point(0, 0)
        Me.ConfinementMax.Name = "ConfinementMax"
        Me.ConfinementMax.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.ConfinementMax.Size = New System.Drawing.Size(881, 562)
        Me.ConfinementMax.TabIndex = 206
        Me.ConfinementMax.TypeFieldName = "ConfinementTypeCode"
        Me.ConfinementMax.TypeLookupGroup = "ConfinementType"
        Me.ConfinementMax.TypeTitle = "ConfinementType"
        Me.ConfinementMax.TypeVisible = True
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.ConfinementMin)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(881, 562)
        '
        'ConfinementMin
        '
        Me.ConfinementMin.BackColor = System.Drawing.Color.Gainsboro
        Me.ConfinementMin.CaseCharge = Nothing
        Me.ConfinementMin.CodeFieldName = "MinConfinementCode"
        Me.ConfinementMin.CodeLookupGroup = "ConfinementLengthCode"
        Me.ConfinementMin.CodeTitle = "Length Code"
        Me.ConfinementMin.CodeVisible = True
        Me.ConfinementMin.ConditionsAllowMultiple = False
        Me.ConfinementMin.ConditionsLookupGroup = ""
        Me.ConfinementMin.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.ConfinementMin.ConditionsTitle = "Title"
        Me.ConfinementMin.ConditionsVisible = True
        Me.ConfinementMin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfinementMin.Location = New System.Drawing.Point(0, 0)
        Me.ConfinementMin.Name = "ConfinementMin"
        Me.ConfinementMin.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.ConfinementMin.Size = New System.Drawing.Size(881, 562)
        Me.ConfinementMin.TabIndex = 207
        Me.ConfinementMin.TypeFieldName = ""
        Me.ConfinementMin.TypeLookupGroup = ""
        Me.ConfinementMin.TypeTitle = "Title"
        Me.ConfinementMin.TypeVisible = True
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.Suspended)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(881, 562)
        '
        'Suspended
        '
        Me.Suspended.BackColor = System.Drawing.Color.Gainsboro
        Me.Suspended.CaseCharge = Nothing
        Me.Suspended.CodeFieldName = ""
        Me.Suspended.CodeLookupGroup = ""
        Me.Suspended.CodeTitle = "Title"
        Me.Suspended.CodeVisible = True
        Me.Suspended.ConditionsAllowMultiple = False
        Me.Suspended.ConditionsLookupGroup = ""
        Me.Suspended.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.Suspended.ConditionsTitle = "Title"
        Me.Suspended.ConditionsVisible = True
        Me.Suspended.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Suspended.Location = New System.Drawing.Point(0, 0)
        Me.Suspended.Name = "Suspended"
        Me.Suspended.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.Suspended.Size = New System.Drawing.Size(881, 562)
        Me.Suspended.TabIndex = 208
        Me.Suspended.TypeFieldName = ""
        Me.Suspended.TypeLookupGroup = ""
        Me.Suspended.TypeTitle = "Title"
        Me.Suspended.TypeVisible = True
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.CreditTimeServed)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(881, 562)
        '
        'CreditTimeServed
        '
        Me.CreditTimeServed.BackColor = System.Drawing.Color.Gainsboro
        Me.CreditTimeServed.CaseCharge = Nothing
        Me.CreditTimeServed.CodeFieldName = "CreditTimeServedCode"
        Me.CreditTimeServed.CodeLookupGroup = "CreditTimeServedCode"
        Me.CreditTimeServed.CodeTitle = "Length Code"
        Me.CreditTimeServed.CodeVisible = True
        Me.CreditTimeServed.ConditionsAllowMultiple = False
        Me.CreditTimeServed.ConditionsLookupGroup = ""
        Me.CreditTimeServed.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.CreditTimeServed.ConditionsTitle = "Title_Conditions"
        Me.CreditTimeServed.ConditionsVisible = True
        Me.CreditTimeServed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreditTimeServed.Location = New System.Drawing.Point(0, 0)
        Me.CreditTimeServed.Name = "CreditTimeServed"
        Me.CreditTimeServed.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.CreditTimeServed.Size = New System.Drawing.Size(881, 562)
        Me.CreditTimeServed.TabIndex = 209
        Me.CreditTimeServed.TypeFieldName = ""
        Me.CreditTimeServed.TypeLookupGroup = ""
        Me.CreditTimeServed.TypeTitle = "Title_Type"
        Me.CreditTimeServed.TypeVisible = True
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.DrugTerm)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(881, 562)
        '
        'DrugTerm
        '
        Me.DrugTerm.BackColor = System.Drawing.Color.Gainsboro
        Me.DrugTerm.CaseCharge = Nothing
        Me.DrugTerm.CodeFieldName = ""
        Me.DrugTerm.CodeLookupGroup = ""
        Me.DrugTerm.CodeTitle = "Title_Code"
        Me.DrugTerm.CodeVisible = True
        Me.DrugTerm.ConditionsAllowMultiple = False
        Me.DrugTerm.ConditionsLookupGroup = ""
        Me.DrugTerm.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.DrugTerm.ConditionsTitle = "Title_Conditions"
        Me.DrugTerm.ConditionsVisible = True
        Me.DrugTerm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DrugTerm.Location = New System.Drawing.Point(0, 0)
        Me.DrugTerm.Name = "DrugTerm"
        Me.DrugTerm.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.DrugTerm.Size = New System.Drawing.Size(881, 562)
        Me.DrugTerm.TabIndex = 210
        Me.DrugTerm.TypeFieldName = ""
        Me.DrugTerm.TypeLookupGroup = ""
        Me.DrugTerm.TypeTitle = "Title_Type"
        Me.DrugTerm.TypeVisible = True
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.Panel31)
        Me.UltraTabPageControl10.Controls.Add(Me.pnlSuspensionStartDate)
        Me.UltraTabPageControl10.Controls.Add(Me.DLSuspension)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(881, 562)
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.Silver
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.lblDLSuspensionEndDate)
        Me.Panel31.Controls.Add(Me.Panel35)
        Me.Panel31.Location = New System.Drawing.Point(580, 88)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(215, 88)
        Me.Panel31.TabIndex = 233
        '
        'lblDLSuspensionEndDate
        '
        Me.lblDLSuspensionEndDate.AutoSize = True
        Me.lblDLSuspensionEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblDLSuspensionEndDate.Location = New System.Drawing.Point(3, 3)
        Me.lblDLSuspensionEndDate.Name = "lblDLSuspensionEndDate"
        Me.lblDLSuspensionEndDate.Size = New System.Drawing.Size(151, 18)
        Me.lblDLSuspensionEndDate.TabIndex = 203
        Me.lblDLSuspensionEndDate.Text = "Suspension End Date"
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel35.Controls.Add(Me.Panel36)
        Me.Panel35.Location = New System.Drawing.Point(6, 27)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(142, 43)
        Me.Panel35.TabIndex = 201
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.Silver
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.btnDLSuspensionEndDate)
        Me.Panel36.Controls.Add(Me.DateTimePicker2)
        Me.Panel36.Controls.Add(Me.Panel37)
        Me.Panel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel36.Location = New System.Drawing.Point(0, 0)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(142, 43)
        Me.Panel36.TabIndex = 0
        '
        'btnDLSuspensionEndDate
        '
        Me.btnDLSuspensionEndDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDLSuspensionEndDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDLSuspensionEndDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDLSuspensionEndDate.ForeColor = System.Drawing.Color.Black
        Me.btnDLSuspensionEndDate.GlowColor = System.Drawing.Color.White
        Me.btnDLSuspensionEndDate.Image = My.Resources.Resources.Calendar_32
        Me.btnDLSuspensionEndDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDLSuspensionEndDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDLSuspensionEndDate.Location = New System.Drawing.Point(88, 0)
        Me.btnDLSuspensionEndDate.Name = "btnDLSuspensionEndDate"
        Me.btnDLSuspensionEndDate.Size = New System.Drawing.Size(49, 41)
        Me.btnDLSuspensionEndDate.TabIndex = 141
        Me.btnDLSuspensionEndDate.Tag = ""
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(125, 12)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(10, 21)
        Me.DateTimePicker2.TabIndex = 142
        '
        'Panel37
        '
        Me.Panel37.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel37.BackColor = System.Drawing.SystemColors.Window
        Me.Panel37.Controls.Add(Me.txtDLSuspensionEndDate)
        Me.Panel37.Location = New System.Drawing.Point(3, 6)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(82, 29)
        Me.Panel37.TabIndex = 3
        '
        'txtDLSuspensionEndDate
        '
        Me.txtDLSuspensionEndDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDLSuspensionEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDLSuspensionEndDate.Location = New System.Drawing.Point(1, 3)
        Me.txtDLSuspensionEndDate.Name = "txtDLSuspensionEndDate"
        Me.txtDLSuspensionEndDate.Size = New System.Drawing.Size(78, 24)
        Me.txtDLSuspensionEndDate.TabIndex = 7
        Me.txtDLSuspensionEndDate.Text = "10/24/1966"
        '
        'pnlSuspensionStartDate
        '
        Me.pnlSuspensionStartDate.BackColor = System.Drawing.Color.Silver
        Me.pnlSuspensionStartDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSuspensionStartDate.Controls.Add(Me.lblSuspensionStartDate)
        Me.pnlSuspensionStartDate.Controls.Add(Me.Panel32)
        Me.pnlSuspensionStartDate.Location = New System.Drawing.Point(580, 0)
        Me.pnlSuspensionStartDate.Name = "pnlSuspensionStartDate"
        Me.pnlSuspensionStartDate.Size = New System.Drawing.Size(215, 88)
        Me.pnlSuspensionStartDate.TabIndex = 232
        '
        'lblSuspensionStartDate
        '
        Me.lblSuspensionStartDate.AutoSize = True
        Me.lblSuspensionStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblSuspensionStartDate.Location = New System.Drawing.Point(3, 3)
        Me.lblSuspensionStartDate.Name = "lblSuspensionStartDate"
        Me.lblSuspensionStartDate.Size = New System.Drawing.Size(156, 18)
        Me.lblSuspensionStartDate.TabIndex = 203
        Me.lblSuspensionStartDate.Text = "Suspension Start Date"
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel32.Controls.Add(Me.Panel33)
        Me.Panel32.Location = New System.Drawing.Point(6, 27)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(142, 43)
        Me.Panel32.TabIndex = 201
        '
        'Panel33
        '
        Me.Panel33.BackColor = System.Drawing.Color.Silver
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.btnDLSuspensionStartDate)
        Me.Panel33.Controls.Add(Me.DateTimePicker1)
        Me.Panel33.Controls.Add(Me.Panel34)
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel33.Location = New System.Drawing.Point(0, 0)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(142, 43)
        Me.Panel33.TabIndex = 0
        '
        'btnDLSuspensionStartDate
        '
        Me.btnDLSuspensionStartDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDLSuspensionStartDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDLSuspensionStartDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDLSuspensionStartDate.ForeColor = System.Drawing.Color.Black
        Me.btnDLSuspensionStartDate.GlowColor = System.Drawing.Color.White
        Me.btnDLSuspensionStartDate.Image = My.Resources.Resources.Calendar_32
        Me.btnDLSuspensionStartDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDLSuspensionStartDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDLSuspensionStartDate.Location = New System.Drawing.Point(88, 0)
        Me.btnDLSuspensionStartDate.Name = "btnDLSuspensionStartDate"
        Me.btnDLSuspensionStartDate.Size = New System.Drawing.Size(49, 41)
        Me.btnDLSuspensionStartDate.TabIndex = 141
        Me.btnDLSuspensionStartDate.Tag = ""
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(125, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(10, 21)
        Me.DateTimePicker1.TabIndex = 142
        '
        'Panel34
        '
        Me.Panel34.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackColor = System.Drawing.SystemColors.Window
        Me.Panel34.Controls.Add(Me.txtDLSuspensionStartDate)
        Me.Panel34.Location = New System.Drawing.Point(3, 6)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(82, 29)
        Me.Panel34.TabIndex = 3
        '
        'txtDLSuspensionStartDate
        '
        Me.txtDLSuspensionStartDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDLSuspensionStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDLSuspensionStartDate.Location = New System.Drawing.Point(1, 3)
        Me.txtDLSuspensionStartDate.Name = "txtDLSuspensionStartDate"
        Me.txtDLSuspensionStartDate.Size = New System.Drawing.Size(78, 24)
        Me.txtDLSuspensionStartDate.TabIndex = 7
        Me.txtDLSuspensionStartDate.Text = "10/24/1966"
        '
        'DLSuspension
        '
        Me.DLSuspension.BackColor = System.Drawing.Color.Gainsboro
        Me.DLSuspension.CaseCharge = Nothing
        Me.DLSuspension.CodeFieldName = "LicenseSuspendedCode"
        Me.DLSuspension.CodeLookupGroup = "LicenseSuspendedCode"
        Me.DLSuspension.CodeTitle = "Length Code"
        Me.DLSuspension.CodeVisible = True
        Me.DLSuspension.ConditionsAllowMultiple = False
        Me.DLSuspension.ConditionsLookupGroup = ""
        Me.DLSuspension.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.DLSuspension.ConditionsTitle = "Title_Conditions"
        Me.DLSuspension.ConditionsVisible = True
        Me.DLSuspension.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DLSuspension.Location = New System.Drawing.Point(0, 0)
        Me.DLSuspension.Name = "DLSuspension"
        Me.DLSuspension.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.DLSuspension.Size = New System.Drawing.Size(881, 562)
        Me.DLSuspension.TabIndex = 212
        Me.DLSuspension.TypeFieldName = "DLActionCode"
        Me.DLSuspension.TypeLookupGroup = "DLAction"
        Me.DLSuspension.TypeTitle = "Suspension Type"
        Me.DLSuspension.TypeVisible = True
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.DLRestriction)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(881, 562)
        '
        'DLRestriction
        '
        Me.DLRestriction.BackColor = System.Drawing.Color.Gainsboro
        Me.DLRestriction.CaseCharge = Nothing
        Me.DLRestriction.CodeFieldName = "LicenseRestrictedCode"
        Me.DLRestriction.CodeLookupGroup = "DLRestriction"
        Me.DLRestriction.CodeTitle = "Restriction Type"
        Me.DLRestriction.CodeVisible = True
        Me.DLRestriction.ConditionsAllowMultiple = False
        Me.DLRestriction.ConditionsLookupGroup = ""
        Me.DLRestriction.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.DLRestriction.ConditionsTitle = "Title_Conditions"
        Me.DLRestriction.ConditionsVisible = True
        Me.DLRestriction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DLRestriction.Location = New System.Drawing.Point(0, 0)
        Me.DLRestriction.Name = "DLRestriction"
        Me.DLRestriction.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.DLRestriction.Size = New System.Drawing.Size(881, 562)
        Me.DLRestriction.TabIndex = 213
        Me.DLRestriction.TypeFieldName = ""
        Me.DLRestriction.TypeLookupGroup = ""
        Me.DLRestriction.TypeTitle = "Title_Type"
        Me.DLRestriction.TypeVisible = True
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.CommunityControl)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(881, 562)
        '
        'CommunityControl
        '
        Me.CommunityControl.BackColor = System.Drawing.Color.Gainsboro
        Me.CommunityControl.CaseCharge = Nothing
        Me.CommunityControl.CodeFieldName = ""
        Me.CommunityControl.CodeLookupGroup = ""
        Me.CommunityControl.CodeTitle = "Title_Code"
        Me.CommunityControl.CodeVisible = True
        Me.CommunityControl.ConditionsAllowMultiple = False
        Me.CommunityControl.ConditionsLookupGroup = ""
        Me.CommunityControl.ConditionsMultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        Me.CommunityControl.ConditionsTitle = "Title_Conditions"
        Me.CommunityControl.ConditionsVisible = True
        Me.CommunityControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommunityControl.Location = New System.Drawing.Point(0, 0)
        Me.CommunityControl.Name = "CommunityControl"
        Me.CommunityControl.NumPadDisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Date
        Me.CommunityControl.Size = New System.Drawing.Size(881, 562)
        Me.CommunityControl.TabIndex = 211
        Me.CommunityControl.TypeFieldName = ""
        Me.CommunityControl.TypeLookupGroup = ""
        Me.CommunityControl.TypeTitle = "Title_Type"
        Me.CommunityControl.TypeVisible = True
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Controls.Add(Me.pnlCommunityService)
        Me.UltraTabPageControl12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl12.Size = New System.Drawing.Size(881, 562)
        '
        'pnlCommunityService
        '
        Me.pnlCommunityService.Controls.Add(Me.pnlCommNumPad)
        Me.pnlCommunityService.Controls.Add(Me.Panel17)
        Me.pnlCommunityService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCommunityService.Location = New System.Drawing.Point(0, 0)
        Me.pnlCommunityService.Name = "pnlCommunityService"
        Me.pnlCommunityService.Size = New System.Drawing.Size(881, 562)
        Me.pnlCommunityService.TabIndex = 1
        '
        'pnlCommNumPad
        '
        Me.pnlCommNumPad.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCommNumPad.Controls.Add(Me.UcNumCommunityService)
        Me.pnlCommNumPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCommNumPad.Location = New System.Drawing.Point(190, 0)
        Me.pnlCommNumPad.Name = "pnlCommNumPad"
        Me.pnlCommNumPad.Size = New System.Drawing.Size(691, 562)
        Me.pnlCommNumPad.TabIndex = 3
        '
        'UcNumCommunityService
        '
        Me.UcNumCommunityService.AutoScroll = True
        Me.UcNumCommunityService.BackColor = System.Drawing.Color.Silver
        Me.UcNumCommunityService.CostsOfSupervision = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.CourtCosts = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.Days = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.DisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.FeesAndHours
        Me.UcNumCommunityService.Fines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UcNumCommunityService.Hours = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.Location = New System.Drawing.Point(0, 0)
        Me.UcNumCommunityService.Months = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.Name = "UcNumCommunityService"
        Me.UcNumCommunityService.NonTermValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.Padding = New System.Windows.Forms.Padding(1)
        Me.UcNumCommunityService.Size = New System.Drawing.Size(200, 385)
        Me.UcNumCommunityService.TabIndex = 1
        Me.UcNumCommunityService.TermsVisible = True
        Me.UcNumCommunityService.Title = "Community Service"
        Me.UcNumCommunityService.TotalCostsAndFines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumCommunityService.Years = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel17.Controls.Add(Me.lkpCountyOfSupervision)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel17.Location = New System.Drawing.Point(0, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(190, 562)
        Me.Panel17.TabIndex = 2
        '
        'lkpCountyOfSupervision
        '
        Me.lkpCountyOfSupervision.AllowMultiple = False
        Me.lkpCountyOfSupervision.BaseItem = Nothing
        Me.lkpCountyOfSupervision.Code = ""
        Me.lkpCountyOfSupervision.Dock = System.Windows.Forms.DockStyle.Top
        Me.lkpCountyOfSupervision.FieldName = "CountyOfSupervision"
        Me.lkpCountyOfSupervision.Location = New System.Drawing.Point(0, 0)
        Me.lkpCountyOfSupervision.LookupGroup = "Counties"
        Me.lkpCountyOfSupervision.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.[Overwrite]
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
