Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinSchedule
Imports DradaNo
Imports CrystalDecisions.CrystalReports.Engine
Partial Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanBatch))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.listBoxAutoComplete = New FENRIZA.Court.CourtControls.FENRIZAListBox(Me.components)
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.cmsCutPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fgAlerts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.splImageControl = New System.Windows.Forms.Splitter()
        Me.ugbImageControl = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlViewer = New System.Windows.Forms.Panel()
        Me.pnlHolder = New System.Windows.Forms.Panel()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.btnNewBatch = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintSummary = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintLabel = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintAllLabels = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBadImage = New System.Windows.Forms.ToolStripButton()
        Me.btnAcceptImageCount = New System.Windows.Forms.ToolStripButton()
        Me.btnStartDocket = New System.Windows.Forms.ToolStripButton()
        Me.btnMergeDocket = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMoveDoc = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnMoveNewBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMoveOldBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQueueAction = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCheckInBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMoveNextQueue = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCompleteQueue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFinalize = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAutoLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAssignReferenceNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUnassignReferenceNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnStampAllImages = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyPreviousDocketCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyPreviousCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyBoth = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuScan = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnAddToBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRescanPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRescanDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDeletePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInsertPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAppendPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnChangeBatchFileDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSelectScanner = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnShowUI = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBatchInfo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCaseAlerts = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnCaseStyle = New System.Windows.Forms.ToolStripButton()
        Me.lblCheckedOutStatus = New System.Windows.Forms.ToolStripLabel()
        Me.lblPageCount = New System.Windows.Forms.ToolStripLabel()
        Me.Scan1 = New FENRIZA.Court.Windows.Scan(Me.components)
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlMain.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsCutPaste.SuspendLayout()
        CType(Me.fgAlerts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbImageControl.SuspendLayout()
        Me.pnlHolder.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.fg)
        Me.pnlMain.Controls.Add(Me.listBoxAutoComplete)
        Me.pnlMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMain.Location = New System.Drawing.Point(0, 25)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(386, 618)
        Me.pnlMain.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.AutoResize = True
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.fg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 2
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.Size = New System.Drawing.Size(386, 618)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 4
        '
        'listBoxAutoComplete
        '
        Me.listBoxAutoComplete.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.listBoxAutoComplete.FormattingEnabled = True
        Me.listBoxAutoComplete.Location = New System.Drawing.Point(127, 61)
        Me.listBoxAutoComplete.Name = "listBoxAutoComplete"
        Me.listBoxAutoComplete.Size = New System.Drawing.Size(172, 147)
        Me.listBoxAutoComplete.TabIndex = 5
        Me.listBoxAutoComplete.Visible = False
        '
        'cmsCutPaste
        '
        Me.cmsCutPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem, Me.CancelToolStripMenuItem, Me.AppendToolStripMenuItem, Me.InsertToolStripMenuItem})
        Me.cmsCutPaste.Name = "cmsCutPaste"
        Me.cmsCutPaste.Size = New System.Drawing.Size(117, 114)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'AppendToolStripMenuItem
        '
        Me.AppendToolStripMenuItem.Name = "AppendToolStripMenuItem"
        Me.AppendToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AppendToolStripMenuItem.Text = "Append"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'fgAlerts
        '
        Me.fgAlerts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgAlerts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgAlerts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgAlerts.ColumnInfo = resources.GetString("fgAlerts.ColumnInfo")
        Me.fgAlerts.ExtendLastCol = True
        Me.fgAlerts.Location = New System.Drawing.Point(32, 343)
        Me.fgAlerts.Name = "fgAlerts"
        Me.fgAlerts.Rows.Count = 2
        Me.fgAlerts.Rows.DefaultSize = 17
        Me.fgAlerts.Rows.MinSize = 20
        Me.fgAlerts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgAlerts.Size = New System.Drawing.Size(601, 95)
        Me.fgAlerts.StyleInfo = resources.GetString("fgAlerts.StyleInfo")
        Me.fgAlerts.TabIndex = 15
        '
        'splImageControl
        '
        Me.splImageControl.Location = New System.Drawing.Point(386, 25)
        Me.splImageControl.Name = "splImageControl"
        Me.splImageControl.Size = New System.Drawing.Size(5, 618)
        Me.splImageControl.TabIndex = 20
        Me.splImageControl.TabStop = False
        '
        'ugbImageControl
        '
        Me.ugbImageControl.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.ugbImageControl.Controls.Add(Me.pnlViewer)
        Me.ugbImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance3.FontData.SizeInPoints = 13.0!
        Me.ugbImageControl.HeaderAppearance = Appearance3
        Me.ugbImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ugbImageControl.Name = "ugbImageControl"
        Me.ugbImageControl.Size = New System.Drawing.Size(601, 618)
        Me.ugbImageControl.TabIndex = 21
        Me.ugbImageControl.Text = " "
        '
        'pnlViewer
        '
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(0, 24)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(601, 594)
        Me.pnlViewer.TabIndex = 0
        '
        'pnlHolder
        '
        Me.pnlHolder.Controls.Add(Me.ugbImageControl)
        Me.pnlHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHolder.Location = New System.Drawing.Point(391, 25)
        Me.pnlHolder.Name = "pnlHolder"
        Me.pnlHolder.Size = New System.Drawing.Size(601, 618)
        Me.pnlHolder.TabIndex = 26
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewBatch, Me.btnPrintSummary, Me.btnPrintLabel, Me.btnPrintAllLabels, Me.ToolStripSeparator1, Me.btnBadImage, Me.btnAcceptImageCount, Me.btnStartDocket, Me.btnMergeDocket, Me.ToolStripSeparator2, Me.btnDelete, Me.ToolStripSeparator3, Me.mnuMoveDoc, Me.mnuQueueAction, Me.ToolStripSeparator6, Me.mnuScan, Me.btnShowUI, Me.ToolStripSeparator10, Me.btnBatchInfo, Me.ToolStripSeparator11, Me.btnCaseAlerts, Me.btnCaseStyle, Me.lblCheckedOutStatus, Me.lblPageCount})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(992, 25)
        Me.utmMain.TabIndex = 31
        '
        'btnNewBatch
        '
        Me.btnNewBatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnNewBatch.Image = My.Resources.Resources.Folder_Add_16
        Me.btnNewBatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewBatch.Name = "btnNewBatch"
        Me.btnNewBatch.Size = New System.Drawing.Size(23, 22)
        Me.btnNewBatch.Text = "New Batch"
        '
        'btnPrintSummary
        '
        Me.btnPrintSummary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintSummary.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintSummary.Image = My.Resources.Resources.Printer_16
        Me.btnPrintSummary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintSummary.Name = "btnPrintSummary"
        Me.btnPrintSummary.Size = New System.Drawing.Size(23, 22)
        Me.btnPrintSummary.Text = "Print Batch Summary"
        '
        'btnPrintLabel
        '
        Me.btnPrintLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintLabel.Image = My.Resources.Resources.Citation_16
        Me.btnPrintLabel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintLabel.Name = "btnPrintLabel"
        Me.btnPrintLabel.Size = New System.Drawing.Size(23, 22)
        Me.btnPrintLabel.Text = "Print Label"
        '
        'btnPrintAllLabels
        '
        Me.btnPrintAllLabels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintAllLabels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrintAllLabels.Image = My.Resources.Resources.Citation_Add_16
        Me.btnPrintAllLabels.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintAllLabels.Name = "btnPrintAllLabels"
        Me.btnPrintAllLabels.Size = New System.Drawing.Size(23, 22)
        Me.btnPrintAllLabels.Text = "Print All Labels"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnBadImage
        '
        Me.btnBadImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBadImage.Image = My.Resources.Resources.Status_Flag_Black
        Me.btnBadImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBadImage.Name = "btnBadImage"
        Me.btnBadImage.Size = New System.Drawing.Size(23, 22)
        Me.btnBadImage.Text = "Toggle Bad Image"
        '
        'btnAcceptImageCount
        '
        Me.btnAcceptImageCount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAcceptImageCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAcceptImageCount.Image = My.Resources.Resources.Status_Flag_Green
        Me.btnAcceptImageCount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAcceptImageCount.Name = "btnAcceptImageCount"
        Me.btnAcceptImageCount.Size = New System.Drawing.Size(23, 22)
        Me.btnAcceptImageCount.Text = "Accept Image Count"
        '
        'btnStartDocket
        '
        Me.btnStartDocket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStartDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnStartDocket.Image = My.Resources.Resources.DocumentCheck_16
        Me.btnStartDocket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnStartDocket.Name = "btnStartDocket"
        Me.btnStartDocket.Size = New System.Drawing.Size(23, 22)
        Me.btnStartDocket.Text = "Start Docket"
        '
        'btnMergeDocket
        '
        Me.btnMergeDocket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMergeDocket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMergeDocket.Image = My.Resources.Resources.Documents_16
        Me.btnMergeDocket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMergeDocket.Name = "btnMergeDocket"
        Me.btnMergeDocket.Size = New System.Drawing.Size(23, 22)
        Me.btnMergeDocket.Text = "Merge with Previous Docket"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = My.Resources.Resources.Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'mnuMoveDoc
        '
        Me.mnuMoveDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuMoveDoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveNewBatch, Me.btnMoveOldBatch})
        Me.mnuMoveDoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuMoveDoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuMoveDoc.Name = "mnuMoveDoc"
        Me.mnuMoveDoc.Size = New System.Drawing.Size(67, 22)
        Me.mnuMoveDoc.Text = "Move To"
        '
        'btnMoveNewBatch
        '
        Me.btnMoveNewBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMoveNewBatch.Name = "btnMoveNewBatch"
        Me.btnMoveNewBatch.Size = New System.Drawing.Size(147, 22)
        Me.btnMoveNewBatch.Text = "New Batch"
        Me.btnMoveNewBatch.ToolTipText = "New Batch"
        '
        'btnMoveOldBatch
        '
        Me.btnMoveOldBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMoveOldBatch.Name = "btnMoveOldBatch"
        Me.btnMoveOldBatch.Size = New System.Drawing.Size(147, 22)
        Me.btnMoveOldBatch.Text = "Existing Batch"
        '
        'mnuQueueAction
        '
        Me.mnuQueueAction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuQueueAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnCheckInBatch, Me.btnMoveNextQueue, Me.btnCompleteQueue, Me.ToolStripSeparator4, Me.btnFinalize, Me.btnAutoLabels, Me.ToolStripSeparator5, Me.btnAssignReferenceNumber, Me.btnUnassignReferenceNumber, Me.btnStampAllImages, Me.btnCopyPreviousDocketCode, Me.btnCopyPreviousCase, Me.btnCopyBoth})
        Me.mnuQueueAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuQueueAction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuQueueAction.Name = "mnuQueueAction"
        Me.mnuQueueAction.Size = New System.Drawing.Size(55, 22)
        Me.mnuQueueAction.Text = "Action"
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(272, 22)
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.ToolTipText = "Refresh"
        '
        'btnCheckInBatch
        '
        Me.btnCheckInBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCheckInBatch.Name = "btnCheckInBatch"
        Me.btnCheckInBatch.Size = New System.Drawing.Size(272, 22)
        Me.btnCheckInBatch.Text = "Check In"
        Me.btnCheckInBatch.ToolTipText = "Check In"
        '
        'btnMoveNextQueue
        '
        Me.btnMoveNextQueue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMoveNextQueue.Name = "btnMoveNextQueue"
        Me.btnMoveNextQueue.Size = New System.Drawing.Size(272, 22)
        Me.btnMoveNextQueue.Text = "Move To @"
        '
        'btnCompleteQueue
        '
        Me.btnCompleteQueue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCompleteQueue.Name = "btnCompleteQueue"
        Me.btnCompleteQueue.Size = New System.Drawing.Size(272, 22)
        Me.btnCompleteQueue.Text = "Complete @ Queue"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(269, 6)
        '
        'btnFinalize
        '
        Me.btnFinalize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnFinalize.Name = "btnFinalize"
        Me.btnFinalize.Size = New System.Drawing.Size(272, 22)
        Me.btnFinalize.Text = "Finalize Batch"
        Me.btnFinalize.ToolTipText = "Finalize Batch"
        '
        'btnAutoLabels
        '
        Me.btnAutoLabels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAutoLabels.Name = "btnAutoLabels"
        Me.btnAutoLabels.Size = New System.Drawing.Size(272, 22)
        Me.btnAutoLabels.Text = "Auto Print Docket Labels"
        Me.btnAutoLabels.ToolTipText = "Auto Print Docket Labels"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(269, 6)
        '
        'btnAssignReferenceNumber
        '
        Me.btnAssignReferenceNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAssignReferenceNumber.Name = "btnAssignReferenceNumber"
        Me.btnAssignReferenceNumber.Size = New System.Drawing.Size(272, 22)
        Me.btnAssignReferenceNumber.Text = "Assign Reference Number"
        Me.btnAssignReferenceNumber.ToolTipText = "Assign Reference Number"
        '
        'btnUnassignReferenceNumber
        '
        Me.btnUnassignReferenceNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUnassignReferenceNumber.Name = "btnUnassignReferenceNumber"
        Me.btnUnassignReferenceNumber.Size = New System.Drawing.Size(272, 22)
        Me.btnUnassignReferenceNumber.Text = "Unassign Reference Number"
        Me.btnUnassignReferenceNumber.ToolTipText = "Unassign Reference Number"
        '
        'btnStampAllImages
        '
        Me.btnStampAllImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnStampAllImages.Name = "btnStampAllImages"
        Me.btnStampAllImages.Size = New System.Drawing.Size(272, 22)
        Me.btnStampAllImages.Text = "Stamp All Images"
        Me.btnStampAllImages.ToolTipText = "Stamp All Images"
        '
        'btnCopyPreviousDocketCode
        '
        Me.btnCopyPreviousDocketCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyPreviousDocketCode.Name = "btnCopyPreviousDocketCode"
        Me.btnCopyPreviousDocketCode.Size = New System.Drawing.Size(272, 22)
        Me.btnCopyPreviousDocketCode.Text = "Copy Previous Docket Code"
        Me.btnCopyPreviousDocketCode.ToolTipText = "Copy Previous Docket Code"
        '
        'btnCopyPreviousCase
        '
        Me.btnCopyPreviousCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyPreviousCase.Name = "btnCopyPreviousCase"
        Me.btnCopyPreviousCase.Size = New System.Drawing.Size(272, 22)
        Me.btnCopyPreviousCase.Text = "Copy Previous Case"
        '
        'btnCopyBoth
        '
        Me.btnCopyBoth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopyBoth.Name = "btnCopyBoth"
        Me.btnCopyBoth.Size = New System.Drawing.Size(272, 22)
        Me.btnCopyBoth.Text = "Copy Previous Docket Code and Case"
        Me.btnCopyBoth.ToolTipText = "Copy Previous Docket Code and Case"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'mnuScan
        '
        Me.mnuScan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuScan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddToBatch, Me.ToolStripSeparator7, Me.btnRescanPage, Me.btnRescanDocument, Me.btnDeletePage, Me.btnInsertPage, Me.btnAppendPage, Me.ToolStripSeparator8, Me.btnChangeBatchFileDate, Me.ToolStripSeparator9, Me.btnSelectScanner, Me.ToolStripSeparator12, Me.btnImport})
        Me.mnuScan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuScan.Name = "mnuScan"
        Me.mnuScan.Size = New System.Drawing.Size(45, 22)
        Me.mnuScan.Text = "Scan"
        '
        'btnAddToBatch
        '
        Me.btnAddToBatch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddToBatch.Name = "btnAddToBatch"
        Me.btnAddToBatch.Size = New System.Drawing.Size(196, 22)
        Me.btnAddToBatch.Text = "Add To Batch"
        Me.btnAddToBatch.ToolTipText = "Add To Batch"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(193, 6)
        '
        'btnRescanPage
        '
        Me.btnRescanPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRescanPage.Name = "btnRescanPage"
        Me.btnRescanPage.Size = New System.Drawing.Size(196, 22)
        Me.btnRescanPage.Text = "Rescan Page"
        Me.btnRescanPage.ToolTipText = "Rescan Page"
        '
        'btnRescanDocument
        '
        Me.btnRescanDocument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRescanDocument.Name = "btnRescanDocument"
        Me.btnRescanDocument.Size = New System.Drawing.Size(196, 22)
        Me.btnRescanDocument.Text = "Rescan Document"
        Me.btnRescanDocument.ToolTipText = "Rescan Document"
        '
        'btnDeletePage
        '
        Me.btnDeletePage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeletePage.Name = "btnDeletePage"
        Me.btnDeletePage.Size = New System.Drawing.Size(196, 22)
        Me.btnDeletePage.Text = "Delete Page"
        Me.btnDeletePage.ToolTipText = "Delete Page"
        '
        'btnInsertPage
        '
        Me.btnInsertPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnInsertPage.Name = "btnInsertPage"
        Me.btnInsertPage.Size = New System.Drawing.Size(196, 22)
        Me.btnInsertPage.Text = "Insert Page"
        '
        'btnAppendPage
        '
        Me.btnAppendPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAppendPage.Name = "btnAppendPage"
        Me.btnAppendPage.Size = New System.Drawing.Size(196, 22)
        Me.btnAppendPage.Text = "Append Page"
        Me.btnAppendPage.ToolTipText = "Append Page"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        'btnChangeBatchFileDate
        '
        Me.btnChangeBatchFileDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnChangeBatchFileDate.Name = "btnChangeBatchFileDate"
        Me.btnChangeBatchFileDate.Size = New System.Drawing.Size(196, 22)
        Me.btnChangeBatchFileDate.Text = "Change Batch File Date"
        Me.btnChangeBatchFileDate.ToolTipText = "Change Batch File Date"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(193, 6)
        '
        'btnSelectScanner
        '
        Me.btnSelectScanner.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSelectScanner.Name = "btnSelectScanner"
        Me.btnSelectScanner.Size = New System.Drawing.Size(196, 22)
        Me.btnSelectScanner.Text = "Select Scanner"
        Me.btnSelectScanner.ToolTipText = "Select Scanner"
        '
        'btnShowUI
        '
        Me.btnShowUI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowUI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnShowUI.Image = My.Resources.Resources.Toolbox_Metal_16
        Me.btnShowUI.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowUI.Name = "btnShowUI"
        Me.btnShowUI.Size = New System.Drawing.Size(23, 22)
        Me.btnShowUI.Text = "Show UI"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'btnBatchInfo
        '
        Me.btnBatchInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBatchInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnBatchInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBatchInfo.Name = "btnBatchInfo"
        Me.btnBatchInfo.Size = New System.Drawing.Size(62, 22)
        Me.btnBatchInfo.Text = "BatchInfo"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'btnCaseAlerts
        '
        Me.btnCaseAlerts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCaseAlerts.Image = My.Resources.Resources.CaseAlerts2_16
        Me.btnCaseAlerts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCaseAlerts.Name = "btnCaseAlerts"
        Me.btnCaseAlerts.Size = New System.Drawing.Size(50, 22)
        Me.btnCaseAlerts.Text = "(0)"
        '
        'btnCaseStyle
        '
        Me.btnCaseStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnCaseStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCaseStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCaseStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCaseStyle.Name = "btnCaseStyle"
        Me.btnCaseStyle.Size = New System.Drawing.Size(107, 22)
        Me.btnCaseStyle.Text = "No Case Selected"
        '
        'lblCheckedOutStatus
        '
        Me.lblCheckedOutStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblCheckedOutStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCheckedOutStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCheckedOutStatus.Name = "lblCheckedOutStatus"
        Me.lblCheckedOutStatus.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lblCheckedOutStatus.Size = New System.Drawing.Size(177, 22)
        Me.lblCheckedOutStatus.Text = "BATCH NOT CHECKED OUT"
        '
        'lblPageCount
        '
        Me.lblPageCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblPageCount.Name = "lblPageCount"
        Me.lblPageCount.Size = New System.Drawing.Size(69, 22)
        Me.lblPageCount.Text = "Page Count"
        '
        'Scan1
        '
        Me.Scan1.CheckForBarcodes = False
        Me.Scan1.ShowUI = False
        Me.Scan1.UseScanFunctions = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(193, 6)
        '
        'btnImport
        '
        Me.btnImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(196, 22)
        Me.btnImport.Text = "Import"
        '
        'frmScanBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(992, 643)
        Me.Controls.Add(Me.pnlHolder)
        Me.Controls.Add(Me.splImageControl)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.fgAlerts)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "frmScanBatch"
        Me.Text = "Batch Scanning"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsCutPaste.ResumeLayout(False)
        CType(Me.fgAlerts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbImageControl.ResumeLayout(False)
        Me.pnlHolder.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
