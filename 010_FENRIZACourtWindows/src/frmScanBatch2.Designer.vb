<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanBatch2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlMain = New System.Windows.Forms.Panel()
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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.splImageControl = New System.Windows.Forms.Splitter()
        Me.pnlHolder = New System.Windows.Forms.Panel()
        Me.ugbImageControl = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlViewer = New System.Windows.Forms.Panel()
        Me.Scan1 = New FENRIZA.Court.Windows.Scan(Me.components)
        Me.utmMain.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlHolder.SuspendLayout()
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbImageControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(522, 656)
        Me.pnlMain.TabIndex = 0
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewBatch, Me.btnPrintSummary, Me.btnPrintLabel, Me.btnPrintAllLabels, Me.ToolStripSeparator1, Me.btnBadImage, Me.btnAcceptImageCount, Me.btnStartDocket, Me.btnMergeDocket, Me.ToolStripSeparator2, Me.btnDelete, Me.ToolStripSeparator3, Me.mnuMoveDoc, Me.mnuQueueAction, Me.ToolStripSeparator6, Me.mnuScan, Me.btnShowUI, Me.ToolStripSeparator10, Me.btnBatchInfo, Me.ToolStripSeparator11, Me.btnCaseAlerts, Me.btnCaseStyle, Me.lblCheckedOutStatus, Me.lblPageCount})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(1138, 25)
        Me.utmMain.TabIndex = 33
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
        Me.mnuScan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddToBatch, Me.ToolStripSeparator7, Me.btnRescanPage, Me.btnRescanDocument, Me.btnDeletePage, Me.btnInsertPage, Me.btnAppendPage, Me.ToolStripSeparator8, Me.btnChangeBatchFileDate, Me.ToolStripSeparator9, Me.btnSelectScanner})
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
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlHolder)
        Me.pnlBase.Controls.Add(Me.splImageControl)
        Me.pnlBase.Controls.Add(Me.pnlMain)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 25)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1138, 656)
        Me.pnlBase.TabIndex = 34
        '
        'splImageControl
        '
        Me.splImageControl.Location = New System.Drawing.Point(522, 0)
        Me.splImageControl.Name = "splImageControl"
        Me.splImageControl.Size = New System.Drawing.Size(5, 656)
        Me.splImageControl.TabIndex = 21
        Me.splImageControl.TabStop = False
        '
        'pnlHolder
        '
        Me.pnlHolder.Controls.Add(Me.ugbImageControl)
        Me.pnlHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHolder.Location = New System.Drawing.Point(527, 0)
        Me.pnlHolder.Name = "pnlHolder"
        Me.pnlHolder.Size = New System.Drawing.Size(611, 656)
        Me.pnlHolder.TabIndex = 27
        '
        'ugbImageControl
        '
        Me.ugbImageControl.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.ugbImageControl.Controls.Add(Me.pnlViewer)
        Me.ugbImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance1.FontData.SizeInPoints = 13.0!
        Me.ugbImageControl.HeaderAppearance = Appearance1
        Me.ugbImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ugbImageControl.Name = "ugbImageControl"
        Me.ugbImageControl.Size = New System.Drawing.Size(611, 656)
        Me.ugbImageControl.TabIndex = 21
        Me.ugbImageControl.Text = " "
        '
        'pnlViewer
        '
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(0, 24)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(611, 632)
        Me.pnlViewer.TabIndex = 0
        '
        'Scan1
        '
        Me.Scan1.CheckForBarcodes = False
        Me.Scan1.ShowUI = False
        Me.Scan1.UseScanFunctions = False
        '
        'frmScanBatch2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1138, 681)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "frmScanBatch2"
        Me.Text = "Batch Scanning"
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlHolder.ResumeLayout(False)
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbImageControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlMain As Panel
    Friend WithEvents utmMain As ToolStrip
    Friend WithEvents btnNewBatch As ToolStripButton
    Friend WithEvents btnPrintSummary As ToolStripButton
    Friend WithEvents btnPrintLabel As ToolStripButton
    Friend WithEvents btnPrintAllLabels As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnBadImage As ToolStripButton
    Friend WithEvents btnAcceptImageCount As ToolStripButton
    Friend WithEvents btnStartDocket As ToolStripButton
    Friend WithEvents btnMergeDocket As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnDelete As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuMoveDoc As ToolStripDropDownButton
    Friend WithEvents btnMoveNewBatch As ToolStripMenuItem
    Friend WithEvents btnMoveOldBatch As ToolStripMenuItem
    Friend WithEvents mnuQueueAction As ToolStripDropDownButton
    Friend WithEvents btnRefresh As ToolStripMenuItem
    Friend WithEvents btnCheckInBatch As ToolStripMenuItem
    Friend WithEvents btnMoveNextQueue As ToolStripMenuItem
    Friend WithEvents btnCompleteQueue As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents btnFinalize As ToolStripMenuItem
    Friend WithEvents btnAutoLabels As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents btnAssignReferenceNumber As ToolStripMenuItem
    Friend WithEvents btnUnassignReferenceNumber As ToolStripMenuItem
    Friend WithEvents btnStampAllImages As ToolStripMenuItem
    Friend WithEvents btnCopyPreviousDocketCode As ToolStripMenuItem
    Friend WithEvents btnCopyPreviousCase As ToolStripMenuItem
    Friend WithEvents btnCopyBoth As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents mnuScan As ToolStripDropDownButton
    Friend WithEvents btnAddToBatch As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents btnRescanPage As ToolStripMenuItem
    Friend WithEvents btnRescanDocument As ToolStripMenuItem
    Friend WithEvents btnDeletePage As ToolStripMenuItem
    Friend WithEvents btnInsertPage As ToolStripMenuItem
    Friend WithEvents btnAppendPage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents btnChangeBatchFileDate As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents btnSelectScanner As ToolStripMenuItem
    Friend WithEvents btnShowUI As ToolStripButton
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents btnBatchInfo As ToolStripButton
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents btnCaseAlerts As ToolStripDropDownButton
    Friend WithEvents btnCaseStyle As ToolStripButton
    Friend WithEvents lblCheckedOutStatus As ToolStripLabel
    Friend WithEvents lblPageCount As ToolStripLabel
    Friend WithEvents pnlBase As Panel
    Friend WithEvents splImageControl As Splitter
    Friend WithEvents pnlHolder As Panel
    Friend WithEvents ugbImageControl As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlViewer As Panel
    Friend WithEvents Scan1 As Scan
End Class
