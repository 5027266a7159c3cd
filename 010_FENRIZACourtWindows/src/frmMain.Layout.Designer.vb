Partial Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.utMDI = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusBarTextPanel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabelLoadCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslSaveIndicator = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripLoadIndicator = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ttslDebug = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ttslWarnings = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ttpMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.noteIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.tmrStatuteChange = New System.Windows.Forms.Timer(Me.components)
        Me.UltraSpell = New Infragistics.Win.UltraWinSpellChecker.UltraSpellChecker(Me.components)
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuNewMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNewCaseMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNewPendingCaseMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewCaseBatchMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCitationBatchMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCitationScanTransmitterMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBatchSearchMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSearchCasesMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuByListPopupMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCourtDocketMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportListPopupMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMostRecentCasesMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCaseFileTrackerMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCentralScanningMuni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLogOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRelog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCaseManagement = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnNewCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNewPendingCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewCaseBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCitationBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCitationScanTransmitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBatchSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuByListPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnByCourtDocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportListPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportListPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMostRecentCases = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnOldCaseFileTracking = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCentralScanning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAccounting = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnCashier = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBondManagement = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnIssuedBonds = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBondForfeitureRealization = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCashierCloseout = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSupervisorCloseout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnChecks = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCreateAgencyChecks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPaymentPlans = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPayoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReports = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAdmin = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnJudgesCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPartyCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPartyEditPartyCalendarLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOfficerCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTracking = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnTracking = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMyCheckouts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnSendEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClearAttachments = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCloseOpenCases = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnConsolidateOpenCases = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTransferCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyDockets = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSeal = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExpunge = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnConfidential = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHideFromWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVORRequired = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrinters = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSetLabelPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSetReportsPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSetFormsPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSetCheckPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClearPrinters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn1280 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn1024 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn800 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn640 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUserOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRepairScan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnViewUserGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWhatsNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.msmnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.msCaseMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuAccounting = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuaDmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuTracking = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.msmnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyCase = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.utMDI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar.SuspendLayout()
        CType(Me.UltraSpell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'utMDI
        '
        Me.utMDI.ImageSize = New System.Drawing.Size(32, 32)
        Me.utMDI.MdiParent = Me
        Me.utMDI.SettingsKey = ""
        Me.utMDI.TabGroupSettings.MaxTabWidth = 300
        Me.utMDI.TabGroupSettings.TabHeight = 35
        Me.utMDI.TabGroupSettings.TabSizing = Infragistics.Win.UltraWinTabs.TabSizing.Fixed
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Me.utMDI.TabSettings.ActiveTabAppearance = Appearance4
        Me.utMDI.TabSettings.HotTrack = Infragistics.Win.DefaultableBoolean.[True]
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Appearance1.ForeColor = System.Drawing.Color.Black
        Me.utMDI.TabSettings.HotTrackTabAppearance = Appearance1
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Me.utMDI.TabSettings.SelectedTabAppearance = Appearance3
        Me.utMDI.ViewStyle = Infragistics.Win.UltraWinTabbedMdi.ViewStyle.Office2003
        '
        'StatusBar
        '
        Me.StatusBar.BackColor = System.Drawing.Color.AliceBlue
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarTextPanel, Me.StatusLabelLoadCount, Me.tsslSaveIndicator, Me.ToolStripLoadIndicator, Me.ttslDebug, Me.ttslWarnings})
        Me.StatusBar.Location = New System.Drawing.Point(0, 621)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.ShowItemToolTips = True
        Me.StatusBar.Size = New System.Drawing.Size(946, 22)
        Me.StatusBar.TabIndex = 5
        Me.StatusBar.Text = "Status strip1"
        '
        'StatusBarTextPanel
        '
        Me.StatusBarTextPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.StatusBarTextPanel.Name = "StatusBarTextPanel"
        Me.StatusBarTextPanel.Size = New System.Drawing.Size(873, 17)
        Me.StatusBarTextPanel.Spring = True
        Me.StatusBarTextPanel.Text = "Welcome"
        Me.StatusBarTextPanel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabelLoadCount
        '
        Me.StatusLabelLoadCount.BackColor = System.Drawing.Color.AliceBlue
        Me.StatusLabelLoadCount.IsLink = True
        Me.StatusLabelLoadCount.Name = "StatusLabelLoadCount"
        Me.StatusLabelLoadCount.Size = New System.Drawing.Size(0, 17)
        '
        'tsslSaveIndicator
        '
        Me.tsslSaveIndicator.Image = My.Resources.Resources.Data_Blue_Process_1
        Me.tsslSaveIndicator.Name = "tsslSaveIndicator"
        Me.tsslSaveIndicator.Size = New System.Drawing.Size(16, 17)
        Me.tsslSaveIndicator.Visible = False
        '
        'ToolStripLoadIndicator
        '
        Me.ToolStripLoadIndicator.BackColor = System.Drawing.Color.AliceBlue
        Me.ToolStripLoadIndicator.Image = My.Resources.Resources.Data_green
        Me.ToolStripLoadIndicator.Name = "ToolStripLoadIndicator"
        Me.ToolStripLoadIndicator.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripLoadIndicator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLoadIndicator.ToolTipText = "Connectivity Indicator"
        '
        'ttslDebug
        '
        Me.ttslDebug.IsLink = True
        Me.ttslDebug.LinkColor = System.Drawing.Color.DarkGreen
        Me.ttslDebug.Name = "ttslDebug"
        Me.ttslDebug.Size = New System.Drawing.Size(42, 17)
        Me.ttslDebug.Text = "Debug"
        Me.ttslDebug.ToolTipText = "The Application is Running In Debug Mode"
        '
        'ttslWarnings
        '
        Me.ttslWarnings.Name = "ttslWarnings"
        Me.ttslWarnings.Size = New System.Drawing.Size(0, 17)
        '
        'noteIcon
        '
        Me.noteIcon.Icon = CType(resources.GetObject("noteIcon.Icon"), System.Drawing.Icon)
        Me.noteIcon.Visible = True
        '
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Me
        '
        'tmrStatuteChange
        '
        Me.tmrStatuteChange.Interval = 300000
        '
        'UltraSpell
        '
        Me.UltraSpell.ContainingControl = Me
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuCaseManagement, Me.mnuPrint, Me.mnuAccounting, Me.mnuReports, Me.mnuAdmin, Me.mnuTracking, Me.mnuTools, Me.mnuHelp})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(946, 25)
        Me.utmMain.TabIndex = 7
        Me.utmMain.Text = "ToolStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewMuni, Me.ToolStripSeparator1, Me.mnuSearchCasesMuni, Me.ToolStripSeparator22, Me.mnuByListPopupMuni, Me.btnCourtDocketMuni, Me.mnuImportListPopupMuni, Me.ToolStripSeparator2, Me.mnuMostRecentCasesMuni, Me.ToolStripSeparator3, Me.btnCaseFileTrackerMuni, Me.ToolStripSeparator4, Me.btnCentralScanningMuni, Me.ToolStripSeparator5, Me.btnLogOff, Me.btnRelog, Me.ToolStripSeparator6, Me.btnExit})
        Me.mnuFile.ForeColor = System.Drawing.Color.Black
        Me.mnuFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.ShowDropDownArrow = False
        Me.mnuFile.Size = New System.Drawing.Size(29, 22)
        Me.mnuFile.Text = "&File"
        '
        'mnuNewMuni
        '
        Me.mnuNewMuni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewCaseMuni, Me.btnNewPendingCaseMuni, Me.mnuNewCaseBatchMuni})
        Me.mnuNewMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuNewMuni.Name = "mnuNewMuni"
        Me.mnuNewMuni.Size = New System.Drawing.Size(164, 22)
        Me.mnuNewMuni.Text = "New"
        '
        'btnNewCaseMuni
        '
        Me.btnNewCaseMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnNewCaseMuni.Image = My.Resources.Resources.Folder_Add_16
        Me.btnNewCaseMuni.Name = "btnNewCaseMuni"
        Me.btnNewCaseMuni.Size = New System.Drawing.Size(173, 22)
        Me.btnNewCaseMuni.Text = "New Case"
        '
        'btnNewPendingCaseMuni
        '
        Me.btnNewPendingCaseMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnNewPendingCaseMuni.Image = My.Resources.Resources.Folder_Add_16
        Me.btnNewPendingCaseMuni.Name = "btnNewPendingCaseMuni"
        Me.btnNewPendingCaseMuni.Size = New System.Drawing.Size(173, 22)
        Me.btnNewPendingCaseMuni.Text = "New Pending Case"
        '
        'mnuNewCaseBatchMuni
        '
        Me.mnuNewCaseBatchMuni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCitationBatchMuni, Me.btnCitationScanTransmitterMuni, Me.ToolStripSeparator7, Me.btnBatchSearchMuni})
        Me.mnuNewCaseBatchMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuNewCaseBatchMuni.Name = "mnuNewCaseBatchMuni"
        Me.mnuNewCaseBatchMuni.Size = New System.Drawing.Size(173, 22)
        Me.mnuNewCaseBatchMuni.Text = "New From Batch"
        '
        'btnCitationBatchMuni
        '
        Me.btnCitationBatchMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCitationBatchMuni.Name = "btnCitationBatchMuni"
        Me.btnCitationBatchMuni.Size = New System.Drawing.Size(202, 22)
        Me.btnCitationBatchMuni.Text = "Citation Entry"
        '
        'btnCitationScanTransmitterMuni
        '
        Me.btnCitationScanTransmitterMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCitationScanTransmitterMuni.Name = "btnCitationScanTransmitterMuni"
        Me.btnCitationScanTransmitterMuni.Size = New System.Drawing.Size(202, 22)
        Me.btnCitationScanTransmitterMuni.Text = "Citation Scan Tranmitter"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(199, 6)
        '
        'btnBatchSearchMuni
        '
        Me.btnBatchSearchMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnBatchSearchMuni.Name = "btnBatchSearchMuni"
        Me.btnBatchSearchMuni.Size = New System.Drawing.Size(202, 22)
        Me.btnBatchSearchMuni.Text = "Citation Batch Search"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'mnuSearchCasesMuni
        '
        Me.mnuSearchCasesMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuSearchCasesMuni.Name = "mnuSearchCasesMuni"
        Me.mnuSearchCasesMuni.Size = New System.Drawing.Size(164, 22)
        Me.mnuSearchCasesMuni.Text = "Search"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(161, 6)
        '
        'mnuByListPopupMuni
        '
        Me.mnuByListPopupMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuByListPopupMuni.Image = My.Resources.Resources.Folder_16
        Me.mnuByListPopupMuni.Name = "mnuByListPopupMuni"
        Me.mnuByListPopupMuni.Size = New System.Drawing.Size(164, 22)
        Me.mnuByListPopupMuni.Text = "By List"
        '
        'btnCourtDocketMuni
        '
        Me.btnCourtDocketMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCourtDocketMuni.Image = My.Resources.Resources.Folder_16
        Me.btnCourtDocketMuni.Name = "btnCourtDocketMuni"
        Me.btnCourtDocketMuni.Size = New System.Drawing.Size(164, 22)
        Me.btnCourtDocketMuni.Text = "By Court Docket"
        '
        'mnuImportListPopupMuni
        '
        Me.mnuImportListPopupMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuImportListPopupMuni.Name = "mnuImportListPopupMuni"
        Me.mnuImportListPopupMuni.Size = New System.Drawing.Size(164, 22)
        Me.mnuImportListPopupMuni.Text = "Import List"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'mnuMostRecentCasesMuni
        '
        Me.mnuMostRecentCasesMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuMostRecentCasesMuni.Name = "mnuMostRecentCasesMuni"
        Me.mnuMostRecentCasesMuni.Size = New System.Drawing.Size(164, 22)
        Me.mnuMostRecentCasesMuni.Text = "Recent"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'btnCaseFileTrackerMuni
        '
        Me.btnCaseFileTrackerMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCaseFileTrackerMuni.Name = "btnCaseFileTrackerMuni"
        Me.btnCaseFileTrackerMuni.Size = New System.Drawing.Size(164, 22)
        Me.btnCaseFileTrackerMuni.Text = "Case File Tracker"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(161, 6)
        '
        'btnCentralScanningMuni
        '
        Me.btnCentralScanningMuni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCentralScanningMuni.Image = My.Resources.Resources.Scanner_24
        Me.btnCentralScanningMuni.Name = "btnCentralScanningMuni"
        Me.btnCentralScanningMuni.Size = New System.Drawing.Size(164, 22)
        Me.btnCentralScanningMuni.Text = "Central Scanning"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(161, 6)
        '
        'btnLogOff
        '
        Me.btnLogOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnLogOff.Image = My.Resources.Resources.Logout
        Me.btnLogOff.Name = "btnLogOff"
        Me.btnLogOff.Size = New System.Drawing.Size(164, 22)
        Me.btnLogOff.Text = "Log Off"
        '
        'btnRelog
        '
        Me.btnRelog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRelog.Image = My.Resources.Resources.Logout
        Me.btnRelog.Name = "btnRelog"
        Me.btnRelog.Size = New System.Drawing.Size(164, 22)
        Me.btnRelog.Text = "ReLog"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(161, 6)
        '
        'btnExit
        '
        Me.btnExit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnExit.Image = My.Resources.Resources.Exit1
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(164, 22)
        Me.btnExit.Text = "Exit"
        '
        'mnuCaseManagement
        '
        Me.mnuCaseManagement.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuCaseManagement.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewCase, Me.btnNewPendingCase, Me.mnuNewCaseBatch, Me.ToolStripSeparator8, Me.btnSearch, Me.ToolStripSeparator20, Me.mnuByListPopup, Me.btnByCourtDocket, Me.mnuImportListPopup, Me.mnuExportListPopup, Me.ToolStripSeparator9, Me.mnuMostRecentCases, Me.ToolStripSeparator10, Me.btnOldCaseFileTracking, Me.btnCentralScanning, New System.Windows.Forms.ToolStripMenuItem("Image Docket Entry", Nothing, Nothing, "imagedocketentry"), New System.Windows.Forms.ToolStripMenuItem("My Documents Queue", Nothing, Nothing, "MyDocumentsQueue")})
        Me.mnuCaseManagement.ForeColor = System.Drawing.Color.Black
        Me.mnuCaseManagement.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuCaseManagement.Name = "mnuCaseManagement"
        Me.mnuCaseManagement.ShowDropDownArrow = False
        Me.mnuCaseManagement.Size = New System.Drawing.Size(36, 22)
        Me.mnuCaseManagement.Text = "&Case"
        '
        'btnNewCase
        '
        Me.btnNewCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnNewCase.Image = My.Resources.Resources.Folder_Add_16
        Me.btnNewCase.Name = "btnNewCase"
        Me.btnNewCase.Size = New System.Drawing.Size(173, 22)
        Me.btnNewCase.Text = "New Case"
        '
        'btnNewPendingCase
        '
        Me.btnNewPendingCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnNewPendingCase.Image = My.Resources.Resources.Folder_Add_16
        Me.btnNewPendingCase.Name = "btnNewPendingCase"
        Me.btnNewPendingCase.Size = New System.Drawing.Size(173, 22)
        Me.btnNewPendingCase.Text = "New Pending Case"
        Me.btnNewPendingCase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mnuNewCaseBatch
        '
        Me.mnuNewCaseBatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCitationBatch, Me.btnCitationScanTransmitter, Me.ToolStripSeparator23, Me.btnBatchSearch})
        Me.mnuNewCaseBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuNewCaseBatch.Name = "mnuNewCaseBatch"
        Me.mnuNewCaseBatch.Size = New System.Drawing.Size(173, 22)
        Me.mnuNewCaseBatch.Text = "New From Batch"
        '
        'btnCitationBatch
        '
        Me.btnCitationBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCitationBatch.Name = "btnCitationBatch"
        Me.btnCitationBatch.Size = New System.Drawing.Size(207, 22)
        Me.btnCitationBatch.Text = "Citation Entry"
        '
        'btnCitationScanTransmitter
        '
        Me.btnCitationScanTransmitter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCitationScanTransmitter.Name = "btnCitationScanTransmitter"
        Me.btnCitationScanTransmitter.Size = New System.Drawing.Size(207, 22)
        Me.btnCitationScanTransmitter.Text = "Citation Scan Transmitter"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(204, 6)
        '
        'btnBatchSearch
        '
        Me.btnBatchSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnBatchSearch.Name = "btnBatchSearch"
        Me.btnBatchSearch.Size = New System.Drawing.Size(207, 22)
        Me.btnBatchSearch.Text = "Citation Batch Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(170, 6)
        '
        'btnSearch
        '
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSearch.Image = My.Resources.Resources.Window_Search_16
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(173, 22)
        Me.btnSearch.Text = "Case Search"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(170, 6)
        '
        'mnuByListPopup
        '
        Me.mnuByListPopup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuByListPopup.Image = My.Resources.Resources.Folder_16
        Me.mnuByListPopup.Name = "mnuByListPopup"
        Me.mnuByListPopup.Size = New System.Drawing.Size(173, 22)
        Me.mnuByListPopup.Text = "By List"
        '
        'btnByCourtDocket
        '
        Me.btnByCourtDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnByCourtDocket.Image = My.Resources.Resources.Folder_16
        Me.btnByCourtDocket.Name = "btnByCourtDocket"
        Me.btnByCourtDocket.Size = New System.Drawing.Size(173, 22)
        Me.btnByCourtDocket.Text = "By Court Docket"
        '
        'mnuImportListPopup
        '
        Me.mnuImportListPopup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuImportListPopup.Name = "mnuImportListPopup"
        Me.mnuImportListPopup.Size = New System.Drawing.Size(173, 22)
        Me.mnuImportListPopup.Text = "Import List"
        '
        'mnuExportListPopup
        '
        Me.mnuExportListPopup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuExportListPopup.Name = "mnuExportListPopup"
        Me.mnuExportListPopup.Size = New System.Drawing.Size(173, 22)
        Me.mnuExportListPopup.Text = "Export List"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(170, 6)
        '
        'mnuMostRecentCases
        '
        Me.mnuMostRecentCases.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuMostRecentCases.Name = "mnuMostRecentCases"
        Me.mnuMostRecentCases.Size = New System.Drawing.Size(173, 22)
        Me.mnuMostRecentCases.Text = "Recent"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(170, 6)
        '
        'btnOldCaseFileTracking
        '
        Me.btnOldCaseFileTracking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnOldCaseFileTracking.Name = "btnOldCaseFileTracking"
        Me.btnOldCaseFileTracking.Size = New System.Drawing.Size(173, 22)
        Me.btnOldCaseFileTracking.Text = "Case File Tracker"
        Me.btnOldCaseFileTracking.ToolTipText = "Case File Tracker"
        '
        'btnCentralScanning
        '
        Me.btnCentralScanning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCentralScanning.Image = My.Resources.Resources.Scanner_24
        Me.btnCentralScanning.Name = "btnCentralScanning"
        Me.btnCentralScanning.Size = New System.Drawing.Size(173, 22)
        Me.btnCentralScanning.Text = "Central Scanning"
        '
        'mnuPrint
        '
        Me.mnuPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPrint.ForeColor = System.Drawing.Color.Black
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShowDropDownArrow = False
        Me.mnuPrint.Size = New System.Drawing.Size(36, 22)
        Me.mnuPrint.Text = "&Print"
        '
        'mnuAccounting
        '
        Me.mnuAccounting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuAccounting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCashier, Me.ToolStripSeparator11, Me.btnBondManagement, Me.btnIssuedBonds, Me.btnBondForfeitureRealization, Me.ToolStripSeparator12, Me.btnCashierCloseout, Me.btnSupervisorCloseout, Me.ToolStripSeparator13, Me.btnChecks, Me.btnCreateAgencyChecks, Me.ToolStripSeparator14, Me.btnPaymentPlans, Me.ToolStripSeparator21, Me.btnPayoff})
        Me.mnuAccounting.ForeColor = System.Drawing.Color.Black
        Me.mnuAccounting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAccounting.Name = "mnuAccounting"
        Me.mnuAccounting.ShowDropDownArrow = False
        Me.mnuAccounting.Size = New System.Drawing.Size(73, 22)
        Me.mnuAccounting.Text = "&Accounting"
        '
        'btnCashier
        '
        Me.btnCashier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCashier.Image = My.Resources.Resources.Sign_Dollar___Green_16
        Me.btnCashier.Name = "btnCashier"
        Me.btnCashier.Size = New System.Drawing.Size(216, 22)
        Me.btnCashier.Text = "Cashier"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(213, 6)
        '
        'btnBondManagement
        '
        Me.btnBondManagement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnBondManagement.Image = My.Resources.Resources.Bond_24
        Me.btnBondManagement.Name = "btnBondManagement"
        Me.btnBondManagement.Size = New System.Drawing.Size(216, 22)
        Me.btnBondManagement.Text = "Cash Bond Entry"
        '
        'btnIssuedBonds
        '
        Me.btnIssuedBonds.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnIssuedBonds.Image = My.Resources.Resources.Bond_24
        Me.btnIssuedBonds.Name = "btnIssuedBonds"
        Me.btnIssuedBonds.Size = New System.Drawing.Size(216, 22)
        Me.btnIssuedBonds.Text = "Issued Bonds Manager"
        '
        'btnBondForfeitureRealization
        '
        Me.btnBondForfeitureRealization.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnBondForfeitureRealization.Image = My.Resources.Resources.Bond_24
        Me.btnBondForfeitureRealization.Name = "btnBondForfeitureRealization"
        Me.btnBondForfeitureRealization.Size = New System.Drawing.Size(216, 22)
        Me.btnBondForfeitureRealization.Text = "Bond Forfeiture Realization"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(213, 6)
        '
        'btnCashierCloseout
        '
        Me.btnCashierCloseout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCashierCloseout.Image = My.Resources.Resources.Closeout_16
        Me.btnCashierCloseout.Name = "btnCashierCloseout"
        Me.btnCashierCloseout.Size = New System.Drawing.Size(216, 22)
        Me.btnCashierCloseout.Text = "Cashier Closeout"
        '
        'btnSupervisorCloseout
        '
        Me.btnSupervisorCloseout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSupervisorCloseout.Image = My.Resources.Resources.Closeout_16
        Me.btnSupervisorCloseout.Name = "btnSupervisorCloseout"
        Me.btnSupervisorCloseout.Size = New System.Drawing.Size(216, 22)
        Me.btnSupervisorCloseout.Text = "Finance Closeout"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(213, 6)
        '
        'btnChecks
        '
        Me.btnChecks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnChecks.Image = My.Resources.Resources.Checkbook_32
        Me.btnChecks.Name = "btnChecks"
        Me.btnChecks.Size = New System.Drawing.Size(216, 22)
        Me.btnChecks.Text = "Checks"
        '
        'btnCreateAgencyChecks
        '
        Me.btnCreateAgencyChecks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCreateAgencyChecks.Image = My.Resources.Resources.Checkbook_32
        Me.btnCreateAgencyChecks.Name = "btnCreateAgencyChecks"
        Me.btnCreateAgencyChecks.Size = New System.Drawing.Size(216, 22)
        Me.btnCreateAgencyChecks.Text = "Create Agency Checks"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(213, 6)
        '
        'btnPaymentPlans
        '
        Me.btnPaymentPlans.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPaymentPlans.Name = "btnPaymentPlans"
        Me.btnPaymentPlans.Size = New System.Drawing.Size(216, 22)
        Me.btnPaymentPlans.Text = "Payment Plans"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(213, 6)
        '
        'btnPayoff
        '
        Me.btnPayoff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPayoff.Name = "btnPayoff"
        Me.btnPayoff.Size = New System.Drawing.Size(216, 22)
        Me.btnPayoff.Text = "Payoff Calculator"
        '
        'mnuReports
        '
        Me.mnuReports.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuReports.ForeColor = System.Drawing.Color.Black
        Me.mnuReports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.ShowDropDownArrow = False
        Me.mnuReports.Size = New System.Drawing.Size(51, 22)
        Me.mnuReports.Text = "&Reports"
        '
        'mnuAdmin
        '
        Me.mnuAdmin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuAdmin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalendar, Me.btnDashboard})
        Me.mnuAdmin.ForeColor = System.Drawing.Color.Black
        Me.mnuAdmin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAdmin.Name = "mnuAdmin"
        Me.mnuAdmin.ShowDropDownArrow = False
        Me.mnuAdmin.Size = New System.Drawing.Size(47, 22)
        Me.mnuAdmin.Text = "A&dmin"
        '
        'mnuCalendar
        '
        Me.mnuCalendar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnJudgesCalendar, Me.btnPartyCalendar, Me.btnPartyEditPartyCalendarLinks, Me.btnOfficerCalendar, New System.Windows.Forms.ToolStripMenuItem("Calendar Grid", Nothing, Nothing, "frmCalendarGrid")})
        Me.mnuCalendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuCalendar.Name = "mnuCalendar"
        Me.mnuCalendar.Size = New System.Drawing.Size(131, 22)
        Me.mnuCalendar.Text = "Calendar"
        '
        'btnJudgesCalendar
        '
        Me.btnJudgesCalendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnJudgesCalendar.Name = "btnJudgesCalendar"
        Me.btnJudgesCalendar.Size = New System.Drawing.Size(234, 22)
        Me.btnJudgesCalendar.Text = "Judges Calendar"
        '
        'btnPartyCalendar
        '
        Me.btnPartyCalendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPartyCalendar.Name = "btnPartyCalendar"
        Me.btnPartyCalendar.Size = New System.Drawing.Size(234, 22)
        Me.btnPartyCalendar.Text = "Party Calendar"
        '
        'btnPartyEditPartyCalendarLinks
        '
        Me.btnPartyEditPartyCalendarLinks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPartyEditPartyCalendarLinks.Name = "btnPartyEditPartyCalendarLinks"
        Me.btnPartyEditPartyCalendarLinks.Size = New System.Drawing.Size(234, 22)
        Me.btnPartyEditPartyCalendarLinks.Text = "Party Edit Party Calendar Links"
        '
        'btnOfficerCalendar
        '
        Me.btnOfficerCalendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnOfficerCalendar.Name = "btnOfficerCalendar"
        Me.btnOfficerCalendar.Size = New System.Drawing.Size(234, 22)
        Me.btnOfficerCalendar.Text = "Officer Calendar"
        Me.btnOfficerCalendar.ToolTipText = "Officer Calendar"
        '
        'btnDashboard
        '
        Me.btnDashboard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDashboard.Name = "btnDashboard"
        Me.btnDashboard.Size = New System.Drawing.Size(131, 22)
        Me.btnDashboard.Text = "Dashboard"
        '
        'mnuTracking
        '
        Me.mnuTracking.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTracking.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTracking, Me.btnMyCheckouts})
        Me.mnuTracking.ForeColor = System.Drawing.Color.Black
        Me.mnuTracking.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTracking.Name = "mnuTracking"
        Me.mnuTracking.ShowDropDownArrow = False
        Me.mnuTracking.Size = New System.Drawing.Size(56, 22)
        Me.mnuTracking.Text = "Trac&king"
        '
        'btnTracking
        '
        Me.btnTracking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnTracking.Name = "btnTracking"
        Me.btnTracking.Size = New System.Drawing.Size(150, 22)
        Me.btnTracking.Text = "Management"
        '
        'btnMyCheckouts
        '
        Me.btnMyCheckouts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMyCheckouts.Name = "btnMyCheckouts"
        Me.btnMyCheckouts.Size = New System.Drawing.Size(150, 22)
        Me.btnMyCheckouts.Text = "My Checkouts"
        '
        'mnuTools
        '
        Me.mnuTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSendEmail, Me.btnClearAttachments, Me.btnPrintScreen, Me.btnCloseOpenCases, Me.ToolStripSeparator15, Me.btnConsolidateOpenCases, Me.btnCopyCase, Me.btnTransferCase, Me.btnCopyDockets, Me.btnSeal, Me.btnExpunge, Me.btnConfidential, Me.btnHideFromWeb, Me.btnVORRequired, Me.ToolStripSeparator16, Me.btnPrinters, Me.mnuWindowSize, Me.ToolStripSeparator17, Me.btnChangePassword, Me.btnUserOptions, New System.Windows.Forms.ToolStripMenuItem("View MyCourt", Nothing, Nothing, "View MyCourt"), Me.ToolStripSeparator18, Me.btnRepairScan})
        Me.mnuTools.ForeColor = System.Drawing.Color.Black
        Me.mnuTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.ShowDropDownArrow = False
        Me.mnuTools.Size = New System.Drawing.Size(39, 22)
        Me.mnuTools.Text = "&Tools"
        '
        'btnSendEmail
        '
        Me.btnSendEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(202, 22)
        Me.btnSendEmail.Text = "Send Email"
        '
        'btnClearAttachments
        '
        Me.btnClearAttachments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnClearAttachments.Name = "btnClearAttachments"
        Me.btnClearAttachments.Size = New System.Drawing.Size(202, 22)
        Me.btnClearAttachments.Text = "Clear Attachments"
        '
        'btnPrintScreen
        '
        Me.btnPrintScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintScreen.Name = "btnPrintScreen"
        Me.btnPrintScreen.Size = New System.Drawing.Size(202, 22)
        Me.btnPrintScreen.Text = "Print Screen"
        '
        'btnCloseOpenCases
        '
        Me.btnCloseOpenCases.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCloseOpenCases.Name = "btnCloseOpenCases"
        Me.btnCloseOpenCases.Size = New System.Drawing.Size(202, 22)
        Me.btnCloseOpenCases.Text = "Refresh Cases"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(199, 6)
        '
        'btnConsolidateOpenCases
        '
        Me.btnConsolidateOpenCases.Enabled = False
        Me.btnConsolidateOpenCases.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnConsolidateOpenCases.Image = My.Resources.Resources.Rename
        Me.btnConsolidateOpenCases.Name = "btnConsolidateOpenCases"
        Me.btnConsolidateOpenCases.Size = New System.Drawing.Size(202, 22)
        Me.btnConsolidateOpenCases.Text = "Consolidate Open Cases"
        '
        'btnTransferCase
        '
        Me.btnTransferCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnTransferCase.Image = My.Resources.Resources.TransferCase_16
        Me.btnTransferCase.Name = "btnTransferCase"
        Me.btnTransferCase.Size = New System.Drawing.Size(202, 22)
        Me.btnTransferCase.Text = "Transfer Case"
        '
        'btnCopyDockets
        '
        Me.btnCopyDockets.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyDockets.Image = My.Resources.Resources.Documents_16
        Me.btnCopyDockets.Name = "btnCopyDockets"
        Me.btnCopyDockets.Size = New System.Drawing.Size(202, 22)
        Me.btnCopyDockets.Text = "Copy Dockets"
        '
        'btnSeal
        '
        Me.btnSeal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSeal.Name = "btnSeal"
        Me.btnSeal.Size = New System.Drawing.Size(202, 22)
        Me.btnSeal.Text = "Seal"
        '
        'btnExpunge
        '
        Me.btnExpunge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnExpunge.Name = "btnExpunge"
        Me.btnExpunge.Size = New System.Drawing.Size(202, 22)
        Me.btnExpunge.Text = "Expunge"
        '
        'btnConfidential
        '
        Me.btnConfidential.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnConfidential.Name = "btnConfidential"
        Me.btnConfidential.Size = New System.Drawing.Size(202, 22)
        Me.btnConfidential.Text = "Set Confidential"
        '
        'btnHideFromWeb
        '
        Me.btnHideFromWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnHideFromWeb.Name = "btnHideFromWeb"
        Me.btnHideFromWeb.Size = New System.Drawing.Size(202, 22)
        Me.btnHideFromWeb.Text = "Hide From Web"
        '
        'btnVORRequired
        '
        Me.btnVORRequired.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnVORRequired.Name = "btnVORRequired"
        Me.btnVORRequired.Size = New System.Drawing.Size(202, 22)
        Me.btnVORRequired.Text = "Set VOR Required"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(199, 6)
        '
        'btnPrinters
        '
        Me.btnPrinters.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSetLabelPrinter, Me.btnSetReportsPrinter, Me.btnSetFormsPrinter, Me.btnSetCheckPrinter, Me.btnClearPrinters})
        Me.btnPrinters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrinters.Image = My.Resources.Resources.Printer_16
        Me.btnPrinters.Name = "btnPrinters"
        Me.btnPrinters.Size = New System.Drawing.Size(202, 22)
        Me.btnPrinters.Text = "Printers"
        '
        'btnSetLabelPrinter
        '
        Me.btnSetLabelPrinter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSetLabelPrinter.Name = "btnSetLabelPrinter"
        Me.btnSetLabelPrinter.Size = New System.Drawing.Size(152, 22)
        Me.btnSetLabelPrinter.Text = "Label Printer"
        '
        'btnSetReportsPrinter
        '
        Me.btnSetReportsPrinter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSetReportsPrinter.Name = "btnSetReportsPrinter"
        Me.btnSetReportsPrinter.Size = New System.Drawing.Size(152, 22)
        Me.btnSetReportsPrinter.Text = "Reports Printer"
        '
        'btnSetFormsPrinter
        '
        Me.btnSetFormsPrinter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSetFormsPrinter.Name = "btnSetFormsPrinter"
        Me.btnSetFormsPrinter.Size = New System.Drawing.Size(152, 22)
        Me.btnSetFormsPrinter.Text = "Forms Printer"
        '
        'btnSetCheckPrinter
        '
        Me.btnSetCheckPrinter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSetCheckPrinter.Name = "btnSetCheckPrinter"
        Me.btnSetCheckPrinter.Size = New System.Drawing.Size(152, 22)
        Me.btnSetCheckPrinter.Text = "Check Printer"
        '
        'btnClearPrinters
        '
        Me.btnClearPrinters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnClearPrinters.Name = "btnClearPrinters"
        Me.btnClearPrinters.Size = New System.Drawing.Size(152, 22)
        Me.btnClearPrinters.Text = "Clear Printers"
        '
        'mnuWindowSize
        '
        Me.mnuWindowSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn1280, Me.btn1024, Me.btn800, Me.btn640})
        Me.mnuWindowSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuWindowSize.Name = "mnuWindowSize"
        Me.mnuWindowSize.Size = New System.Drawing.Size(202, 22)
        Me.mnuWindowSize.Text = "Window Size"
        '
        'btn1280
        '
        Me.btn1280.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btn1280.Name = "btn1280"
        Me.btn1280.Size = New System.Drawing.Size(133, 22)
        Me.btn1280.Text = "1280 x 1024"
        '
        'btn1024
        '
        Me.btn1024.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btn1024.Name = "btn1024"
        Me.btn1024.Size = New System.Drawing.Size(133, 22)
        Me.btn1024.Text = "1024 x 768"
        '
        'btn800
        '
        Me.btn800.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btn800.Name = "btn800"
        Me.btn800.Size = New System.Drawing.Size(133, 22)
        Me.btn800.Text = "800 x 600"
        '
        'btn640
        '
        Me.btn640.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btn640.Name = "btn640"
        Me.btn640.Size = New System.Drawing.Size(133, 22)
        Me.btn640.Text = "640 x 480"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(199, 6)
        '
        'btnChangePassword
        '
        Me.btnChangePassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnChangePassword.Image = My.Resources.Resources.Key_16
        Me.btnChangePassword.Name = "btnChangePassword"
        Me.btnChangePassword.Size = New System.Drawing.Size(202, 22)
        Me.btnChangePassword.Text = "Change Password"
        '
        'btnUserOptions
        '
        Me.btnUserOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUserOptions.Image = My.Resources.Resources.Configuration_16
        Me.btnUserOptions.Name = "btnUserOptions"
        Me.btnUserOptions.Size = New System.Drawing.Size(202, 22)
        Me.btnUserOptions.Text = "Options"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(199, 6)
        '
        'btnRepairScan
        '
        Me.btnRepairScan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRepairScan.Name = "btnRepairScan"
        Me.btnRepairScan.Size = New System.Drawing.Size(202, 22)
        Me.btnRepairScan.Text = "Repair Scan Service"
        '
        'mnuHelp
        '
        Me.mnuHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnViewUserGuide, Me.btnWhatsNew, Me.ToolStripSeparator19, Me.btnAbout})
        Me.mnuHelp.ForeColor = System.Drawing.Color.Black
        Me.mnuHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.ShowDropDownArrow = False
        Me.mnuHelp.Size = New System.Drawing.Size(36, 22)
        Me.mnuHelp.Text = "&Help"
        '
        'btnViewUserGuide
        '
        Me.btnViewUserGuide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnViewUserGuide.Name = "btnViewUserGuide"
        Me.btnViewUserGuide.Size = New System.Drawing.Size(222, 22)
        Me.btnViewUserGuide.Text = "View Benchmark User Guide"
        '
        'btnWhatsNew
        '
        Me.btnWhatsNew.Name = "btnWhatsNew"
        Me.btnWhatsNew.Size = New System.Drawing.Size(222, 22)
        Me.btnWhatsNew.Tag = "whatsnew"
        Me.btnWhatsNew.Text = "What's New"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(219, 6)
        '
        'btnAbout
        '
        Me.btnAbout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAbout.Image = My.Resources.Resources.GavelIcon_16
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(222, 22)
        Me.btnAbout.Text = "About"
        Me.btnAbout.ToolTipText = "Show Program Information About Benchmark"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msmnuFile, Me.msCaseMenu, Me.msmnuPrint, Me.msmnuAccounting, Me.msmnuReports, Me.msmnuaDmin, Me.msmnuTracking, Me.msmnuTools, Me.msmnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(946, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'msmnuFile
        '
        Me.msmnuFile.Name = "msmnuFile"
        Me.msmnuFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.msmnuFile.Size = New System.Drawing.Size(37, 20)
        Me.msmnuFile.Text = "File"
        '
        'msCaseMenu
        '
        Me.msCaseMenu.Name = "msCaseMenu"
        Me.msCaseMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.msCaseMenu.Size = New System.Drawing.Size(122, 20)
        Me.msCaseMenu.Text = "CaseManangement"
        '
        'msmnuPrint
        '
        Me.msmnuPrint.Name = "msmnuPrint"
        Me.msmnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.msmnuPrint.Size = New System.Drawing.Size(44, 20)
        Me.msmnuPrint.Text = "Print"
        '
        'msmnuAccounting
        '
        Me.msmnuAccounting.Name = "msmnuAccounting"
        Me.msmnuAccounting.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.msmnuAccounting.Size = New System.Drawing.Size(81, 20)
        Me.msmnuAccounting.Text = "Accounting"
        '
        'msmnuReports
        '
        Me.msmnuReports.Name = "msmnuReports"
        Me.msmnuReports.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.msmnuReports.Size = New System.Drawing.Size(59, 20)
        Me.msmnuReports.Text = "Reports"
        '
        'msmnuaDmin
        '
        Me.msmnuaDmin.Name = "msmnuaDmin"
        Me.msmnuaDmin.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.msmnuaDmin.Size = New System.Drawing.Size(55, 20)
        Me.msmnuaDmin.Text = "Admin"
        '
        'msmnuTracking
        '
        Me.msmnuTracking.Name = "msmnuTracking"
        Me.msmnuTracking.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.msmnuTracking.Size = New System.Drawing.Size(64, 20)
        Me.msmnuTracking.Text = "Tracking"
        '
        'msmnuTools
        '
        Me.msmnuTools.Name = "msmnuTools"
        Me.msmnuTools.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.msmnuTools.Size = New System.Drawing.Size(47, 20)
        Me.msmnuTools.Text = "Tools"
        '
        'msmnuHelp
        '
        Me.msmnuHelp.Name = "msmnuHelp"
        Me.msmnuHelp.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.msmnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.msmnuHelp.Text = "Help"
        '
        'btnCopyCase
        '
        Me.btnCopyCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyCase.Image = My.Resources.Resources.Documents_16
        Me.btnCopyCase.Name = "btnCopyCase"
        Me.btnCopyCase.Size = New System.Drawing.Size(202, 22)
        Me.btnCopyCase.Text = "Copy Case"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(946, 643)
        Me.Controls.Add(Me.utmMain)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.EnterBehavesAsTab = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.SupportSizePersistance = False
        Me.Text = "Benchmark Client"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.utMDI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.UltraSpell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
