Partial Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Private WithEvents imageList1 As System.Windows.Forms.ImageList
    Private WithEvents ultraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Private WithEvents ultraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents pnlBondsControl As System.Windows.Forms.Panel
    Friend WithEvents cmsTreeView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddPlaintiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddDefendant As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pnlDocketGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlGridFeesControl As System.Windows.Forms.Panel
    Friend WithEvents bsList As System.Windows.Forms.BindingSource
    Friend WithEvents pnlListGrid As System.Windows.Forms.Panel
    Friend WithEvents fgList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents lblDefenseAttorney As System.Windows.Forms.Label
    Private WithEvents lblStatusDate As System.Windows.Forms.Label
    Private WithEvents lblLabelStatusDate As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents lblLabelStatus As System.Windows.Forms.Label
    Private WithEvents lblLabelSAONumber As System.Windows.Forms.Label
    Private WithEvents lblLabelStyle As System.Windows.Forms.Label
    Private WithEvents lblLabelDivision As System.Windows.Forms.Label
    Private WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents splGeneralSummary As System.Windows.Forms.Splitter
    Friend WithEvents pnlGeneralLeft As System.Windows.Forms.Panel
    Friend WithEvents splGeneralLeftPartiesEvents As System.Windows.Forms.Splitter
    Friend WithEvents splGeneralLeftEventsHistory As System.Windows.Forms.Splitter
    Friend WithEvents splGeneralCenter As System.Windows.Forms.Splitter
    Friend WithEvents splGeneralChargesDockets As System.Windows.Forms.Splitter
    Friend WithEvents BindingNavigatorCountItem1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tipUNC As System.Windows.Forms.ToolTip
    Friend WithEvents pnlChargesControl2 As System.Windows.Forms.Panel
    Private WithEvents pnlCharges As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents pnlChargesControl As System.Windows.Forms.Panel
    Friend WithEvents FlashTimer As System.Windows.Forms.Timer
    Private WithEvents pnlCaseTasks As System.Windows.Forms.Panel
    Friend WithEvents pnlPaymentPlan As System.Windows.Forms.Panel
    Friend WithEvents pnlRegistry As System.Windows.Forms.Panel
    Friend WithEvents pnlCivilDisposition As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseParties As System.Windows.Forms.Panel
    Friend WithEvents bnList2 As System.Windows.Forms.BindingNavigator
    Friend WithEvents bnList2CountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents bnList2MoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnList2MovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnList2PositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents bnList2MoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnList2MoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pnlNotes As System.Windows.Forms.Panel

    ''' <summary>
    ''' Creates the case screen's controls: the banner and tool strips across the top, the case list
    ''' grid, the case tabs (one tab per screen control, keyed by the control's type name, each page
    ''' holding the panel that the control is placed in) and the image panel on the right.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ultraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.ultraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlBondsControl = New System.Windows.Forms.Panel()
        Me.cmsTreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddPlaintiff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddDefendant = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlDocketGrid = New System.Windows.Forms.Panel()
        Me.pnlGridFeesControl = New System.Windows.Forms.Panel()
        Me.bsList = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlListGrid = New System.Windows.Forms.Panel()
        Me.fgList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.label4 = New System.Windows.Forms.Label()
        Me.lblDefenseAttorney = New System.Windows.Forms.Label()
        Me.lblStatusDate = New System.Windows.Forms.Label()
        Me.lblLabelStatusDate = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblLabelStatus = New System.Windows.Forms.Label()
        Me.lblLabelSAONumber = New System.Windows.Forms.Label()
        Me.lblLabelStyle = New System.Windows.Forms.Label()
        Me.lblLabelDivision = New System.Windows.Forms.Label()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.splGeneralSummary = New System.Windows.Forms.Splitter()
        Me.pnlGeneralLeft = New System.Windows.Forms.Panel()
        Me.splGeneralLeftPartiesEvents = New System.Windows.Forms.Splitter()
        Me.splGeneralLeftEventsHistory = New System.Windows.Forms.Splitter()
        Me.splGeneralCenter = New System.Windows.Forms.Splitter()
        Me.splGeneralChargesDockets = New System.Windows.Forms.Splitter()
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tipUNC = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlChargesControl2 = New System.Windows.Forms.Panel()
        Me.pnlCharges = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlChargesControl = New System.Windows.Forms.Panel()
        Me.FlashTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlCaseTasks = New System.Windows.Forms.Panel()
        Me.pnlPaymentPlan = New System.Windows.Forms.Panel()
        Me.pnlRegistry = New System.Windows.Forms.Panel()
        Me.pnlCivilDisposition = New System.Windows.Forms.Panel()
        Me.pnlCaseParties = New System.Windows.Forms.Panel()
        Me.bnList2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnList2CountItem = New System.Windows.Forms.ToolStripLabel()
        Me.bnList2MoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.bnList2MovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.bnList2PositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.bnList2MoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.bnList2MoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.pnlNotes = New System.Windows.Forms.Panel()
        Me.pnlAppeal = New System.Windows.Forms.Panel()
        Me.pnlDivorce = New System.Windows.Forms.Panel()
        Me.pnlForeclosure = New System.Windows.Forms.Panel()
        Me.pnlAppeals = New System.Windows.Forms.Panel()
        Me.pnlCasePetitions = New System.Windows.Forms.Panel()
        Me.fgAlerts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pvlEvidence = New System.Windows.Forms.Panel()
        Me.pnlImageControl = New System.Windows.Forms.Panel()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.pnlCaseMotions = New System.Windows.Forms.Panel()
        Me.pnlCasePartiesHistory = New System.Windows.Forms.Panel()
        Me.pnlMarriage = New System.Windows.Forms.Panel()
        Me.pnlGarnishment = New System.Windows.Forms.Panel()
        Me.pnlHolder = New System.Windows.Forms.Panel()
        Me.pnlProbationOfficerMaintenance = New System.Windows.Forms.Panel()
        Me.pnlProbationPartyMaintenance = New System.Windows.Forms.Panel()
        Me.pnlProbationParentCaseInfo = New System.Windows.Forms.Panel()
        Me.pnlProbationPSI = New System.Windows.Forms.Panel()
        Me.pnlCaseHoldingAccounts = New System.Windows.Forms.Panel()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.splImageControl = New System.Windows.Forms.Splitter()
        Me.utbTCATS = New System.Windows.Forms.ToolStrip()
        Me.lblTCATSError = New System.Windows.Forms.ToolStripLabel()
        Me.utbInterpreter = New System.Windows.Forms.ToolStrip()
        Me.lblInterpreterNeeded = New System.Windows.Forms.ToolStripLabel()
        Me.utbPartyAlert = New System.Windows.Forms.ToolStrip()
        Me.lblPartyAlerts = New System.Windows.Forms.ToolStripLabel()
        Me.utbActiveProcess = New System.Windows.Forms.ToolStrip()
        Me.lblActiveProcess = New System.Windows.Forms.ToolStripLabel()
        Me.utbOtherActiveProcess = New System.Windows.Forms.ToolStrip()
        Me.lblOtherActiveProcess = New System.Windows.Forms.ToolStripLabel()
        Me.utbConfidentialAddress = New System.Windows.Forms.ToolStrip()
        Me.lblConfidentialAddress = New System.Windows.Forms.ToolStripLabel()
        Me.utbPartyDispositionAlert = New System.Windows.Forms.ToolStrip()
        Me.lblPartyDispositionAlert = New System.Windows.Forms.ToolStripLabel()
        Me.utbJuvenile = New System.Windows.Forms.ToolStrip()
        Me.lblJuvenile = New System.Windows.Forms.ToolStripLabel()
        Me.utbCaseSecurity = New System.Windows.Forms.ToolStrip()
        Me.lblHiddenFromWeb = New System.Windows.Forms.ToolStripLabel()
        Me.utbRedactionNeeded = New System.Windows.Forms.ToolStrip()
        Me.lblRedactionNeeded = New System.Windows.Forms.ToolStripLabel()
        Me.utbMultipleCases = New System.Windows.Forms.ToolStrip()
        Me.lblMultipleCases = New System.Windows.Forms.ToolStripLabel()
        Me.utbCaseSealed = New System.Windows.Forms.ToolStrip()
        Me.lblCaseSealed = New System.Windows.Forms.ToolStripLabel()
        Me.lblCaseExpunged = New System.Windows.Forms.ToolStripLabel()
        Me.utbMainToolbar = New System.Windows.Forms.ToolStrip()
        Me.btnNewCase = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenCase = New System.Windows.Forms.ToolStripButton()
        Me.mnuTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnDeleteCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditCaseNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddCodefendants = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFlagForRedaction = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTransferFees = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditRetentionDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRelateCases = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnViewJailData = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnResendToTCATS = New System.Windows.Forms.ToolStripButton()
        Me.mnuRemoveFromTCATS = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnRemoveCitationUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemoveDispositionUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemoveD6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCaseSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEditDefendant = New System.Windows.Forms.ToolStripButton()
        Me.btnRelatedCases = New System.Windows.Forms.ToolStripButton()
        Me.btnCaseHistory = New System.Windows.Forms.ToolStripButton()
        Me.btnGeneralNotes = New System.Windows.Forms.ToolStripButton()
        Me.btnViewAdditionalFields = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCaseAlerts = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnAddCaseAlert = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPendingDocuments = New System.Windows.Forms.ToolStripButton()
        Me.btnShowWaitingFinalize = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAppealCase = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCashier = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblJudgeName = New System.Windows.Forms.ToolStripLabel()
        Me.tsCaseSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCaseSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCaseFileLocation = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPreviousCase = New System.Windows.Forms.ToolStripButton()
        Me.btnNextCase = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTCATSFlags = New System.Windows.Forms.ToolStripLabel()
        Me.utbCourtDocket = New System.Windows.Forms.ToolStrip()
        Me.btnSelectEvent = New System.Windows.Forms.ToolStripButton()
        Me.btnAddSpecialEvent = New System.Windows.Forms.ToolStripButton()
        Me.btnAddCase = New System.Windows.Forms.ToolStripButton()
        Me.btnRemoveCase = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnMultiEdit = New System.Windows.Forms.ToolStripButton()
        Me.btnPendingDocuments2 = New System.Windows.Forms.ToolStripButton()
        Me.btnShowWaitingFinalize2 = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnJudge = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblEventDate = New System.Windows.Forms.ToolStripLabel()
        Me.tsCourtDocketSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblEventType = New System.Windows.Forms.ToolStripLabel()
        Me.tsCourtDocketSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCaseHistory2 = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblClerks = New System.Windows.Forms.ToolStripLabel()
        Me.btnPrimaryClerk = New System.Windows.Forms.ToolStripButton()
        Me.btnSecondaryClerk = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPleaForm = New System.Windows.Forms.ToolStripButton()
        Me.btnIndigentStatusForm = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBatchPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuListActions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnRefreshDocket = New System.Windows.Forms.ToolStripButton()
        Me.mnuListOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnExportList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.utbList = New System.Windows.Forms.ToolStrip()
        Me.btnList = New System.Windows.Forms.ToolStripButton()
        Me.btnAddCaseToList = New System.Windows.Forms.ToolStripButton()
        Me.btnRemoveCase2 = New System.Windows.Forms.ToolStripButton()
        Me.btnEditSourceTable = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseListSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPendingDocuments3 = New System.Windows.Forms.ToolStripButton()
        Me.btnShowWaitingFinalize3 = New System.Windows.Forms.ToolStripButton()
        Me.tsCaseListSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuListActions2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuRemoveFromTCATS2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnRemoveCitationUpdate2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemoveDispositionUpdate2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemoveD62 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCaseListSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblImportPaymentAmount = New System.Windows.Forms.ToolStripLabel()
        Me.tsCaseListSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTCATSFlags2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsCaseListSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblListName = New System.Windows.Forms.ToolStripLabel()
        Me.tsCaseListSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExportList2 = New System.Windows.Forms.ToolStripButton()
        Me.mnuListOptions2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnExportList3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintList2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSelectAll2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInvertSelection2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCaseListSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblExecuteStatus = New System.Windows.Forms.ToolStripLabel()
        Me.cboExecuteStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.lblFrom = New System.Windows.Forms.ToolStripLabel()
        Me.btnFromDate = New System.Windows.Forms.ToolStripButton()
        Me.lblTo = New System.Windows.Forms.ToolStripLabel()
        Me.btnToDate = New System.Windows.Forms.ToolStripButton()
        Me.btnDetails = New System.Windows.Forms.ToolStripButton()
        Me.btnInCourt = New System.Windows.Forms.ToolStripButton()
        Me.pnl_utbMainToolbar = New System.Windows.Forms.Panel()
        Me.pnl_utbCaseSealed_base = New System.Windows.Forms.Panel()
        Me.pnl_utbMultipleCases = New System.Windows.Forms.Panel()
        Me.pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded = New System.Windows.Forms.Panel()
        Me.pnl_utbPartyDisposotionAlerts = New System.Windows.Forms.Panel()
        Me.pnl_utbActiveProcess_utbConfidentialAddress = New System.Windows.Forms.Panel()
        Me.pnl_utbInterpreter_utbPartyAlert = New System.Windows.Forms.Panel()
        Me.pnl_utbTCATSErrors = New System.Windows.Forms.Panel()
        Me.pnl_bnList2 = New System.Windows.Forms.Panel()
        Me.pnl_utbList = New System.Windows.Forms.Panel()
        Me.pnl_utbCourtDocket = New System.Windows.Forms.Panel()
        Me.pnl_utbOtherActiveProcess = New System.Windows.Forms.Panel()
        Me.btnDistrict_Case = New System.Windows.Forms.ToolStripButton()
        Me.btnAcceptPendingCase = New System.Windows.Forms.ToolStripButton()
        Me.btnD6CasesInList2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFailedToCompleteSchool2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCreatePaymentPlan2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendAllToCollections2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPostTransactionsInList2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAutoPostTransactionsInList2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenTransaction2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReapplyToCase2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnD6CasesInList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFailedToCompleteSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendCitationsToTCATS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCreatePaymentPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendSelectedCitationsToTCATS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUnApproveSelectedCitations = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendAllToCollections = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPostTransactionsInList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAutoPostTransactionsInList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenTransaction = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReapplyToCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendCitationsToTCATS2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendSelectedCitationsToTCATS2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUnApproveSelectedCitations2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditPresentTimes = New System.Windows.Forms.ToolStripButton()
        Me.tsCourtDocketSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlSealedLeft = New System.Windows.Forms.Panel()
        Me.pnl_utbCaseSealed = New System.Windows.Forms.Panel()
        Me.btnImportOfficerSchedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlGridSearch = New System.Windows.Forms.Panel()
        Me.btnAddStatuteFees = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnManageReopens = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCompleteVORRequests = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCompleteVORRequests2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditParticipants = New System.Windows.Forms.ToolStripButton()
        Me.btnAcceptRegistration = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRejectRegistration = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAcceptRegistration2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRejectRegistration2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRecorder = New System.Windows.Forms.ToolStripButton()
        Me.pnlCaseExports = New System.Windows.Forms.Panel()
        Me.pnlForeclosureRedemption = New System.Windows.Forms.Panel()
        Me.pnlForeclosureParcel = New System.Windows.Forms.Panel()
        Me.pnlForeclosureCure = New System.Windows.Forms.Panel()
        Me.pnlCaseEmails = New System.Windows.Forms.Panel()
        Me.pnlNotifications = New System.Windows.Forms.Panel()
        Me.btnUnlockCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraTabPageControl31 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl30 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl29 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl28 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl27 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl26 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.splGrids = New Infragistics.Win.Misc.UltraSplitter()
        Me.UltraTabPageControl25 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl24 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl23 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl22 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl21 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbImageControl = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraTabPageControl20 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl19 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl18 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl17 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl16 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl15 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.utcRightSideSharedPage = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.utcRightSide = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabPageControl14 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlCasePrograms = New System.Windows.Forms.Panel()
        Me.pnlSupremecourtReport = New System.Windows.Forms.Panel()
        Me.btnSendPendingEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCancelPendingEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendPendingNotification = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCancelPendingNotification = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraTabPageControl33 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl34 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlUniformCaseReporting = New System.Windows.Forms.Panel()
        Me.btnRefreshCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblCaseConfidential = New System.Windows.Forms.ToolStripLabel()
        Me.btnFinalizeDocument = New System.Windows.Forms.ToolStripButton()
        Me.btnOtherImages = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExportToExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExportImages = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnl_utbActiveCaseUsers = New System.Windows.Forms.Panel()
        Me.utbActiveCaseUsers = New System.Windows.Forms.ToolStrip()
        Me.lblActiveCaseUsers = New System.Windows.Forms.ToolStripLabel()
        Me.OtherUsersTimer = New System.Windows.Forms.Timer(Me.components)
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ugbCharges = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ugbCaseHistory = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ugbEvents = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ugbParties = New Infragistics.Win.Misc.UltraGroupBox()
        Me.tabGeneral = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlDockets = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.utcCase = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabPageControl32 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1"
        Me.ultraTabPageControl2.Name = "ultraTabPageControl2"
        Me.pnlBondsControl.Name = "pnlBondsControl"
        Me.cmsTreeView.Name = "cmsTreeView"
        Me.mnuAddPlaintiff.Name = "mnuAddPlaintiff"
        Me.mnuAddDefendant.Name = "mnuAddDefendant"
        Me.pnlDocketGrid.Name = "pnlDocketGrid"
        Me.pnlGridFeesControl.Name = "pnlGridFeesControl"
        Me.pnlListGrid.Name = "pnlListGrid"
        Me.fgList.Name = "fgList"
        Me.pnlHeader.Name = "pnlHeader"
        Me.label4.Name = "label4"
        Me.lblDefenseAttorney.Name = "lblDefenseAttorney"
        Me.lblStatusDate.Name = "lblStatusDate"
        Me.lblLabelStatusDate.Name = "lblLabelStatusDate"
        Me.Button1.Name = "Button1"
        Me.lblLabelStatus.Name = "lblLabelStatus"
        Me.lblLabelSAONumber.Name = "lblLabelSAONumber"
        Me.lblLabelStyle.Name = "lblLabelStyle"
        Me.lblLabelDivision.Name = "lblLabelDivision"
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.splGeneralSummary.Name = "splGeneralSummary"
        Me.pnlGeneralLeft.Name = "pnlGeneralLeft"
        Me.splGeneralLeftPartiesEvents.Name = "splGeneralLeftPartiesEvents"
        Me.splGeneralLeftEventsHistory.Name = "splGeneralLeftEventsHistory"
        Me.splGeneralCenter.Name = "splGeneralCenter"
        Me.splGeneralChargesDockets.Name = "splGeneralChargesDockets"
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        Me.pnlChargesControl2.Name = "pnlChargesControl2"
        Me.pnlCharges.Name = "pnlCharges"
        Me.pnlChargesControl.Name = "pnlChargesControl"
        Me.pnlCaseTasks.Name = "pnlCaseTasks"
        Me.pnlPaymentPlan.Name = "pnlPaymentPlan"
        Me.pnlRegistry.Name = "pnlRegistry"
        Me.pnlCivilDisposition.Name = "pnlCivilDisposition"
        Me.pnlCaseParties.Name = "pnlCaseParties"
        Me.bnList2.Name = "bnList2"
        Me.bnList2CountItem.Name = "bnList2CountItem"
        Me.bnList2MoveFirstItem.Name = "bnList2MoveFirstItem"
        Me.bnList2MovePreviousItem.Name = "bnList2MovePreviousItem"
        Me.bnList2PositionItem.Name = "bnList2PositionItem"
        Me.bnList2MoveNextItem.Name = "bnList2MoveNextItem"
        Me.bnList2MoveLastItem.Name = "bnList2MoveLastItem"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlAppeal.Name = "pnlAppeal"
        Me.pnlDivorce.Name = "pnlDivorce"
        Me.pnlForeclosure.Name = "pnlForeclosure"
        Me.pnlAppeals.Name = "pnlAppeals"
        Me.pnlCasePetitions.Name = "pnlCasePetitions"
        Me.fgAlerts.Name = "fgAlerts"
        Me.pvlEvidence.Name = "pvlEvidence"
        Me.pnlImageControl.Name = "pnlImageControl"
        Me.pnlData.Name = "pnlData"
        Me.pnlCaseMotions.Name = "pnlCaseMotions"
        Me.pnlCasePartiesHistory.Name = "pnlCasePartiesHistory"
        Me.pnlMarriage.Name = "pnlMarriage"
        Me.pnlGarnishment.Name = "pnlGarnishment"
        Me.pnlHolder.Name = "pnlHolder"
        Me.pnlProbationOfficerMaintenance.Name = "pnlProbationOfficerMaintenance"
        Me.pnlProbationPartyMaintenance.Name = "pnlProbationPartyMaintenance"
        Me.pnlProbationParentCaseInfo.Name = "pnlProbationParentCaseInfo"
        Me.pnlProbationPSI.Name = "pnlProbationPSI"
        Me.pnlCaseHoldingAccounts.Name = "pnlCaseHoldingAccounts"
        Me.pnlBase.Name = "pnlBase"
        Me.splImageControl.Name = "splImageControl"
        Me.utbTCATS.Name = "utbTCATS"
        Me.lblTCATSError.Name = "lblTCATSError"
        Me.utbInterpreter.Name = "utbInterpreter"
        Me.lblInterpreterNeeded.Name = "lblInterpreterNeeded"
        Me.utbPartyAlert.Name = "utbPartyAlert"
        Me.lblPartyAlerts.Name = "lblPartyAlerts"
        Me.utbActiveProcess.Name = "utbActiveProcess"
        Me.lblActiveProcess.Name = "lblActiveProcess"
        Me.utbOtherActiveProcess.Name = "utbOtherActiveProcess"
        Me.lblOtherActiveProcess.Name = "lblOtherActiveProcess"
        Me.utbConfidentialAddress.Name = "utbConfidentialAddress"
        Me.lblConfidentialAddress.Name = "lblConfidentialAddress"
        Me.utbPartyDispositionAlert.Name = "utbPartyDispositionAlert"
        Me.lblPartyDispositionAlert.Name = "lblPartyDispositionAlert"
        Me.utbJuvenile.Name = "utbJuvenile"
        Me.lblJuvenile.Name = "lblJuvenile"
        Me.utbCaseSecurity.Name = "utbCaseSecurity"
        Me.lblHiddenFromWeb.Name = "lblHiddenFromWeb"
        Me.utbRedactionNeeded.Name = "utbRedactionNeeded"
        Me.lblRedactionNeeded.Name = "lblRedactionNeeded"
        Me.utbMultipleCases.Name = "utbMultipleCases"
        Me.lblMultipleCases.Name = "lblMultipleCases"
        Me.utbCaseSealed.Name = "utbCaseSealed"
        Me.lblCaseSealed.Name = "lblCaseSealed"
        Me.lblCaseExpunged.Name = "lblCaseExpunged"
        Me.utbMainToolbar.Name = "utbMainToolbar"
        Me.btnNewCase.Name = "btnNewCase"
        Me.btnOpenCase.Name = "btnOpenCase"
        Me.mnuTools.Name = "mnuTools"
        Me.btnDeleteCase.Name = "btnDeleteCase"
        Me.btnEditCaseNumber.Name = "btnEditCaseNumber"
        Me.btnAddCodefendants.Name = "btnAddCodefendants"
        Me.btnFlagForRedaction.Name = "btnFlagForRedaction"
        Me.btnTransferFees.Name = "btnTransferFees"
        Me.btnEditRetentionDate.Name = "btnEditRetentionDate"
        Me.btnRelateCases.Name = "btnRelateCases"
        Me.btnViewJailData.Name = "btnViewJailData"
        Me.btnResendToTCATS.Name = "btnResendToTCATS"
        Me.mnuRemoveFromTCATS.Name = "mnuRemoveFromTCATS"
        Me.btnRemoveCitationUpdate.Name = "btnRemoveCitationUpdate"
        Me.btnRemoveDispositionUpdate.Name = "btnRemoveDispositionUpdate"
        Me.btnRemoveD6.Name = "btnRemoveD6"
        Me.tsCaseSeparator1.Name = "tsCaseSeparator1"
        Me.btnEditDefendant.Name = "btnEditDefendant"
        Me.btnRelatedCases.Name = "btnRelatedCases"
        Me.btnCaseHistory.Name = "btnCaseHistory"
        Me.btnGeneralNotes.Name = "btnGeneralNotes"
        Me.btnViewAdditionalFields.Name = "btnViewAdditionalFields"
        Me.tsCaseSeparator2.Name = "tsCaseSeparator2"
        Me.btnCaseAlerts.Name = "btnCaseAlerts"
        Me.btnAddCaseAlert.Name = "btnAddCaseAlert"
        Me.tsCaseSeparator3.Name = "tsCaseSeparator3"
        Me.btnPendingDocuments.Name = "btnPendingDocuments"
        Me.btnShowWaitingFinalize.Name = "btnShowWaitingFinalize"
        Me.tsCaseSeparator4.Name = "tsCaseSeparator4"
        Me.btnAppealCase.Name = "btnAppealCase"
        Me.tsCaseSeparator5.Name = "tsCaseSeparator5"
        Me.btnCashier.Name = "btnCashier"
        Me.tsCaseSeparator6.Name = "tsCaseSeparator6"
        Me.lblJudgeName.Name = "lblJudgeName"
        Me.tsCaseSeparator7.Name = "tsCaseSeparator7"
        Me.tsCaseSeparator8.Name = "tsCaseSeparator8"
        Me.btnCaseFileLocation.Name = "btnCaseFileLocation"
        Me.tsCaseSeparator9.Name = "tsCaseSeparator9"
        Me.btnPreviousCase.Name = "btnPreviousCase"
        Me.btnNextCase.Name = "btnNextCase"
        Me.tsCaseSeparator10.Name = "tsCaseSeparator10"
        Me.lblTCATSFlags.Name = "lblTCATSFlags"
        Me.utbCourtDocket.Name = "utbCourtDocket"
        Me.btnSelectEvent.Name = "btnSelectEvent"
        Me.btnAddSpecialEvent.Name = "btnAddSpecialEvent"
        Me.btnAddCase.Name = "btnAddCase"
        Me.btnRemoveCase.Name = "btnRemoveCase"
        Me.tsCourtDocketSeparator1.Name = "tsCourtDocketSeparator1"
        Me.btnMultiEdit.Name = "btnMultiEdit"
        Me.btnPendingDocuments2.Name = "btnPendingDocuments2"
        Me.btnShowWaitingFinalize2.Name = "btnShowWaitingFinalize2"
        Me.tsCourtDocketSeparator3.Name = "tsCourtDocketSeparator3"
        Me.btnJudge.Name = "btnJudge"
        Me.tsCourtDocketSeparator4.Name = "tsCourtDocketSeparator4"
        Me.lblEventDate.Name = "lblEventDate"
        Me.tsCourtDocketSeparator5.Name = "tsCourtDocketSeparator5"
        Me.lblEventType.Name = "lblEventType"
        Me.tsCourtDocketSeparator6.Name = "tsCourtDocketSeparator6"
        Me.btnCaseHistory2.Name = "btnCaseHistory2"
        Me.tsCourtDocketSeparator7.Name = "tsCourtDocketSeparator7"
        Me.lblClerks.Name = "lblClerks"
        Me.btnPrimaryClerk.Name = "btnPrimaryClerk"
        Me.btnSecondaryClerk.Name = "btnSecondaryClerk"
        Me.tsCourtDocketSeparator8.Name = "tsCourtDocketSeparator8"
        Me.btnPleaForm.Name = "btnPleaForm"
        Me.btnIndigentStatusForm.Name = "btnIndigentStatusForm"
        Me.tsCourtDocketSeparator9.Name = "tsCourtDocketSeparator9"
        Me.mnuBatchPrint.Name = "mnuBatchPrint"
        Me.mnuListActions.Name = "mnuListActions"
        Me.btnRefreshDocket.Name = "btnRefreshDocket"
        Me.mnuListOptions.Name = "mnuListOptions"
        Me.btnExportList.Name = "btnExportList"
        Me.btnPrintList.Name = "btnPrintList"
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnInvertSelection.Name = "btnInvertSelection"
        Me.utbList.Name = "utbList"
        Me.btnList.Name = "btnList"
        Me.btnAddCaseToList.Name = "btnAddCaseToList"
        Me.btnRemoveCase2.Name = "btnRemoveCase2"
        Me.btnEditSourceTable.Name = "btnEditSourceTable"
        Me.tsCaseListSeparator1.Name = "tsCaseListSeparator1"
        Me.btnPendingDocuments3.Name = "btnPendingDocuments3"
        Me.btnShowWaitingFinalize3.Name = "btnShowWaitingFinalize3"
        Me.tsCaseListSeparator2.Name = "tsCaseListSeparator2"
        Me.mnuListActions2.Name = "mnuListActions2"
        Me.mnuRemoveFromTCATS2.Name = "mnuRemoveFromTCATS2"
        Me.btnRemoveCitationUpdate2.Name = "btnRemoveCitationUpdate2"
        Me.btnRemoveDispositionUpdate2.Name = "btnRemoveDispositionUpdate2"
        Me.btnRemoveD62.Name = "btnRemoveD62"
        Me.tsCaseListSeparator3.Name = "tsCaseListSeparator3"
        Me.lblImportPaymentAmount.Name = "lblImportPaymentAmount"
        Me.tsCaseListSeparator4.Name = "tsCaseListSeparator4"
        Me.lblTCATSFlags2.Name = "lblTCATSFlags2"
        Me.tsCaseListSeparator5.Name = "tsCaseListSeparator5"
        Me.lblListName.Name = "lblListName"
        Me.tsCaseListSeparator6.Name = "tsCaseListSeparator6"
        Me.btnExportList2.Name = "btnExportList2"
        Me.mnuListOptions2.Name = "mnuListOptions2"
        Me.btnExportList3.Name = "btnExportList3"
        Me.btnPrintList2.Name = "btnPrintList2"
        Me.btnSelectAll2.Name = "btnSelectAll2"
        Me.btnInvertSelection2.Name = "btnInvertSelection2"
        Me.tsCaseListSeparator8.Name = "tsCaseListSeparator8"
        Me.lblExecuteStatus.Name = "lblExecuteStatus"
        Me.cboExecuteStatus.Name = "cboExecuteStatus"
        Me.lblFrom.Name = "lblFrom"
        Me.btnFromDate.Name = "btnFromDate"
        Me.lblTo.Name = "lblTo"
        Me.btnToDate.Name = "btnToDate"
        Me.btnDetails.Name = "btnDetails"
        Me.btnInCourt.Name = "btnInCourt"
        Me.pnl_utbMainToolbar.Name = "pnl_utbMainToolbar"
        Me.pnl_utbCaseSealed_base.Name = "pnl_utbCaseSealed_base"
        Me.pnl_utbMultipleCases.Name = "pnl_utbMultipleCases"
        Me.pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Name = "pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded"
        Me.pnl_utbPartyDisposotionAlerts.Name = "pnl_utbPartyDisposotionAlerts"
        Me.pnl_utbActiveProcess_utbConfidentialAddress.Name = "pnl_utbActiveProcess_utbConfidentialAddress"
        Me.pnl_utbInterpreter_utbPartyAlert.Name = "pnl_utbInterpreter_utbPartyAlert"
        Me.pnl_utbTCATSErrors.Name = "pnl_utbTCATSErrors"
        Me.pnl_bnList2.Name = "pnl_bnList2"
        Me.pnl_utbList.Name = "pnl_utbList"
        Me.pnl_utbCourtDocket.Name = "pnl_utbCourtDocket"
        Me.pnl_utbOtherActiveProcess.Name = "pnl_utbOtherActiveProcess"
        Me.btnDistrict_Case.Name = "btnDistrict_Case"
        Me.btnAcceptPendingCase.Name = "btnAcceptPendingCase"
        Me.btnD6CasesInList2.Name = "btnD6CasesInList2"
        Me.btnFailedToCompleteSchool2.Name = "btnFailedToCompleteSchool2"
        Me.btnCreatePaymentPlan2.Name = "btnCreatePaymentPlan2"
        Me.btnSendAllToCollections2.Name = "btnSendAllToCollections2"
        Me.btnPostTransactionsInList2.Name = "btnPostTransactionsInList2"
        Me.btnAutoPostTransactionsInList2.Name = "btnAutoPostTransactionsInList2"
        Me.btnOpenTransaction2.Name = "btnOpenTransaction2"
        Me.btnReapplyToCase2.Name = "btnReapplyToCase2"
        Me.btnD6CasesInList.Name = "btnD6CasesInList"
        Me.btnFailedToCompleteSchool.Name = "btnFailedToCompleteSchool"
        Me.btnSendCitationsToTCATS.Name = "btnSendCitationsToTCATS"
        Me.btnCreatePaymentPlan.Name = "btnCreatePaymentPlan"
        Me.btnSendSelectedCitationsToTCATS.Name = "btnSendSelectedCitationsToTCATS"
        Me.btnUnApproveSelectedCitations.Name = "btnUnApproveSelectedCitations"
        Me.btnSendAllToCollections.Name = "btnSendAllToCollections"
        Me.btnPostTransactionsInList.Name = "btnPostTransactionsInList"
        Me.btnAutoPostTransactionsInList.Name = "btnAutoPostTransactionsInList"
        Me.btnOpenTransaction.Name = "btnOpenTransaction"
        Me.btnReapplyToCase.Name = "btnReapplyToCase"
        Me.btnSendCitationsToTCATS2.Name = "btnSendCitationsToTCATS2"
        Me.btnSendSelectedCitationsToTCATS2.Name = "btnSendSelectedCitationsToTCATS2"
        Me.btnUnApproveSelectedCitations2.Name = "btnUnApproveSelectedCitations2"
        Me.btnEditPresentTimes.Name = "btnEditPresentTimes"
        Me.tsCourtDocketSeparator2.Name = "tsCourtDocketSeparator2"
        Me.pnlSealedLeft.Name = "pnlSealedLeft"
        Me.pnl_utbCaseSealed.Name = "pnl_utbCaseSealed"
        Me.btnImportOfficerSchedule.Name = "btnImportOfficerSchedule"
        Me.pnlGridSearch.Name = "pnlGridSearch"
        Me.btnAddStatuteFees.Name = "btnAddStatuteFees"
        Me.btnManageReopens.Name = "btnManageReopens"
        Me.btnCompleteVORRequests.Name = "btnCompleteVORRequests"
        Me.btnCompleteVORRequests2.Name = "btnCompleteVORRequests2"
        Me.btnEditParticipants.Name = "btnEditParticipants"
        Me.btnAcceptRegistration.Name = "btnAcceptRegistration"
        Me.btnRejectRegistration.Name = "btnRejectRegistration"
        Me.btnAcceptRegistration2.Name = "btnAcceptRegistration2"
        Me.btnRejectRegistration2.Name = "btnRejectRegistration2"
        Me.btnRecorder.Name = "btnRecorder"
        Me.pnlCaseExports.Name = "pnlCaseExports"
        Me.pnlForeclosureRedemption.Name = "pnlForeclosureRedemption"
        Me.pnlForeclosureParcel.Name = "pnlForeclosureParcel"
        Me.pnlForeclosureCure.Name = "pnlForeclosureCure"
        Me.pnlCaseEmails.Name = "pnlCaseEmails"
        Me.pnlNotifications.Name = "pnlNotifications"
        Me.btnUnlockCase.Name = "btnUnlockCase"
        Me.UltraTabPageControl31.Name = "UltraTabPageControl31"
        Me.UltraTabPageControl30.Name = "UltraTabPageControl30"
        Me.UltraTabPageControl29.Name = "UltraTabPageControl29"
        Me.UltraTabPageControl28.Name = "UltraTabPageControl28"
        Me.UltraTabPageControl27.Name = "UltraTabPageControl27"
        Me.UltraTabPageControl26.Name = "UltraTabPageControl26"
        Me.splGrids.Name = "splGrids"
        Me.UltraTabPageControl25.Name = "UltraTabPageControl25"
        Me.UltraTabPageControl24.Name = "UltraTabPageControl24"
        Me.UltraTabPageControl23.Name = "UltraTabPageControl23"
        Me.UltraTabPageControl22.Name = "UltraTabPageControl22"
        Me.UltraTabPageControl21.Name = "UltraTabPageControl21"
        Me.ugbImageControl.Name = "ugbImageControl"
        Me.UltraTabPageControl20.Name = "UltraTabPageControl20"
        Me.UltraTabPageControl19.Name = "UltraTabPageControl19"
        Me.UltraTabPageControl18.Name = "UltraTabPageControl18"
        Me.UltraTabPageControl17.Name = "UltraTabPageControl17"
        Me.UltraTabPageControl16.Name = "UltraTabPageControl16"
        Me.UltraTabPageControl15.Name = "UltraTabPageControl15"
        Me.utcRightSideSharedPage.Name = "utcRightSideSharedPage"
        Me.utcRightSide.Name = "utcRightSide"
        Me.UltraTabPageControl14.Name = "UltraTabPageControl14"
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.pnlCasePrograms.Name = "pnlCasePrograms"
        Me.pnlSupremecourtReport.Name = "pnlSupremecourtReport"
        Me.btnSendPendingEmail.Name = "btnSendPendingEmail"
        Me.btnCancelPendingEmail.Name = "btnCancelPendingEmail"
        Me.btnSendPendingNotification.Name = "btnSendPendingNotification"
        Me.btnCancelPendingNotification.Name = "btnCancelPendingNotification"
        Me.UltraTabPageControl33.Name = "UltraTabPageControl33"
        Me.UltraTabPageControl34.Name = "UltraTabPageControl34"
        Me.pnlUniformCaseReporting.Name = "pnlUniformCaseReporting"
        Me.btnRefreshCase.Name = "btnRefreshCase"
        Me.lblCaseConfidential.Name = "lblCaseConfidential"
        Me.btnFinalizeDocument.Name = "btnFinalizeDocument"
        Me.btnOtherImages.Name = "btnOtherImages"
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportImages.Name = "btnExportImages"
        Me.pnl_utbActiveCaseUsers.Name = "pnl_utbActiveCaseUsers"
        Me.utbActiveCaseUsers.Name = "utbActiveCaseUsers"
        Me.lblActiveCaseUsers.Name = "lblActiveCaseUsers"
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.ugbCharges.Name = "ugbCharges"
        Me.ugbCaseHistory.Name = "ugbCaseHistory"
        Me.ugbEvents.Name = "ugbEvents"
        Me.ugbParties.Name = "ugbParties"
        Me.tabGeneral.Name = "tabGeneral"
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.pnlDockets.Name = "pnlDockets"
        Me.utcCase.Name = "utcCase"
        Me.UltraTabPageControl32.Name = "UltraTabPageControl32"
        Me.mnuAddPlaintiff.Text = "Add Plaintiff"
        Me.mnuAddDefendant.Text = "Add Defendant"
        Me.ToolStripLabel1.Text = "Case:"
        Me.lblTCATSError.Text = "TCATS Error"
        Me.lblInterpreterNeeded.Text = "Interpreter Needed"
        Me.lblPartyAlerts.Text = "Party Alerts"
        Me.lblActiveProcess.Text = "Active Process"
        Me.lblOtherActiveProcess.Text = "Other Active Process"
        Me.lblConfidentialAddress.Text = "Confidential Address"
        Me.lblPartyDispositionAlert.Text = "Party Disposition Alert"
        Me.lblJuvenile.Text = "Juvenile"
        Me.lblHiddenFromWeb.Text = "Hidden From Web"
        Me.lblRedactionNeeded.Text = "Redaction Needed"
        Me.lblMultipleCases.Text = "Multiple Cases"
        Me.lblCaseSealed.Text = "Case Sealed"
        Me.lblCaseExpunged.Text = "Case Expunged"
        Me.btnNewCase.Text = "New Case"
        Me.btnOpenCase.Text = "Open Case"
        Me.mnuTools.Text = "Tools"
        Me.btnDeleteCase.Text = "Delete Case"
        Me.btnEditCaseNumber.Text = "Edit Case Number"
        Me.btnAddCodefendants.Text = "Add Codefendants"
        Me.btnFlagForRedaction.Text = "Flag For Redaction"
        Me.btnTransferFees.Text = "Transfer Fees"
        Me.btnEditRetentionDate.Text = "Edit Retention Date"
        Me.btnRelateCases.Text = "Relate Cases"
        Me.btnViewJailData.Text = "View Jail Data"
        Me.btnResendToTCATS.Text = "Resend To TCATS"
        Me.mnuRemoveFromTCATS.Text = "Remove From TCATS"
        Me.btnRemoveCitationUpdate.Text = "Remove Citation Update"
        Me.btnRemoveDispositionUpdate.Text = "Remove Disposition Update"
        Me.btnRemoveD6.Text = "Remove D"
        Me.btnEditDefendant.Text = "Edit Defendant"
        Me.btnRelatedCases.Text = "Related Cases"
        Me.btnCaseHistory.Text = "Case History"
        Me.btnGeneralNotes.Text = "General Notes"
        Me.btnViewAdditionalFields.Text = "View Additional Fields"
        Me.btnCaseAlerts.Text = "Case Alerts"
        Me.btnAddCaseAlert.Text = "Add Case Alert"
        Me.btnPendingDocuments.Text = "Pending Documents"
        Me.btnShowWaitingFinalize.Text = "Show Waiting Finalize"
        Me.btnAppealCase.Text = "Appeal Case"
        Me.btnCashier.Text = "Cashier"
        Me.lblJudgeName.Text = "Judge Name"
        Me.btnCaseFileLocation.Text = "Case File Location"
        Me.btnPreviousCase.Text = "Previous Case"
        Me.btnNextCase.Text = "Next Case"
        Me.lblTCATSFlags.Text = "TCATS Flags"
        Me.btnSelectEvent.Text = "Select Event"
        Me.btnAddSpecialEvent.Text = "Add Special Event"
        Me.btnAddCase.Text = "Add Case"
        Me.btnRemoveCase.Text = "Remove Case"
        Me.btnMultiEdit.Text = "Multi Edit"
        Me.btnPendingDocuments2.Text = "Pending Documents"
        Me.btnShowWaitingFinalize2.Text = "Show Waiting Finalize"
        Me.btnJudge.Text = "Judge"
        Me.lblEventDate.Text = "Event Date"
        Me.lblEventType.Text = "Event Type"
        Me.btnCaseHistory2.Text = "Case History"
        Me.lblClerks.Text = "Clerks"
        Me.btnPrimaryClerk.Text = "Primary Clerk"
        Me.btnSecondaryClerk.Text = "Secondary Clerk"
        Me.btnPleaForm.Text = "Plea Form"
        Me.btnIndigentStatusForm.Text = "Indigent Status Form"
        Me.mnuBatchPrint.Text = "Batch Print"
        Me.mnuListActions.Text = "List Actions"
        Me.btnRefreshDocket.Text = "Refresh Docket"
        Me.mnuListOptions.Text = "List Options"
        Me.btnExportList.Text = "Export List"
        Me.btnPrintList.Text = "Print List"
        Me.btnSelectAll.Text = "Select All"
        Me.btnInvertSelection.Text = "Invert Selection"
        Me.btnList.Text = "List"
        Me.btnAddCaseToList.Text = "Add Case To List"
        Me.btnRemoveCase2.Text = "Remove Case"
        Me.btnEditSourceTable.Text = "Edit Source Table"
        Me.btnPendingDocuments3.Text = "Pending Documents"
        Me.btnShowWaitingFinalize3.Text = "Show Waiting Finalize"
        Me.mnuListActions2.Text = "List Actions"
        Me.mnuRemoveFromTCATS2.Text = "Remove From TCATS"
        Me.btnRemoveCitationUpdate2.Text = "Remove Citation Update"
        Me.btnRemoveDispositionUpdate2.Text = "Remove Disposition Update"
        Me.btnRemoveD62.Text = "Remove D"
        Me.lblImportPaymentAmount.Text = "Import Payment Amount"
        Me.lblImportPaymentAmount.Visible = False
        Me.lblTCATSFlags2.Text = "TCATS Flags"
        Me.lblListName.Text = "List Name"
        Me.btnExportList2.Text = "Export List"
        Me.mnuListOptions2.Text = "List Options"
        Me.btnExportList3.Text = "Export List"
        Me.btnPrintList2.Text = "Print List"
        Me.btnSelectAll2.Text = "Select All"
        Me.btnInvertSelection2.Text = "Invert Selection"
        Me.lblExecuteStatus.Text = "Execute Status"
        Me.lblFrom.Text = "From"
        Me.btnFromDate.Text = "From Date"
        Me.lblTo.Text = "To"
        Me.btnToDate.Text = "To Date"
        Me.btnDetails.Text = "Details"
        Me.btnInCourt.Text = "In Court"
        Me.btnDistrict_Case.Text = "District Case"
        Me.btnAcceptPendingCase.Text = "Accept Pending Case"
        Me.btnD6CasesInList2.Text = "D6Cases In List"
        Me.btnFailedToCompleteSchool2.Text = "Failed To Complete School"
        Me.btnCreatePaymentPlan2.Text = "Create Payment Plan"
        Me.btnSendAllToCollections2.Text = "Send All To Collections"
        Me.btnPostTransactionsInList2.Text = "Post Transactions In List"
        Me.btnAutoPostTransactionsInList2.Text = "Auto Post Transactions In List"
        Me.btnOpenTransaction2.Text = "Open Transaction"
        Me.btnReapplyToCase2.Text = "Reapply To Case"
        Me.btnD6CasesInList.Text = "D6Cases In List"
        Me.btnFailedToCompleteSchool.Text = "Failed To Complete School"
        Me.btnSendCitationsToTCATS.Text = "Send Citations To TCATS"
        Me.btnCreatePaymentPlan.Text = "Create Payment Plan"
        Me.btnSendSelectedCitationsToTCATS.Text = "Send Selected Citations To TCATS"
        Me.btnUnApproveSelectedCitations.Text = "Un Approve Selected Citations"
        Me.btnSendAllToCollections.Text = "Send All To Collections"
        Me.btnPostTransactionsInList.Text = "Post Transactions In List"
        Me.btnAutoPostTransactionsInList.Text = "Auto Post Transactions In List"
        Me.btnOpenTransaction.Text = "Open Transaction"
        Me.btnReapplyToCase.Text = "Reapply To Case"
        Me.btnSendCitationsToTCATS2.Text = "Send Citations To TCATS"
        Me.btnSendSelectedCitationsToTCATS2.Text = "Send Selected Citations To TCATS"
        Me.btnUnApproveSelectedCitations2.Text = "Un Approve Selected Citations"
        Me.btnEditPresentTimes.Text = "Edit Present Times"
        Me.btnImportOfficerSchedule.Text = "Import Officer Schedule"
        Me.btnAddStatuteFees.Text = "Add Statute Fees"
        Me.btnManageReopens.Text = "Manage Reopens"
        Me.btnCompleteVORRequests.Text = "Complete VOR Requests"
        Me.btnCompleteVORRequests2.Text = "Complete VOR Requests"
        Me.btnEditParticipants.Text = "Edit Participants"
        Me.btnAcceptRegistration.Text = "Accept Registration"
        Me.btnRejectRegistration.Text = "Reject Registration"
        Me.btnAcceptRegistration2.Text = "Accept Registration"
        Me.btnRejectRegistration2.Text = "Reject Registration"
        Me.btnRecorder.Text = "Recorder"
        Me.btnUnlockCase.Text = "Unlock Case"
        Me.btnSendPendingEmail.Text = "Send Pending Email"
        Me.btnCancelPendingEmail.Text = "Cancel Pending Email"
        Me.btnSendPendingNotification.Text = "Send Pending Notification"
        Me.btnCancelPendingNotification.Text = "Cancel Pending Notification"
        Me.btnRefreshCase.Text = "Refresh Case"
        Me.lblCaseConfidential.Text = "Case Confidential"
        Me.btnFinalizeDocument.Text = "Finalize Document"
        Me.btnOtherImages.Text = "Other Images"
        Me.btnExportToExcel.Text = "Export To Excel"
        Me.btnExportImages.Text = "Export Images"
        Me.lblActiveCaseUsers.Text = "Active Case Users"
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDeleteCase, Me.btnEditCaseNumber, Me.btnAddCodefendants, Me.btnFlagForRedaction, Me.btnTransferFees, Me.btnEditRetentionDate, Me.btnRelateCases, Me.btnViewJailData, Me.btnManageReopens, Me.btnAddStatuteFees, Me.btnRefreshCase, Me.btnUnlockCase, Me.btnOtherImages, Me.btnExportToExcel, Me.btnExportImages})
        Me.mnuRemoveFromTCATS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRemoveCitationUpdate, Me.btnRemoveDispositionUpdate, Me.btnRemoveD6})
        Me.mnuRemoveFromTCATS2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRemoveCitationUpdate2, Me.btnRemoveDispositionUpdate2, Me.btnRemoveD62})
        Me.mnuListActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnD6CasesInList, Me.btnFailedToCompleteSchool, Me.btnSendCitationsToTCATS, Me.btnSendSelectedCitationsToTCATS, Me.btnUnApproveSelectedCitations, Me.btnCreatePaymentPlan, Me.btnSendAllToCollections, Me.btnPostTransactionsInList, Me.btnAutoPostTransactionsInList, Me.btnOpenTransaction, Me.btnReapplyToCase, Me.btnCompleteVORRequests, Me.btnAcceptRegistration, Me.btnRejectRegistration})
        Me.mnuListActions2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnD6CasesInList2, Me.btnFailedToCompleteSchool2, Me.btnSendCitationsToTCATS2, Me.btnSendSelectedCitationsToTCATS2, Me.btnUnApproveSelectedCitations2, Me.btnCreatePaymentPlan2, Me.btnSendAllToCollections2, Me.btnPostTransactionsInList2, Me.btnAutoPostTransactionsInList2, Me.btnOpenTransaction2, Me.btnReapplyToCase2, Me.btnCompleteVORRequests2, Me.btnAcceptRegistration2, Me.btnRejectRegistration2, Me.btnImportOfficerSchedule, Me.btnSendPendingEmail, Me.btnCancelPendingEmail, Me.btnSendPendingNotification, Me.btnCancelPendingNotification})
        Me.mnuListOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExportList, Me.btnPrintList, Me.btnSelectAll, Me.btnInvertSelection})
        Me.mnuListOptions2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExportList3, Me.btnPrintList2, Me.btnSelectAll2, Me.btnInvertSelection2})
        Me.cmsTreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddPlaintiff, Me.mnuAddDefendant})
        Me.utbMainToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewCase, Me.btnOpenCase, Me.mnuTools, Me.btnResendToTCATS, Me.mnuRemoveFromTCATS, Me.tsCaseSeparator1, Me.btnEditDefendant, Me.btnEditParticipants, Me.btnRelatedCases, Me.btnCaseHistory, Me.btnGeneralNotes, Me.btnViewAdditionalFields, Me.tsCaseSeparator2, Me.btnCaseAlerts, Me.btnAddCaseAlert, Me.tsCaseSeparator3, Me.btnPendingDocuments, Me.btnShowWaitingFinalize, Me.btnFinalizeDocument, Me.tsCaseSeparator4, Me.btnAppealCase, Me.tsCaseSeparator5, Me.btnCashier, Me.tsCaseSeparator6, Me.lblJudgeName, Me.tsCaseSeparator7, Me.btnRecorder, Me.tsCaseSeparator8, Me.btnCaseFileLocation, Me.tsCaseSeparator9, Me.btnPreviousCase, Me.btnNextCase, Me.tsCaseSeparator10, Me.btnDistrict_Case, Me.btnAcceptPendingCase, Me.lblTCATSFlags})
        Me.utbCourtDocket.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSelectEvent, Me.btnAddSpecialEvent, Me.btnAddCase, Me.btnRemoveCase, Me.tsCourtDocketSeparator1, Me.btnMultiEdit, Me.btnEditPresentTimes, Me.tsCourtDocketSeparator2, Me.btnPendingDocuments2, Me.btnShowWaitingFinalize2, Me.tsCourtDocketSeparator3, Me.btnJudge, Me.tsCourtDocketSeparator4, Me.lblEventDate, Me.tsCourtDocketSeparator5, Me.lblEventType, Me.tsCourtDocketSeparator6, Me.btnCaseHistory2, Me.tsCourtDocketSeparator7, Me.lblClerks, Me.btnPrimaryClerk, Me.btnSecondaryClerk, Me.tsCourtDocketSeparator8, Me.btnPleaForm, Me.btnIndigentStatusForm, Me.tsCourtDocketSeparator9, Me.mnuBatchPrint, Me.mnuListActions, Me.btnRefreshDocket, Me.mnuListOptions, Me.btnInCourt})
        Me.utbList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnList, Me.btnAddCaseToList, Me.btnRemoveCase2, Me.btnEditSourceTable, Me.tsCaseListSeparator1, Me.btnPendingDocuments3, Me.btnShowWaitingFinalize3, Me.tsCaseListSeparator2, Me.mnuListActions2, Me.mnuRemoveFromTCATS2, Me.tsCaseListSeparator3, Me.lblImportPaymentAmount, Me.tsCaseListSeparator4, Me.lblTCATSFlags2, Me.tsCaseListSeparator5, Me.lblListName, Me.tsCaseListSeparator6, Me.btnExportList2, Me.mnuListOptions2, Me.tsCaseListSeparator8, Me.lblExecuteStatus, Me.cboExecuteStatus, Me.lblFrom, Me.btnFromDate, Me.lblTo, Me.btnToDate, Me.btnDetails})
        Me.bnList2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnList2MoveFirstItem, Me.bnList2MovePreviousItem, Me.bnList2PositionItem, Me.bnList2CountItem, Me.bnList2MoveNextItem, Me.bnList2MoveLastItem, Me.ToolStripLabel1})
        Me.utbTCATS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTCATSError})
        Me.utbInterpreter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInterpreterNeeded})
        Me.utbPartyAlert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPartyAlerts})
        Me.utbActiveProcess.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblActiveProcess})
        Me.utbOtherActiveProcess.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblOtherActiveProcess})
        Me.utbConfidentialAddress.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblConfidentialAddress})
        Me.utbPartyDispositionAlert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPartyDispositionAlert})
        Me.utbJuvenile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblJuvenile})
        Me.utbCaseSecurity.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblHiddenFromWeb})
        Me.utbRedactionNeeded.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRedactionNeeded})
        Me.utbMultipleCases.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMultipleCases})
        Me.utbCaseSealed.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCaseSealed, Me.lblCaseExpunged, Me.lblCaseConfidential})
        Me.utbActiveCaseUsers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblActiveCaseUsers})
        Me.bnList2.BindingSource = Me.bsList
        Me.bnList2.CountItem = Me.bnList2CountItem
        Me.bnList2.MoveFirstItem = Me.bnList2MoveFirstItem
        Me.bnList2.MovePreviousItem = Me.bnList2MovePreviousItem
        Me.bnList2.PositionItem = Me.bnList2PositionItem
        Me.bnList2.MoveNextItem = Me.bnList2MoveNextItem
        Me.bnList2.MoveLastItem = Me.bnList2MoveLastItem
        Me.pnl_utbCaseSealed.Controls.Add(Me.utbCaseSealed)
        Me.pnl_utbCaseSealed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSealedLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSealedLeft.Width = 20
        Me.pnl_utbMainToolbar.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbMainToolbar})
        Me.pnl_utbMainToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbMainToolbar.Height = 25
        Me.pnl_utbCourtDocket.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbCourtDocket})
        Me.pnl_utbCourtDocket.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbCourtDocket.Height = 25
        Me.pnl_utbList.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbList})
        Me.pnl_utbList.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbList.Height = 25
        Me.pnl_bnList2.Controls.AddRange(New System.Windows.Forms.Control() {Me.bnList2})
        Me.pnl_bnList2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_bnList2.Height = 25
        Me.pnl_utbTCATSErrors.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbTCATS})
        Me.pnl_utbTCATSErrors.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbTCATSErrors.Height = 25
        Me.pnl_utbCaseSealed_base.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnl_utbCaseSealed, Me.pnlSealedLeft})
        Me.pnl_utbCaseSealed_base.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbCaseSealed_base.Height = 25
        Me.pnl_utbMultipleCases.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbMultipleCases})
        Me.pnl_utbMultipleCases.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbMultipleCases.Height = 25
        Me.pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbRedactionNeeded, Me.utbCaseSecurity, Me.utbJuvenile})
        Me.pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Height = 75
        Me.pnl_utbActiveProcess_utbConfidentialAddress.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbConfidentialAddress, Me.utbActiveProcess})
        Me.pnl_utbActiveProcess_utbConfidentialAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbActiveProcess_utbConfidentialAddress.Height = 50
        Me.pnl_utbInterpreter_utbPartyAlert.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbPartyAlert, Me.utbInterpreter})
        Me.pnl_utbInterpreter_utbPartyAlert.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbInterpreter_utbPartyAlert.Height = 50
        Me.pnl_utbPartyDisposotionAlerts.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbPartyDispositionAlert})
        Me.pnl_utbPartyDisposotionAlerts.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbPartyDisposotionAlerts.Height = 25
        Me.pnl_utbOtherActiveProcess.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbOtherActiveProcess})
        Me.pnl_utbOtherActiveProcess.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbOtherActiveProcess.Height = 25
        Me.pnl_utbActiveCaseUsers.Controls.AddRange(New System.Windows.Forms.Control() {Me.utbActiveCaseUsers})
        Me.pnl_utbActiveCaseUsers.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_utbActiveCaseUsers.Height = 25
        Me.bnList2.Dock = System.Windows.Forms.DockStyle.Top
        Me.bnList2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbActiveCaseUsers.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbActiveCaseUsers.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbActiveProcess.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbActiveProcess.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbCaseSecurity.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbCaseSecurity.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbConfidentialAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbConfidentialAddress.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbCourtDocket.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbCourtDocket.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbInterpreter.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbInterpreter.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbJuvenile.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbJuvenile.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbList.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbList.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbMainToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbMainToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbMultipleCases.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbMultipleCases.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbOtherActiveProcess.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbOtherActiveProcess.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbPartyAlert.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbPartyAlert.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbPartyDispositionAlert.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbPartyDispositionAlert.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbRedactionNeeded.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbRedactionNeeded.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbTCATS.Dock = System.Windows.Forms.DockStyle.Top
        Me.utbTCATS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Dim tab As Infragistics.Win.UltraWinTabControl.UltraTab
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("General", "General")
        tab.TabPage = Me.tabGeneral
        Me.utcCase.Controls.Add(Me.tabGeneral)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCaseParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl1.Controls.Add(Me.pnlCaseParties)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseParties", "Parties")
        tab.TabPage = Me.UltraTabPageControl1
        Me.utcCase.Controls.Add(Me.UltraTabPageControl1)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCasePartiesHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl3.Controls.Add(Me.pnlCasePartiesHistory)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCasePartiesHistory", "Parties History")
        tab.TabPage = Me.UltraTabPageControl3
        Me.utcCase.Controls.Add(Me.UltraTabPageControl3)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlChargesControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCharges.Controls.Add(Me.pnlChargesControl2)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCharges", "Charges")
        tab.TabPage = Me.pnlCharges
        Me.utcCase.Controls.Add(Me.pnlCharges)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlDocketGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDockets.Controls.Add(Me.pnlDocketGrid)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseDocketGridControl", "Dockets")
        tab.TabPage = Me.pnlDockets
        Me.utcCase.Controls.Add(Me.pnlDockets)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlGridFeesControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl4.Controls.Add(Me.pnlGridFeesControl)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseFeesGrid", "Fees")
        tab.TabPage = Me.UltraTabPageControl4
        Me.utcCase.Controls.Add(Me.UltraTabPageControl4)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlBondsControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ultraTabPageControl2.Controls.Add(Me.pnlBondsControl)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucBondManagement", "Bond Management")
        tab.TabPage = Me.ultraTabPageControl2
        Me.utcCase.Controls.Add(Me.ultraTabPageControl2)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlPaymentPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl5.Controls.Add(Me.pnlPaymentPlan)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucPaymentPlans", "Payment Plans")
        tab.TabPage = Me.UltraTabPageControl5
        Me.utcCase.Controls.Add(Me.UltraTabPageControl5)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlRegistry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl6.Controls.Add(Me.pnlRegistry)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucRegistry", "Registry")
        tab.TabPage = Me.UltraTabPageControl6
        Me.utcCase.Controls.Add(Me.UltraTabPageControl6)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlGarnishment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl7.Controls.Add(Me.pnlGarnishment)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucGarnishment", "Garnishment")
        tab.TabPage = Me.UltraTabPageControl7
        Me.utcCase.Controls.Add(Me.UltraTabPageControl7)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCaseTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl8.Controls.Add(Me.pnlCaseTasks)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseTasks", "Tasks")
        tab.TabPage = Me.UltraTabPageControl8
        Me.utcCase.Controls.Add(Me.UltraTabPageControl8)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlDivorce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl9.Controls.Add(Me.pnlDivorce)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucDivorce", "Divorce")
        tab.TabPage = Me.UltraTabPageControl9
        Me.utcCase.Controls.Add(Me.UltraTabPageControl9)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlMarriage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl10.Controls.Add(Me.pnlMarriage)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucMarriage", "Marriage")
        tab.TabPage = Me.UltraTabPageControl10
        Me.utcCase.Controls.Add(Me.UltraTabPageControl10)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlForeclosure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl11.Controls.Add(Me.pnlForeclosure)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucForeclosure", "Foreclosure")
        tab.TabPage = Me.UltraTabPageControl11
        Me.utcCase.Controls.Add(Me.UltraTabPageControl11)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlForeclosureParcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl12.Controls.Add(Me.pnlForeclosureParcel)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucForeclosureParcel", "Foreclosure Parcel")
        tab.TabPage = Me.UltraTabPageControl12
        Me.utcCase.Controls.Add(Me.UltraTabPageControl12)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlForeclosureRedemption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl13.Controls.Add(Me.pnlForeclosureRedemption)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucForeclosureRedemption", "Foreclosure Redemption")
        tab.TabPage = Me.UltraTabPageControl13
        Me.utcCase.Controls.Add(Me.UltraTabPageControl13)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlForeclosureCure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl14.Controls.Add(Me.pnlForeclosureCure)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucForeclosureCure", "Foreclosure Cure")
        tab.TabPage = Me.UltraTabPageControl14
        Me.utcCase.Controls.Add(Me.UltraTabPageControl14)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCasePetitions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl15.Controls.Add(Me.pnlCasePetitions)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucPetitions", "Petitions")
        tab.TabPage = Me.UltraTabPageControl15
        Me.utcCase.Controls.Add(Me.UltraTabPageControl15)
        Me.utcCase.Tabs.Add(tab)
        Me.pvlEvidence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl16.Controls.Add(Me.pvlEvidence)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseEvidences", "Evidences")
        tab.TabPage = Me.UltraTabPageControl16
        Me.utcCase.Controls.Add(Me.UltraTabPageControl16)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCivilDisposition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl17.Controls.Add(Me.pnlCivilDisposition)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCivilDisposition", "Civil Disposition")
        tab.TabPage = Me.UltraTabPageControl17
        Me.utcCase.Controls.Add(Me.UltraTabPageControl17)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl18.Controls.Add(Me.pnlNotes)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucNotes", "Notes")
        tab.TabPage = Me.UltraTabPageControl18
        Me.utcCase.Controls.Add(Me.UltraTabPageControl18)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCaseMotions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl19.Controls.Add(Me.pnlCaseMotions)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseMotions", "Motions")
        tab.TabPage = Me.UltraTabPageControl19
        Me.utcCase.Controls.Add(Me.UltraTabPageControl19)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlAppeal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl20.Controls.Add(Me.pnlAppeal)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucAppeal", "Appeal")
        tab.TabPage = Me.UltraTabPageControl20
        Me.utcCase.Controls.Add(Me.UltraTabPageControl20)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlProbationOfficerMaintenance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl21.Controls.Add(Me.pnlProbationOfficerMaintenance)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucProbationOfficerMaintenance", "Probation Officer Maintenance")
        tab.TabPage = Me.UltraTabPageControl21
        Me.utcCase.Controls.Add(Me.UltraTabPageControl21)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlProbationPartyMaintenance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl22.Controls.Add(Me.pnlProbationPartyMaintenance)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucProbationPartyManagement", "Probation Party Management")
        tab.TabPage = Me.UltraTabPageControl22
        Me.utcCase.Controls.Add(Me.UltraTabPageControl22)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlProbationParentCaseInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl23.Controls.Add(Me.pnlProbationParentCaseInfo)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucProbationParentCaseInfo", "Probation Parent Case Info")
        tab.TabPage = Me.UltraTabPageControl23
        Me.utcCase.Controls.Add(Me.UltraTabPageControl23)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlProbationPSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl24.Controls.Add(Me.pnlProbationPSI)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucProbationPSI", "Probation PSI")
        tab.TabPage = Me.UltraTabPageControl24
        Me.utcCase.Controls.Add(Me.UltraTabPageControl24)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCaseHoldingAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl25.Controls.Add(Me.pnlCaseHoldingAccounts)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseHoldingAccounts", "Holding Accounts")
        tab.TabPage = Me.UltraTabPageControl25
        Me.utcCase.Controls.Add(Me.UltraTabPageControl25)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCaseExports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl26.Controls.Add(Me.pnlCaseExports)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseExports", "Exports")
        tab.TabPage = Me.UltraTabPageControl26
        Me.utcCase.Controls.Add(Me.UltraTabPageControl26)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCaseEmails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl27.Controls.Add(Me.pnlCaseEmails)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCaseEmails", "Emails")
        tab.TabPage = Me.UltraTabPageControl27
        Me.utcCase.Controls.Add(Me.UltraTabPageControl27)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlNotifications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl28.Controls.Add(Me.pnlNotifications)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucNotifications", "Notifications")
        tab.TabPage = Me.UltraTabPageControl28
        Me.utcCase.Controls.Add(Me.UltraTabPageControl28)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlCasePrograms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl29.Controls.Add(Me.pnlCasePrograms)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucCasePrograms", "Programs")
        tab.TabPage = Me.UltraTabPageControl29
        Me.utcCase.Controls.Add(Me.UltraTabPageControl29)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlSupremecourtReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl30.Controls.Add(Me.pnlSupremecourtReport)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucSupremeCourtReport", "Supreme Court Report")
        tab.TabPage = Me.UltraTabPageControl30
        Me.utcCase.Controls.Add(Me.UltraTabPageControl30)
        Me.utcCase.Tabs.Add(tab)
        Me.pnlUniformCaseReporting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabPageControl31.Controls.Add(Me.pnlUniformCaseReporting)
        tab = New Infragistics.Win.UltraWinTabControl.UltraTab("ucUniformCaseReporting", "Uniform Case Reporting")
        tab.TabPage = Me.UltraTabPageControl31
        Me.utcCase.Controls.Add(Me.UltraTabPageControl31)
        Me.utcCase.Tabs.Add(tab)
        Me.utcCase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbImageControl.Controls.Add(Me.pnlImageControl)
        Me.ugbImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHolder.Controls.Add(Me.ugbImageControl)
        Me.pnlHolder.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlHolder.Width = 400
        Me.pnlHolder.Visible = False
        Me.splImageControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.splImageControl.Visible = False
        Me.pnlData.Controls.AddRange(New System.Windows.Forms.Control() {Me.utcCase, Me.splImageControl, Me.pnlHolder})
        Me.pnlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgList.Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.fgList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgList.DataSource = Me.bsList
        Me.fgList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        CType(Me.fgList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlListGrid.Controls.Add(Me.fgList)
        Me.pnlListGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlData.Controls.Add(Me.pnlListGrid)
        Me.pnlGridSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGridSearch.Height = 33
        Me.splGrids.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBase.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlData, Me.splGrids, Me.pnlGridSearch, Me.pnl_utbActiveCaseUsers, Me.pnl_utbOtherActiveProcess, Me.pnl_utbPartyDisposotionAlerts, Me.pnl_utbInterpreter_utbPartyAlert, Me.pnl_utbActiveProcess_utbConfidentialAddress, Me.pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded, Me.pnl_utbMultipleCases, Me.pnl_utbCaseSealed_base, Me.pnl_utbTCATSErrors, Me.pnl_bnList2, Me.pnl_utbList, Me.pnl_utbCourtDocket, Me.pnl_utbMainToolbar})
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(Me.pnlBase)
        Me.ClientSize = New System.Drawing.Size(1200, 800)
        Me.Name = "frmCaseInformation"
        Me.Text = "Case Information"
    End Sub
End Class
