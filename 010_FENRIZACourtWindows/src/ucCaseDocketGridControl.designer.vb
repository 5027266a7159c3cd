Imports System.ComponentModel
Imports Infragistics.Win.Misc
Imports System.Windows.Forms
Imports System.Drawing
Imports Infragistics.Win

Partial Class ucCaseDocketGridControl
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseDocketGridControl))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlImageControl = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.utcRightSide = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.utcRightSideSharedPage = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlHolder = New System.Windows.Forms.Panel()
        Me.ugbImageControl = New Infragistics.Win.Misc.UltraGroupBox()
        Me.splImageControl = New System.Windows.Forms.Splitter()
        Me.pnlGridControl = New System.Windows.Forms.Panel()
        Me.pnlGridControl_Fill_Panel = New System.Windows.Forms.Panel()
        Me.utmDockets = New System.Windows.Forms.ToolStrip()
        Me.utmDocketsContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsHighLiteDocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsRecordDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnGetRecordedDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsRecallDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsMoveDocketUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMoveDocketDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsShowAsNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsHideImageFromWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsHideEntireDocketFromWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsAlwaysShowDocketAndImageOnWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintCurrentDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintAllDocuments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsViewNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeleteDocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssVOR = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCompleteVOR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnResetVOR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAddCaseTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCopyCaseDocketID = New System.Windows.Forms.ToolStripMenuItem()
        Me.btneRecord = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHilite = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDeleteDocket = New System.Windows.Forms.ToolStripButton()
        Me.mnuTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuPrintDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintCurrentDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintAllDocuments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnShowAsNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHideImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHideDocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAlwaysShowDocketAndImageOnWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSendDocuments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTotalDocumentPageCountForCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCopyImages = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPasteImages = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMultiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnViewNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSendEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddImageToAttachments = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClearAttachments = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAssignPetition = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAssignReferenceNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUnAssignReferenceNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEditReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditRegistryFlag = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditGarnishmentFlag = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddSig = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaddSig5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTextStamp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddSeal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSealDocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUnSealDocket = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRestampERecord = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnResendERecordImages = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCompleteVOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnResetVOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssRedaction = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSendToRedaction = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssPendingEmail = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSendPendingEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCancelPendingEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFinalizeDoccument = New System.Windows.Forms.ToolStripButton()
        Me.lblFind = New System.Windows.Forms.ToolStripLabel()
        Me.txtSearchText = New System.Windows.Forms.ToolStripTextBox()
        Me.btnFindNext = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDocketUp = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDocketDown = New System.Windows.Forms.ToolStripButton()
        Me.mnuPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.lblRegistryFlag = New System.Windows.Forms.ToolStripLabel()
        Me.cboRegistryFlagCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.udmDockets = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._ucCaseDocketGridControlAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl()
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.utcRightSide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcRightSide.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlHolder.SuspendLayout()
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbImageControl.SuspendLayout()
        Me.pnlGridControl.SuspendLayout()
        Me.utmDockets.SuspendLayout()
        Me.utmDocketsContext.SuspendLayout()
        CType(Me.udmDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlImageControl)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(444, 381)
        '
        'pnlImageControl
        '
        Me.pnlImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlImageControl.Name = "pnlImageControl"
        Me.pnlImageControl.Size = New System.Drawing.Size(444, 381)
        Me.pnlImageControl.TabIndex = 2
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.pnlData)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(444, 381)
        '
        'pnlData
        '
        Me.pnlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlData.Location = New System.Drawing.Point(0, 0)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(444, 381)
        Me.pnlData.TabIndex = 0
        '
        'utcRightSide
        '
        Me.utcRightSide.Controls.Add(Me.utcRightSideSharedPage)
        Me.utcRightSide.Controls.Add(Me.UltraTabPageControl1)
        Me.utcRightSide.Controls.Add(Me.UltraTabPageControl2)
        Me.utcRightSide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcRightSide.Location = New System.Drawing.Point(0, 27)
        Me.utcRightSide.Name = "utcRightSide"
        Me.utcRightSide.SharedControlsPage = Me.utcRightSideSharedPage
        Me.utcRightSide.Size = New System.Drawing.Size(444, 381)
        Me.utcRightSide.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio2005
        Me.utcRightSide.TabIndex = 3
        UltraTab1.Key = "Image"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Image"
        UltraTab2.Key = "Data"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Data"
        Me.utcRightSide.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        '
        'utcRightSideSharedPage
        '
        Me.utcRightSideSharedPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.utcRightSideSharedPage.Name = "utcRightSideSharedPage"
        Me.utcRightSideSharedPage.Size = New System.Drawing.Size(444, 381)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlHolder)
        Me.pnlMain.Controls.Add(Me.splImageControl)
        Me.pnlMain.Controls.Add(Me.pnlGridControl)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1047, 408)
        Me.pnlMain.TabIndex = 0
        '
        'pnlHolder
        '
        Me.pnlHolder.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlHolder.Controls.Add(Me.ugbImageControl)
        Me.pnlHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHolder.Location = New System.Drawing.Point(603, 0)
        Me.pnlHolder.Name = "pnlHolder"
        Me.pnlHolder.Size = New System.Drawing.Size(444, 408)
        Me.pnlHolder.TabIndex = 5
        '
        'ugbImageControl
        '
        Me.ugbImageControl.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2003Ribbon
        Me.ugbImageControl.Controls.Add(Me.utcRightSide)
        Me.ugbImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbImageControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance9.FontData.BoldAsString = "False"
        Appearance9.FontData.Name = "Tahoma"
        Appearance9.FontData.SizeInPoints = 14.0!
        Me.ugbImageControl.HeaderAppearance = Appearance9
        Me.ugbImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ugbImageControl.Name = "ugbImageControl"
        Me.ugbImageControl.Size = New System.Drawing.Size(444, 408)
        Me.ugbImageControl.TabIndex = 4
        Me.ugbImageControl.Tag = ""
        Me.ugbImageControl.Text = "  "
        '
        'splImageControl
        '
        Me.splImageControl.BackColor = System.Drawing.Color.AliceBlue
        Me.splImageControl.Location = New System.Drawing.Point(600, 0)
        Me.splImageControl.Name = "splImageControl"
        Me.splImageControl.Size = New System.Drawing.Size(3, 408)
        Me.splImageControl.TabIndex = 1
        Me.splImageControl.TabStop = False
        '
        'pnlGridControl
        '
        Me.pnlGridControl.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlGridControl.Controls.Add(Me.pnlGridControl_Fill_Panel)
        Me.pnlGridControl.Controls.Add(Me.utmDockets)
        Me.pnlGridControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGridControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlGridControl.Name = "pnlGridControl"
        Me.pnlGridControl.Size = New System.Drawing.Size(600, 408)
        Me.pnlGridControl.TabIndex = 0
        '
        'pnlGridControl_Fill_Panel
        '
        Me.pnlGridControl_Fill_Panel.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlGridControl_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlGridControl_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGridControl_Fill_Panel.Location = New System.Drawing.Point(0, 27)
        Me.pnlGridControl_Fill_Panel.Name = "pnlGridControl_Fill_Panel"
        Me.pnlGridControl_Fill_Panel.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlGridControl_Fill_Panel.Size = New System.Drawing.Size(600, 381)
        Me.pnlGridControl_Fill_Panel.TabIndex = 0
        '
        'utmDockets
        '
        Me.utmDockets.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmDockets.ContextMenuStrip = Me.utmDocketsContext
        Me.utmDockets.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmDockets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btneRecord, Me.ToolStripSeparator1, Me.btnHilite, Me.ToolStripSeparator2, Me.btnDeleteDocket, Me.mnuTools, Me.btnFinalizeDoccument, Me.lblFind, Me.txtSearchText, Me.btnFindNext, Me.btnMoveDocketUp, Me.btnMoveDocketDown, Me.mnuPrint, Me.lblRegistryFlag, Me.cboRegistryFlagCombo})
        Me.utmDockets.Location = New System.Drawing.Point(0, 0)
        Me.utmDockets.Name = "utmDockets"
        Me.utmDockets.Size = New System.Drawing.Size(600, 27)
        Me.utmDockets.TabIndex = 5
        Me.utmDockets.Text = "ToolStrip1"
        '
        'utmDocketsContext
        '
        Me.utmDocketsContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsHighLiteDocket, Me.cmsRecordDocument, Me.btnGetRecordedDocument, Me.ToolStripSeparator13, Me.cmsRecallDocument, Me.ToolStripSeparator14, Me.cmsMoveDocketUp, Me.cmsMoveDocketDown, Me.ToolStripSeparator15, Me.cmsHide, Me.cmsPrint, Me.ToolStripSeparator16, Me.cmsViewNote, Me.cmsDeleteDocket, Me.tssVOR, Me.btnCompleteVOR2, Me.btnResetVOR2, Me.ToolStripSeparator18, Me.btnAddCaseTask, Me.ToolStripSeparator19, Me.btnCopyCaseDocketID})
        Me.utmDocketsContext.Name = "utmDocketsContext"
        Me.utmDocketsContext.Size = New System.Drawing.Size(247, 354)
        '
        'cmsHighLiteDocket
        '
        Me.cmsHighLiteDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsHighLiteDocket.Image = My.Resources.Resources.hilite_Pen_16
        Me.cmsHighLiteDocket.Name = "cmsHighLiteDocket"
        Me.cmsHighLiteDocket.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.cmsHighLiteDocket.Size = New System.Drawing.Size(246, 22)
        Me.cmsHighLiteDocket.Text = "Highlight Docket"
        Me.cmsHighLiteDocket.ToolTipText = "Highlight Docket"
        '
        'cmsRecordDocument
        '
        Me.cmsRecordDocument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsRecordDocument.Image = My.Resources.Resources.RecordedDocument_16
        Me.cmsRecordDocument.Name = "cmsRecordDocument"
        Me.cmsRecordDocument.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.cmsRecordDocument.Size = New System.Drawing.Size(246, 22)
        Me.cmsRecordDocument.Text = "Record Document"
        Me.cmsRecordDocument.ToolTipText = "Record Document"
        '
        'btnGetRecordedDocument
        '
        Me.btnGetRecordedDocument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnGetRecordedDocument.Image = My.Resources.Resources.ReRecord
        Me.btnGetRecordedDocument.Name = "btnGetRecordedDocument"
        Me.btnGetRecordedDocument.Size = New System.Drawing.Size(246, 22)
        Me.btnGetRecordedDocument.Text = "Re-Retrieve Recorded Document"
        Me.btnGetRecordedDocument.ToolTipText = "Re-Retrieve Recorded Document"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(243, 6)
        '
        'cmsRecallDocument
        '
        Me.cmsRecallDocument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsRecallDocument.Image = My.Resources.Resources.charges_clear_sentencing_16
        Me.cmsRecallDocument.Name = "cmsRecallDocument"
        Me.cmsRecallDocument.Size = New System.Drawing.Size(246, 22)
        Me.cmsRecallDocument.Text = "Recall Document"
        Me.cmsRecallDocument.ToolTipText = "Recall Document"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(243, 6)
        '
        'cmsMoveDocketUp
        '
        Me.cmsMoveDocketUp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsMoveDocketUp.Image = My.Resources.Resources.ArrowUp_16
        Me.cmsMoveDocketUp.Name = "cmsMoveDocketUp"
        Me.cmsMoveDocketUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.cmsMoveDocketUp.Size = New System.Drawing.Size(246, 22)
        Me.cmsMoveDocketUp.Text = "Move Docket Up"
        Me.cmsMoveDocketUp.ToolTipText = "Move Docket Up"
        '
        'cmsMoveDocketDown
        '
        Me.cmsMoveDocketDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsMoveDocketDown.Image = My.Resources.Resources.ArrowDown_16
        Me.cmsMoveDocketDown.Name = "cmsMoveDocketDown"
        Me.cmsMoveDocketDown.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.cmsMoveDocketDown.Size = New System.Drawing.Size(246, 22)
        Me.cmsMoveDocketDown.Text = "Move Docket Down"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(243, 6)
        '
        'cmsHide
        '
        Me.cmsHide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsShowAsNormal, Me.cmsHideImageFromWeb, Me.cmsHideEntireDocketFromWeb, Me.cmsAlwaysShowDocketAndImageOnWeb})
        Me.cmsHide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsHide.Name = "cmsHide"
        Me.cmsHide.Size = New System.Drawing.Size(246, 22)
        Me.cmsHide.Text = "Hide"
        '
        'cmsShowAsNormal
        '
        Me.cmsShowAsNormal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsShowAsNormal.Name = "cmsShowAsNormal"
        Me.cmsShowAsNormal.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.cmsShowAsNormal.Size = New System.Drawing.Size(290, 22)
        Me.cmsShowAsNormal.Text = "Show As Normal"
        '
        'cmsHideImageFromWeb
        '
        Me.cmsHideImageFromWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsHideImageFromWeb.Name = "cmsHideImageFromWeb"
        Me.cmsHideImageFromWeb.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.cmsHideImageFromWeb.Size = New System.Drawing.Size(290, 22)
        Me.cmsHideImageFromWeb.Text = "Hide Image From Web"
        '
        'cmsHideEntireDocketFromWeb
        '
        Me.cmsHideEntireDocketFromWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsHideEntireDocketFromWeb.Name = "cmsHideEntireDocketFromWeb"
        Me.cmsHideEntireDocketFromWeb.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.cmsHideEntireDocketFromWeb.Size = New System.Drawing.Size(290, 22)
        Me.cmsHideEntireDocketFromWeb.Text = "Hide Entire Docket From Web"
        Me.cmsHideEntireDocketFromWeb.ToolTipText = "Hide Entire Docket From Web"
        '
        'cmsAlwaysShowDocketAndImageOnWeb
        '
        Me.cmsAlwaysShowDocketAndImageOnWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsAlwaysShowDocketAndImageOnWeb.Name = "cmsAlwaysShowDocketAndImageOnWeb"
        Me.cmsAlwaysShowDocketAndImageOnWeb.Size = New System.Drawing.Size(290, 22)
        Me.cmsAlwaysShowDocketAndImageOnWeb.Text = "Always Show Docket And Image On Web"
        Me.cmsAlwaysShowDocketAndImageOnWeb.ToolTipText = "Always Show Docket And Image On Web"
        '
        'cmsPrint
        '
        Me.cmsPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPrintCurrentDocument, Me.cmsPrintAllDocuments})
        Me.cmsPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsPrint.Name = "cmsPrint"
        Me.cmsPrint.Size = New System.Drawing.Size(246, 22)
        Me.cmsPrint.Text = "Print"
        Me.cmsPrint.ToolTipText = "Print"
        '
        'cmsPrintCurrentDocument
        '
        Me.cmsPrintCurrentDocument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsPrintCurrentDocument.Name = "cmsPrintCurrentDocument"
        Me.cmsPrintCurrentDocument.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmsPrintCurrentDocument.Size = New System.Drawing.Size(239, 22)
        Me.cmsPrintCurrentDocument.Text = "Print Current Document"
        '
        'cmsPrintAllDocuments
        '
        Me.cmsPrintAllDocuments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsPrintAllDocuments.Name = "cmsPrintAllDocuments"
        Me.cmsPrintAllDocuments.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.cmsPrintAllDocuments.Size = New System.Drawing.Size(239, 22)
        Me.cmsPrintAllDocuments.Text = "Print All Documents"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(243, 6)
        '
        'cmsViewNote
        '
        Me.cmsViewNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsViewNote.Image = My.Resources.Resources.Push_Pin_and_Note16
        Me.cmsViewNote.Name = "cmsViewNote"
        Me.cmsViewNote.Size = New System.Drawing.Size(246, 22)
        Me.cmsViewNote.Text = "View Note"
        '
        'cmsDeleteDocket
        '
        Me.cmsDeleteDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.cmsDeleteDocket.Image = My.Resources.Resources.Delete_16
        Me.cmsDeleteDocket.Name = "cmsDeleteDocket"
        Me.cmsDeleteDocket.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.cmsDeleteDocket.Size = New System.Drawing.Size(246, 22)
        Me.cmsDeleteDocket.Text = "Delete Docket"
        Me.cmsDeleteDocket.ToolTipText = "Delete Docket"
        '
        'tssVOR
        '
        Me.tssVOR.Name = "tssVOR"
        Me.tssVOR.Size = New System.Drawing.Size(243, 6)
        '
        'btnCompleteVOR2
        '
        Me.btnCompleteVOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCompleteVOR2.Name = "btnCompleteVOR2"
        Me.btnCompleteVOR2.Size = New System.Drawing.Size(246, 22)
        Me.btnCompleteVOR2.Text = "Complete View On Request"
        Me.btnCompleteVOR2.ToolTipText = "Complete View On Request"
        '
        'btnResetVOR2
        '
        Me.btnResetVOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnResetVOR2.Name = "btnResetVOR2"
        Me.btnResetVOR2.Size = New System.Drawing.Size(246, 22)
        Me.btnResetVOR2.Text = "Reset View On Request"
        Me.btnResetVOR2.ToolTipText = "Reset View On Request"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(243, 6)
        '
        'btnAddCaseTask
        '
        Me.btnAddCaseTask.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddCaseTask.Name = "btnAddCaseTask"
        Me.btnAddCaseTask.Size = New System.Drawing.Size(246, 22)
        Me.btnAddCaseTask.Text = "Add Case Task"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(243, 6)
        '
        'btnCopyCaseDocketID
        '
        Me.btnCopyCaseDocketID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyCaseDocketID.Name = "btnCopyCaseDocketID"
        Me.btnCopyCaseDocketID.Size = New System.Drawing.Size(246, 22)
        Me.btnCopyCaseDocketID.Text = "Copy CaseDocketID"
        '
        'btneRecord
        '
        Me.btneRecord.AccessibleName = "DocketActions"
        Me.btneRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btneRecord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btneRecord.Image = My.Resources.Resources.RecordedDocument_16
        Me.btneRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btneRecord.Name = "btneRecord"
        Me.btneRecord.Size = New System.Drawing.Size(23, 24)
        Me.btneRecord.Text = "&Record Document"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'btnHilite
        '
        Me.btnHilite.AccessibleName = "DocketActions"
        Me.btnHilite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHilite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnHilite.Image = My.Resources.Resources.hilite_Pen_16
        Me.btnHilite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHilite.Name = "btnHilite"
        Me.btnHilite.Size = New System.Drawing.Size(23, 24)
        Me.btnHilite.Text = "&Highlight Document"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'btnDeleteDocket
        '
        Me.btnDeleteDocket.AccessibleName = "DocketActions"
        Me.btnDeleteDocket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeleteDocket.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteDocket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteDocket.Name = "btnDeleteDocket"
        Me.btnDeleteDocket.Size = New System.Drawing.Size(23, 24)
        Me.btnDeleteDocket.Text = "&Delete Docket"
        '
        'mnuTools
        '
        Me.mnuTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintDoc, Me.mnuHide, Me.btnSendDocuments, Me.ToolStripSeparator3, Me.btnTotalDocumentPageCountForCase, Me.ToolStripSeparator4, Me.btnCopyImages, Me.btnPasteImages, Me.btnMultiEdit, Me.ToolStripSeparator5, Me.btnViewNote, Me.ToolStripSeparator6, Me.btnSendEmail, Me.btnAddImageToAttachments, Me.btnClearAttachments, Me.btnAssignPetition, Me.ToolStripSeparator7, Me.btnAssignReferenceNumber, Me.btnUnAssignReferenceNumber, Me.ToolStripSeparator8, Me.btnEditReport, Me.btnEditRegistryFlag, Me.btnEditGarnishmentFlag, Me.ToolStripSeparator9, Me.mnuAddSig, Me.mnuAddTextStamp, Me.mnuAddSeal, Me.ToolStripSeparator10, Me.btnSealDocket, Me.ToolStripSeparator11, Me.btnUnSealDocket, Me.ToolStripSeparator12, Me.btnRestampERecord, Me.btnResendERecordImages, Me.ToolStripSeparator17, Me.btnCompleteVOR, Me.btnResetVOR, Me.tssRedaction, Me.btnSendToRedaction, Me.tssPendingEmail, Me.btnSendPendingEmail, Me.btnCancelPendingEmail})
        Me.mnuTools.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuTools.Image = CType(resources.GetObject("mnuTools.Image"), System.Drawing.Image)
        Me.mnuTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 24)
        Me.mnuTools.Text = "T&ools"
        '
        'mnuPrintDoc
        '
        Me.mnuPrintDoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrintCurrentDocument, Me.btnPrintAllDocuments})
        Me.mnuPrintDoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuPrintDoc.Name = "mnuPrintDoc"
        Me.mnuPrintDoc.Size = New System.Drawing.Size(273, 22)
        Me.mnuPrintDoc.Text = "&Print"
        '
        'btnPrintCurrentDocument
        '
        Me.btnPrintCurrentDocument.AccessibleName = "Print"
        Me.btnPrintCurrentDocument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintCurrentDocument.Name = "btnPrintCurrentDocument"
        Me.btnPrintCurrentDocument.Size = New System.Drawing.Size(201, 22)
        Me.btnPrintCurrentDocument.Text = "Print &Current Document"
        Me.btnPrintCurrentDocument.ToolTipText = "Print Current Document"
        '
        'btnPrintAllDocuments
        '
        Me.btnPrintAllDocuments.AccessibleName = "Print"
        Me.btnPrintAllDocuments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintAllDocuments.Name = "btnPrintAllDocuments"
        Me.btnPrintAllDocuments.Size = New System.Drawing.Size(201, 22)
        Me.btnPrintAllDocuments.Text = "Print &All Documents"
        Me.btnPrintAllDocuments.ToolTipText = "Print All Documents"
        '
        'mnuHide
        '
        Me.mnuHide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShowAsNormal, Me.btnHideImage, Me.btnHideDocket, Me.btnAlwaysShowDocketAndImageOnWeb})
        Me.mnuHide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuHide.Name = "mnuHide"
        Me.mnuHide.Size = New System.Drawing.Size(273, 22)
        Me.mnuHide.Text = "H&ide"
        Me.mnuHide.ToolTipText = "Hide"
        '
        'btnShowAsNormal
        '
        Me.btnShowAsNormal.AccessibleName = "Hide"
        Me.btnShowAsNormal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnShowAsNormal.Name = "btnShowAsNormal"
        Me.btnShowAsNormal.Size = New System.Drawing.Size(290, 22)
        Me.btnShowAsNormal.Text = "Show As &Normal"
        Me.btnShowAsNormal.ToolTipText = "Show As Normal"
        '
        'btnHideImage
        '
        Me.btnHideImage.AccessibleName = "Hide"
        Me.btnHideImage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnHideImage.Name = "btnHideImage"
        Me.btnHideImage.Size = New System.Drawing.Size(290, 22)
        Me.btnHideImage.Text = "Hide Image From &Web"
        Me.btnHideImage.ToolTipText = "Hide Image From Web"
        '
        'btnHideDocket
        '
        Me.btnHideDocket.AccessibleName = "Hide"
        Me.btnHideDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnHideDocket.Name = "btnHideDocket"
        Me.btnHideDocket.Size = New System.Drawing.Size(290, 22)
        Me.btnHideDocket.Text = "Hide Entire Doc&ket From Web"
        Me.btnHideDocket.ToolTipText = "Hide Entire Docket From Web"
        '
        'btnAlwaysShowDocketAndImageOnWeb
        '
        Me.btnAlwaysShowDocketAndImageOnWeb.AccessibleName = "Hide"
        Me.btnAlwaysShowDocketAndImageOnWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAlwaysShowDocketAndImageOnWeb.Name = "btnAlwaysShowDocketAndImageOnWeb"
        Me.btnAlwaysShowDocketAndImageOnWeb.Size = New System.Drawing.Size(290, 22)
        Me.btnAlwaysShowDocketAndImageOnWeb.Text = "Always Show Docket And Image On Web"
        Me.btnAlwaysShowDocketAndImageOnWeb.ToolTipText = "Always Show Docket And Image On Web"
        '
        'btnSendDocuments
        '
        Me.btnSendDocuments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendDocuments.Image = My.Resources.Resources.Documents_16
        Me.btnSendDocuments.Name = "btnSendDocuments"
        Me.btnSendDocuments.Size = New System.Drawing.Size(273, 22)
        Me.btnSendDocuments.Text = "Send Documents"
        Me.btnSendDocuments.ToolTipText = "Send Documents"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(270, 6)
        '
        'btnTotalDocumentPageCountForCase
        '
        Me.btnTotalDocumentPageCountForCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnTotalDocumentPageCountForCase.Name = "btnTotalDocumentPageCountForCase"
        Me.btnTotalDocumentPageCountForCase.Size = New System.Drawing.Size(273, 22)
        Me.btnTotalDocumentPageCountForCase.Text = "Total Document Page Count For Case"
        Me.btnTotalDocumentPageCountForCase.ToolTipText = "Total Document Page Count For Case"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(270, 6)
        '
        'btnCopyImages
        '
        Me.btnCopyImages.AccessibleName = "DocketActions"
        Me.btnCopyImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyImages.Name = "btnCopyImages"
        Me.btnCopyImages.Size = New System.Drawing.Size(273, 22)
        Me.btnCopyImages.Text = "Copy Images"
        Me.btnCopyImages.ToolTipText = "Copy Images"
        '
        'btnPasteImages
        '
        Me.btnPasteImages.AccessibleName = "DocketActions"
        Me.btnPasteImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPasteImages.Name = "btnPasteImages"
        Me.btnPasteImages.Size = New System.Drawing.Size(273, 22)
        Me.btnPasteImages.Text = "Paste Images"
        Me.btnPasteImages.ToolTipText = "Paste Images"
        '
        'btnMultiEdit
        '
        Me.btnMultiEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMultiEdit.Name = "btnMultiEdit"
        Me.btnMultiEdit.Size = New System.Drawing.Size(273, 22)
        Me.btnMultiEdit.Text = "Multi Edit Function"
        Me.btnMultiEdit.ToolTipText = "Multi Edit Function"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(270, 6)
        '
        'btnViewNote
        '
        Me.btnViewNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnViewNote.Image = My.Resources.Resources.Push_Pin_and_Note16
        Me.btnViewNote.Name = "btnViewNote"
        Me.btnViewNote.Size = New System.Drawing.Size(273, 22)
        Me.btnViewNote.Text = "View Note"
        Me.btnViewNote.ToolTipText = "View Note"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(270, 6)
        '
        'btnSendEmail
        '
        Me.btnSendEmail.AccessibleName = "EMail"
        Me.btnSendEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(273, 22)
        Me.btnSendEmail.Text = "Send Email"
        Me.btnSendEmail.ToolTipText = "Send Email"
        '
        'btnAddImageToAttachments
        '
        Me.btnAddImageToAttachments.AccessibleName = "EMail"
        Me.btnAddImageToAttachments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddImageToAttachments.Name = "btnAddImageToAttachments"
        Me.btnAddImageToAttachments.Size = New System.Drawing.Size(273, 22)
        Me.btnAddImageToAttachments.Text = "Add Image To Attachments"
        Me.btnAddImageToAttachments.ToolTipText = "Add Image To Attachments"
        '
        'btnClearAttachments
        '
        Me.btnClearAttachments.AccessibleName = "EMail"
        Me.btnClearAttachments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnClearAttachments.Name = "btnClearAttachments"
        Me.btnClearAttachments.Size = New System.Drawing.Size(273, 22)
        Me.btnClearAttachments.Text = "Clear Attachments"
        Me.btnClearAttachments.ToolTipText = "Clear Attachments"
        '
        'btnAssignPetition
        '
        Me.btnAssignPetition.AccessibleName = "EMail"
        Me.btnAssignPetition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAssignPetition.Name = "btnAssignPetition"
        Me.btnAssignPetition.Size = New System.Drawing.Size(273, 22)
        Me.btnAssignPetition.Text = "Assign Petition(s)"
        Me.btnAssignPetition.ToolTipText = "Assign Petition(s)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(270, 6)
        '
        'btnAssignReferenceNumber
        '
        Me.btnAssignReferenceNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAssignReferenceNumber.Name = "btnAssignReferenceNumber"
        Me.btnAssignReferenceNumber.Size = New System.Drawing.Size(273, 22)
        Me.btnAssignReferenceNumber.Text = "Assign Reference Number"
        Me.btnAssignReferenceNumber.ToolTipText = "Assign Reference Number"
        '
        'btnUnAssignReferenceNumber
        '
        Me.btnUnAssignReferenceNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUnAssignReferenceNumber.Name = "btnUnAssignReferenceNumber"
        Me.btnUnAssignReferenceNumber.Size = New System.Drawing.Size(273, 22)
        Me.btnUnAssignReferenceNumber.Text = "Un-Assign Reference Number"
        Me.btnUnAssignReferenceNumber.ToolTipText = "Un-Assign Reference Number"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(270, 6)
        '
        'btnEditReport
        '
        Me.btnEditReport.AccessibleName = "Edit"
        Me.btnEditReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEditReport.Name = "btnEditReport"
        Me.btnEditReport.Size = New System.Drawing.Size(273, 22)
        Me.btnEditReport.Text = "Edit Report"
        Me.btnEditReport.ToolTipText = "Edit Report"
        '
        'btnEditRegistryFlag
        '
        Me.btnEditRegistryFlag.AccessibleName = "Edit"
        Me.btnEditRegistryFlag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEditRegistryFlag.Name = "btnEditRegistryFlag"
        Me.btnEditRegistryFlag.Size = New System.Drawing.Size(273, 22)
        Me.btnEditRegistryFlag.Text = "Edit Registry Flag"
        Me.btnEditRegistryFlag.ToolTipText = "Edit Registry Flag"
        '
        'btnEditGarnishmentFlag
        '
        Me.btnEditGarnishmentFlag.AccessibleName = "Edit"
        Me.btnEditGarnishmentFlag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEditGarnishmentFlag.Name = "btnEditGarnishmentFlag"
        Me.btnEditGarnishmentFlag.Size = New System.Drawing.Size(273, 22)
        Me.btnEditGarnishmentFlag.Text = "Edit Garnishment Flag"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(270, 6)
        '
        'mnuAddSig
        '
        Me.mnuAddSig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnaddSig1, Me.btnaddSig0, Me.btnaddSig4, Me.btnaddSig2, Me.btnaddSig3, Me.btnaddSig8, Me.btnaddSig7, Me.btnaddSig9, Me.btnaddSig10, Me.btnaddSig6, Me.btnaddSig5})
        Me.mnuAddSig.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuAddSig.Name = "mnuAddSig"
        Me.mnuAddSig.Size = New System.Drawing.Size(273, 22)
        Me.mnuAddSig.Text = "Add Signature To Image"
        Me.mnuAddSig.ToolTipText = "Add Signature To Image"
        '
        'btnaddSig1
        '
        Me.btnaddSig1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig1.Name = "btnaddSig1"
        Me.btnaddSig1.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig1.Text = "Judge"
        Me.btnaddSig1.ToolTipText = "Judge"
        '
        'btnaddSig0
        '
        Me.btnaddSig0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig0.Name = "btnaddSig0"
        Me.btnaddSig0.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig0.Text = "Magistrate"
        Me.btnaddSig0.ToolTipText = "Magistrate"
        '
        'btnaddSig4
        '
        Me.btnaddSig4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig4.Name = "btnaddSig4"
        Me.btnaddSig4.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig4.Text = "Officer"
        Me.btnaddSig4.ToolTipText = "Officer"
        '
        'btnaddSig2
        '
        Me.btnaddSig2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig2.Name = "btnaddSig2"
        Me.btnaddSig2.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig2.Text = "Defendant"
        Me.btnaddSig2.ToolTipText = "Defendant"
        '
        'btnaddSig3
        '
        Me.btnaddSig3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig3.Name = "btnaddSig3"
        Me.btnaddSig3.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig3.Text = "Plaintiff"
        Me.btnaddSig3.ToolTipText = "Plaintiff"
        '
        'btnaddSig8
        '
        Me.btnaddSig8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig8.Name = "btnaddSig8"
        Me.btnaddSig8.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig8.Text = "Current User"
        Me.btnaddSig8.ToolTipText = "Current User"
        '
        'btnaddSig7
        '
        Me.btnaddSig7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig7.Name = "btnaddSig7"
        Me.btnaddSig7.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig7.Text = "Date"
        Me.btnaddSig7.ToolTipText = "Date"
        '
        'btnaddSig9
        '
        Me.btnaddSig9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig9.Name = "btnaddSig9"
        Me.btnaddSig9.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig9.Text = "Current User w/Date"
        Me.btnaddSig9.ToolTipText = "Current User w/Date"
        '
        'btnaddSig10
        '
        Me.btnaddSig10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig10.Name = "btnaddSig10"
        Me.btnaddSig10.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig10.Text = "Current User w/Seal"
        Me.btnaddSig10.ToolTipText = "Current User w/Seal"
        '
        'btnaddSig6
        '
        Me.btnaddSig6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig6.Name = "btnaddSig6"
        Me.btnaddSig6.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig6.Text = "Select Party"
        Me.btnaddSig6.ToolTipText = "Select Party"
        '
        'btnaddSig5
        '
        Me.btnaddSig5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnaddSig5.Name = "btnaddSig5"
        Me.btnaddSig5.Size = New System.Drawing.Size(187, 22)
        Me.btnaddSig5.Text = "Prompt For Signature"
        Me.btnaddSig5.ToolTipText = "Prompt For Signature"
        '
        'mnuAddTextStamp
        '
        Me.mnuAddTextStamp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuAddTextStamp.Name = "mnuAddTextStamp"
        Me.mnuAddTextStamp.Size = New System.Drawing.Size(273, 22)
        Me.mnuAddTextStamp.Text = "Add Text To Image"
        '
        'mnuAddSeal
        '
        Me.mnuAddSeal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuAddSeal.Name = "mnuAddSeal"
        Me.mnuAddSeal.Size = New System.Drawing.Size(273, 22)
        Me.mnuAddSeal.Text = "Add Seal To Image"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(270, 6)
        '
        'btnSealDocket
        '
        Me.btnSealDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSealDocket.Name = "btnSealDocket"
        Me.btnSealDocket.Size = New System.Drawing.Size(273, 22)
        Me.btnSealDocket.Text = "Seal Docket"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(270, 6)
        '
        'btnUnSealDocket
        '
        Me.btnUnSealDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUnSealDocket.Name = "btnUnSealDocket"
        Me.btnUnSealDocket.Size = New System.Drawing.Size(273, 22)
        Me.btnUnSealDocket.Text = "Un-Seal Docket"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(270, 6)
        '
        'btnRestampERecord
        '
        Me.btnRestampERecord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRestampERecord.Name = "btnRestampERecord"
        Me.btnRestampERecord.Size = New System.Drawing.Size(273, 22)
        Me.btnRestampERecord.Text = "Restamp eRecord"
        Me.btnRestampERecord.ToolTipText = "Restamp eRecord"
        '
        'btnResendERecordImages
        '
        Me.btnResendERecordImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnResendERecordImages.Name = "btnResendERecordImages"
        Me.btnResendERecordImages.Size = New System.Drawing.Size(273, 22)
        Me.btnResendERecordImages.Text = "Resend Images to Recording Software"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(270, 6)
        '
        'btnCompleteVOR
        '
        Me.btnCompleteVOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCompleteVOR.Name = "btnCompleteVOR"
        Me.btnCompleteVOR.Size = New System.Drawing.Size(273, 22)
        Me.btnCompleteVOR.Text = "Complete View On Request"
        Me.btnCompleteVOR.ToolTipText = "Complete View On Request"
        '
        'btnResetVOR
        '
        Me.btnResetVOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnResetVOR.Name = "btnResetVOR"
        Me.btnResetVOR.Size = New System.Drawing.Size(273, 22)
        Me.btnResetVOR.Text = "Reset View On Request"
        Me.btnResetVOR.ToolTipText = "Reset View On Request"
        '
        'tssRedaction
        '
        Me.tssRedaction.Name = "tssRedaction"
        Me.tssRedaction.Size = New System.Drawing.Size(270, 6)
        '
        'btnSendToRedaction
        '
        Me.btnSendToRedaction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendToRedaction.Name = "btnSendToRedaction"
        Me.btnSendToRedaction.Size = New System.Drawing.Size(273, 22)
        Me.btnSendToRedaction.Text = "Send To Redaction"
        Me.btnSendToRedaction.ToolTipText = "Send To Redaction"
        '
        'tssPendingEmail
        '
        Me.tssPendingEmail.Name = "tssPendingEmail"
        Me.tssPendingEmail.Size = New System.Drawing.Size(270, 6)
        Me.tssPendingEmail.Visible = False
        '
        'btnSendPendingEmail
        '
        Me.btnSendPendingEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendPendingEmail.Image = My.Resources.Resources.Email_4_Check
        Me.btnSendPendingEmail.Name = "btnSendPendingEmail"
        Me.btnSendPendingEmail.Size = New System.Drawing.Size(273, 22)
        Me.btnSendPendingEmail.Text = "Send Pending Email"
        Me.btnSendPendingEmail.Visible = False
        '
        'btnCancelPendingEmail
        '
        Me.btnCancelPendingEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCancelPendingEmail.Image = My.Resources.Resources.Email_4_Delete
        Me.btnCancelPendingEmail.Name = "btnCancelPendingEmail"
        Me.btnCancelPendingEmail.Size = New System.Drawing.Size(273, 22)
        Me.btnCancelPendingEmail.Text = "Cancel Pending Email"
        Me.btnCancelPendingEmail.Visible = False
        '
        'btnFinalizeDoccument
        '
        Me.btnFinalizeDoccument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFinalizeDoccument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnFinalizeDoccument.Image = My.Resources.Resources.Document_Sign_16
        Me.btnFinalizeDoccument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFinalizeDoccument.Name = "btnFinalizeDoccument"
        Me.btnFinalizeDoccument.Size = New System.Drawing.Size(23, 24)
        Me.btnFinalizeDoccument.Text = "Finalize Document"
        Me.btnFinalizeDoccument.Visible = False
        '
        'lblFind
        '
        Me.lblFind.AccessibleName = "Search"
        Me.lblFind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(33, 24)
        Me.lblFind.Text = "Find:"
        '
        'txtSearchText
        '
        Me.txtSearchText.AccessibleName = "Search"
        Me.txtSearchText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(100, 27)
        '
        'btnFindNext
        '
        Me.btnFindNext.AccessibleName = "Search"
        Me.btnFindNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFindNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnFindNext.Image = My.Resources.Resources.Window_Search_16
        Me.btnFindNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFindNext.Name = "btnFindNext"
        Me.btnFindNext.Size = New System.Drawing.Size(23, 24)
        Me.btnFindNext.Text = "Find Next"
        '
        'btnMoveDocketUp
        '
        Me.btnMoveDocketUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveDocketUp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMoveDocketUp.Image = My.Resources.Resources.ArrowUp_16
        Me.btnMoveDocketUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveDocketUp.Name = "btnMoveDocketUp"
        Me.btnMoveDocketUp.Size = New System.Drawing.Size(23, 24)
        Me.btnMoveDocketUp.Text = "Move Docket Up"
        '
        'btnMoveDocketDown
        '
        Me.btnMoveDocketDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveDocketDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMoveDocketDown.Image = My.Resources.Resources.ArrowDown_16
        Me.btnMoveDocketDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveDocketDown.Name = "btnMoveDocketDown"
        Me.btnMoveDocketDown.Size = New System.Drawing.Size(23, 24)
        Me.btnMoveDocketDown.Text = "Move Docket Down"
        '
        'mnuPrint
        '
        Me.mnuPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(45, 24)
        Me.mnuPrint.Text = "Print"
        '
        'lblRegistryFlag
        '
        Me.lblRegistryFlag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblRegistryFlag.Name = "lblRegistryFlag"
        Me.lblRegistryFlag.Size = New System.Drawing.Size(77, 24)
        Me.lblRegistryFlag.Text = "Registry Flag:"
        '
        'cboRegistryFlagCombo
        '
        Me.cboRegistryFlagCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegistryFlagCombo.Name = "cboRegistryFlagCombo"
        Me.cboRegistryFlagCombo.Size = New System.Drawing.Size(150, 23)
        Me.cboRegistryFlagCombo.ToolTipText = "Filter By Registry Flag"
        '
        'udmDockets
        '
        Me.udmDockets.CaptionStyle = Infragistics.Win.UltraWinDock.CaptionStyle.Office2007
        Appearance1.FontData.Name = "Verdana"
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.udmDockets.DefaultPaneSettings.ActiveCaptionAppearance = Appearance1
        Appearance2.FontData.Name = "Verdana"
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.udmDockets.DefaultPaneSettings.ActivePaneAppearance = Appearance2
        Me.udmDockets.DefaultPaneSettings.AllowClose = Infragistics.Win.DefaultableBoolean.False
        Me.udmDockets.DefaultPaneSettings.AllowMaximize = Infragistics.Win.DefaultableBoolean.True
        Me.udmDockets.DefaultPaneSettings.AllowMinimize = Infragistics.Win.DefaultableBoolean.True
        Me.udmDockets.DefaultPaneSettings.AllowPin = Infragistics.Win.DefaultableBoolean.True
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.FontData.Name = "Verdana"
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.udmDockets.DefaultPaneSettings.Appearance = Appearance4
        Me.udmDockets.DefaultPaneSettings.BorderStylePane = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance5.FontData.Name = "Verdana"
        Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.udmDockets.DefaultPaneSettings.CaptionAppearance = Appearance5
        Me.udmDockets.HostControl = Me
        Me.udmDockets.LayoutStyle = Infragistics.Win.UltraWinDock.DockAreaLayoutStyle.Fixed
        Me.udmDockets.SaveSettingsFormat = Infragistics.Win.SaveSettingsFormat.Xml
        Me.udmDockets.SettingsKey = "ucCaseDocketGridControl.udmDockets"
        Me.udmDockets.ShowCloseButton = False
        Me.udmDockets.ShowMaximizeButton = True
        Me.udmDockets.ShowMinimizeButton = True
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.udmDockets.SplitterBarAppearance = Appearance6
        Me.udmDockets.SplitterBarWidth = 2
        Me.udmDockets.WindowStyle = Infragistics.Win.UltraWinDock.WindowStyle.Office2003
        '
        '_ucCaseDocketGridControlUnpinnedTabAreaLeft
        '
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.Name = "_ucCaseDocketGridControlUnpinnedTabAreaLeft"
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.Owner = Me.udmDockets
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.Size = New System.Drawing.Size(0, 408)
        Me._ucCaseDocketGridControlUnpinnedTabAreaLeft.TabIndex = 1
        '
        '_ucCaseDocketGridControlUnpinnedTabAreaRight
        '
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.Location = New System.Drawing.Point(1047, 0)
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.Name = "_ucCaseDocketGridControlUnpinnedTabAreaRight"
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.Owner = Me.udmDockets
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.Size = New System.Drawing.Size(0, 408)
        Me._ucCaseDocketGridControlUnpinnedTabAreaRight.TabIndex = 2
        '
        '_ucCaseDocketGridControlUnpinnedTabAreaTop
        '
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.Name = "_ucCaseDocketGridControlUnpinnedTabAreaTop"
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.Owner = Me.udmDockets
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.Size = New System.Drawing.Size(1047, 0)
        Me._ucCaseDocketGridControlUnpinnedTabAreaTop.TabIndex = 3
        '
        '_ucCaseDocketGridControlUnpinnedTabAreaBottom
        '
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.Location = New System.Drawing.Point(0, 408)
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.Name = "_ucCaseDocketGridControlUnpinnedTabAreaBottom"
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.Owner = Me.udmDockets
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.Size = New System.Drawing.Size(1047, 0)
        Me._ucCaseDocketGridControlUnpinnedTabAreaBottom.TabIndex = 4
        '
        '_ucCaseDocketGridControlAutoHideControl
        '
        Me._ucCaseDocketGridControlAutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControlAutoHideControl.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseDocketGridControlAutoHideControl.Name = "_ucCaseDocketGridControlAutoHideControl"
        Me._ucCaseDocketGridControlAutoHideControl.Owner = Me.udmDockets
        Me._ucCaseDocketGridControlAutoHideControl.Size = New System.Drawing.Size(0, 0)
        Me._ucCaseDocketGridControlAutoHideControl.TabIndex = 5
        '
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Nothing
        '
        'ucCaseDocketGridControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me._ucCaseDocketGridControlAutoHideControl)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me._ucCaseDocketGridControlUnpinnedTabAreaTop)
        Me.Controls.Add(Me._ucCaseDocketGridControlUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._ucCaseDocketGridControlUnpinnedTabAreaLeft)
        Me.Controls.Add(Me._ucCaseDocketGridControlUnpinnedTabAreaRight)
        Me.Name = "ucCaseDocketGridControl"
        Me.Size = New System.Drawing.Size(1047, 408)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.utcRightSide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcRightSide.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlHolder.ResumeLayout(False)
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbImageControl.ResumeLayout(False)
        Me.pnlGridControl.ResumeLayout(False)
        Me.pnlGridControl.PerformLayout()
        Me.utmDockets.ResumeLayout(False)
        Me.utmDockets.PerformLayout()
        Me.utmDocketsContext.ResumeLayout(False)
        CType(Me.udmDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
