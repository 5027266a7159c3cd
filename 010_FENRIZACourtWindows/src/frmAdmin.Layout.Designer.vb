Partial Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm

'NOTE: The following procedure is required by the Windows Form Designer
'It can be modified using the Windows Form Designer.  
'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdmin))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.dsAdmin = New System.Data.DataSet
        Me.bsAdmin = New System.Windows.Forms.BindingSource(Me.components)
        Me.bnAdmin = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.lblCount = New System.Windows.Forms.ToolStripLabel
        Me.btnMoveFirst = New System.Windows.Forms.ToolStripButton
        Me.btnMovePrevious = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.txtItemNumber = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnMoveNext = New System.Windows.Forms.ToolStripButton
        Me.btnMoveLast = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAdd = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ViewAuditRow = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.btnEdit = New System.Windows.Forms.ToolStripButton
        Me.btnEditNotificationType = New System.Windows.Forms.ToolStripButton
        Me.btnResetLayout = New System.Windows.Forms.ToolStripButton
        Me.btnChildLinks = New System.Windows.Forms.ToolStripButton
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.btnCopy = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.txtFind = New System.Windows.Forms.ToolStripTextBox
        Me.btnFind = New System.Windows.Forms.ToolStripButton
        Me.btnUpdateFeesPerStatute = New System.Windows.Forms.ToolStripButton
        Me.btnValidateFee = New System.Windows.Forms.ToolStripButton
        Me.AddTemplateButton = New System.Windows.Forms.ToolStripButton
        Me.EditTemplateButton = New System.Windows.Forms.ToolStripButton
        Me.UltraDockManager1 = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._frmAdminUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmAdminUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmAdminUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmAdminUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmAdminAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.UltraGridPrintDocument1 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.splCategorySplitter = New System.Windows.Forms.Splitter
        Me.pnlCategoryFilter = New System.Windows.Forms.Panel
        Me.tvCategoryFilter = New ucCategoryTree
        Me.ug = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.splChildTableSplitter = New System.Windows.Forms.Splitter
        Me.pnlQA = New System.Windows.Forms.Panel
        Me.ugQA = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.pnlChildren = New System.Windows.Forms.Panel
        Me.fgChildren = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.bnChildren = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.lblCountChild = New System.Windows.Forms.ToolStripLabel
        Me.btnMoveFirstChild = New System.Windows.Forms.ToolStripButton
        Me.btnMovePreviousChild = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.txtItemNumberChild = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnMoveNextChild = New System.Windows.Forms.ToolStripButton
        Me.btnMoveLastChild = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddChild = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteChild = New System.Windows.Forms.ToolStripButton
        Me.btnEditChild = New System.Windows.Forms.ToolStripButton
        Me.btnCopyChild = New System.Windows.Forms.ToolStripButton
        Me.dsChildren = New System.Data.DataSet
        Me.bsChildren = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.dsAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bnAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnAdmin.SuspendLayout()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCategoryFilter.SuspendLayout()
        CType(Me.ug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQA.SuspendLayout()
        CType(Me.ugQA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChildren.SuspendLayout()
        CType(Me.fgChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bnChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnChildren.SuspendLayout()
        CType(Me.dsChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsChildren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dsAdmin
        '
        Me.dsAdmin.DataSetName = "dsAdmin"
        '
        'bnAdmin
        '
        Me.bnAdmin.AddNewItem = Nothing
        Me.bnAdmin.CountItem = Me.lblCount
        Me.bnAdmin.DeleteItem = Nothing
        Me.bnAdmin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveFirst, Me.btnMovePrevious, Me.BindingNavigatorSeparator, Me.txtItemNumber, Me.lblCount, Me.BindingNavigatorSeparator1, Me.btnMoveNext, Me.btnMoveLast, Me.BindingNavigatorSeparator2, Me.btnAdd, Me.btnDelete, Me.ViewAuditRow, Me.ToolStripButton1, Me.ToolStripLabel1, Me.ToolStripButton2, Me.ToolStripLabel2, Me.btnEdit, Me.btnResetLayout, Me.btnChildLinks, Me.btnPrint, Me.btnCopy, Me.btnEditNotificationType, Me.ToolStripSeparator4, Me.ToolStripLabel3, Me.txtFind, Me.btnFind, Me.btnUpdateFeesPerStatute, Me.btnValidateFee, Me.AddTemplateButton, Me.EditTemplateButton})
        Me.bnAdmin.Location = New System.Drawing.Point(0, 0)
        Me.bnAdmin.MoveFirstItem = Me.btnMoveFirst
        Me.bnAdmin.MoveLastItem = Me.btnMoveLast
        Me.bnAdmin.MoveNextItem = Me.btnMoveNext
        Me.bnAdmin.MovePreviousItem = Me.btnMovePrevious
        Me.bnAdmin.Name = "bnAdmin"
        Me.bnAdmin.PositionItem = Me.txtItemNumber
        Me.bnAdmin.Size = New System.Drawing.Size(1079, 25)
        Me.bnAdmin.TabIndex = 0
        Me.bnAdmin.Text = "BindingNavigator1"
        '
        'lblCount
        '
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(35, 22)
        Me.lblCount.Text = "of {0}"
        Me.lblCount.ToolTipText = "Total number of items"
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveFirst.Image = CType(resources.GetObject("btnMoveFirst.Image"), System.Drawing.Image)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.RightToLeftAutoMirrorImage = True
        Me.btnMoveFirst.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveFirst.Text = "Move first"
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMovePrevious.Image = CType(resources.GetObject("btnMovePrevious.Image"), System.Drawing.Image)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.RightToLeftAutoMirrorImage = True
        Me.btnMovePrevious.Size = New System.Drawing.Size(23, 22)
        Me.btnMovePrevious.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'txtItemNumber
        '
        Me.txtItemNumber.AccessibleName = "Position"
        Me.txtItemNumber.AutoSize = False
        Me.txtItemNumber.Name = "txtItemNumber"
        Me.txtItemNumber.Size = New System.Drawing.Size(50, 21)
        Me.txtItemNumber.Text = "0"
        Me.txtItemNumber.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnMoveNext
        '
        Me.btnMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveNext.Image = CType(resources.GetObject("btnMoveNext.Image"), System.Drawing.Image)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.RightToLeftAutoMirrorImage = True
        Me.btnMoveNext.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveNext.Text = "Move next"
        '
        'btnMoveLast
        '
        Me.btnMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveLast.Image = CType(resources.GetObject("btnMoveLast.Image"), System.Drawing.Image)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.RightToLeftAutoMirrorImage = True
        Me.btnMoveLast.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveLast.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.RightToLeftAutoMirrorImage = True
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add new (Ctrl-N)"
        Me.btnAdd.ToolTipText = "Add New Item (Ctrl+N)"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeftAutoMirrorImage = True
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Selected Row  (Del)"
        Me.btnDelete.ToolTipText = "Delete Selected Row  (Ctrl+Delete)"
        '
        'ViewAuditRow
        '
        Me.ViewAuditRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ViewAuditRow.Image = CType(resources.GetObject("ViewAuditRow.Image"), System.Drawing.Image)
        Me.ViewAuditRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewAuditRow.Name = "ViewAuditRow"
        Me.ViewAuditRow.Size = New System.Drawing.Size(23, 22)
        Me.ViewAuditRow.Text = "Edit Layout"
        Me.ViewAuditRow.ToolTipText = "View Audit History of Selected Row (F7)"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        Me.ToolStripLabel1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripLabel2.Text = "ToolStripLabel2"
        Me.ToolStripLabel2.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(23, 22)
        Me.btnEdit.Text = "Edit Row"
        Me.btnEdit.ToolTipText = "Edit Row (F2)"
        '
        'btnResetLayout
        '
        Me.btnResetLayout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResetLayout.Image = CType(resources.GetObject("btnResetLayout.Image"), System.Drawing.Image)
        Me.btnResetLayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResetLayout.Name = "btnResetLayout"
        Me.btnResetLayout.Size = New System.Drawing.Size(23, 22)
        Me.btnResetLayout.Text = "Reset Layout"
        '
        'btnChildLinks
        '
        Me.btnChildLinks.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnChildLinks.Image = CType(resources.GetObject("btnChildLinks.Image"), System.Drawing.Image)
        Me.btnChildLinks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChildLinks.Name = "btnChildLinks"
        Me.btnChildLinks.Size = New System.Drawing.Size(23, 22)
        Me.btnChildLinks.Text = "Child Links"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 22)
        Me.btnPrint.Text = "Print Admin Table"
        '
        'btnCopy
        '
        Me.btnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopy.Image = My.Resources.Resources.Copy_16
        Me.btnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(23, 22)
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCopy.ToolTipText = "Copy Entire Row (Also Copies to Clipboard)"
        '
        'btnEditNotificationType
        '
        Me.btnEditNotificationType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditNotificationType.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEditNotificationType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditNotificationType.Name = "btnEditNotificationType"
        Me.btnEditNotificationType.Size = New System.Drawing.Size(23, 22)
        Me.btnEditNotificationType.Text = "Edit Notification"
        Me.btnEditNotificationType.ToolTipText = "Edit Notification Type"
        Me.btnEditNotificationType.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripLabel3.Text = "Find:"
        Me.ToolStripLabel3.ToolTipText = "Find Text on Main Grid (Ctrl+F)"
        '
        'txtFind
        '
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(100, 25)
        Me.txtFind.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'btnFind
        '
        Me.btnFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFind.Image = My.Resources.Resources.Window_Search_16
        Me.btnFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(23, 22)
        Me.btnFind.Text = "ToolStripButton3"
        Me.btnFind.ToolTipText = "Find Next (F3)"
        '
        'btnUpdateFeesPerStatute
        '
        Me.btnUpdateFeesPerStatute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUpdateFeesPerStatute.Image = My.Resources.Resources.Stock_Certificate_32
        Me.btnUpdateFeesPerStatute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpdateFeesPerStatute.Name = "btnUpdateFeesPerStatute"
        Me.btnUpdateFeesPerStatute.Size = New System.Drawing.Size(23, 22)
        Me.btnUpdateFeesPerStatute.Text = "Update Fees Per Statute"
        '
        'btnValidateFee
        '
        Me.btnValidateFee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnValidateFee.Image = My.Resources.Resources.Accounts_16
        Me.btnValidateFee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnValidateFee.Name = "btnValidateFee"
        Me.btnValidateFee.Size = New System.Drawing.Size(23, 22)
        Me.btnValidateFee.ToolTipText = "Validate Fee"
        '
        'AddTemplateButton
        '
        Me.AddTemplateButton.Image = My.Resources.Resources.FolderEdit_24
        Me.AddTemplateButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddTemplateButton.Name = "AddTemplateButton"
        Me.AddTemplateButton.Size = New System.Drawing.Size(101, 22)
        Me.AddTemplateButton.Text = "Add Template"
        Me.AddTemplateButton.Visible = False
        '
        'EditTemplateButton
        '
        Me.EditTemplateButton.Image = My.Resources.Resources.FolderEdit_24
        Me.EditTemplateButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditTemplateButton.Name = "EditTemplateButton"
        Me.EditTemplateButton.Size = New System.Drawing.Size(99, 22)
        Me.EditTemplateButton.Text = "Edit Template"
        Me.EditTemplateButton.Visible = False
        '
        'UltraDockManager1
        '
        Me.UltraDockManager1.HostControl = Me
        Me.UltraDockManager1.SettingsKey = ""
        '
        '_frmAdminUnpinnedTabAreaLeft
        '
        Me._frmAdminUnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me._frmAdminUnpinnedTabAreaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAdminUnpinnedTabAreaLeft.Location = New System.Drawing.Point(0, 25)
        Me._frmAdminUnpinnedTabAreaLeft.Name = "_frmAdminUnpinnedTabAreaLeft"
        Me._frmAdminUnpinnedTabAreaLeft.Owner = Me.UltraDockManager1
        Me._frmAdminUnpinnedTabAreaLeft.Size = New System.Drawing.Size(0, 600)
        Me._frmAdminUnpinnedTabAreaLeft.TabIndex = 1
        '
        '_frmAdminUnpinnedTabAreaRight
        '
        Me._frmAdminUnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right
        Me._frmAdminUnpinnedTabAreaRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAdminUnpinnedTabAreaRight.Location = New System.Drawing.Point(1079, 25)
        Me._frmAdminUnpinnedTabAreaRight.Name = "_frmAdminUnpinnedTabAreaRight"
        Me._frmAdminUnpinnedTabAreaRight.Owner = Me.UltraDockManager1
        Me._frmAdminUnpinnedTabAreaRight.Size = New System.Drawing.Size(0, 600)
        Me._frmAdminUnpinnedTabAreaRight.TabIndex = 2
        '
        '_frmAdminUnpinnedTabAreaTop
        '
        Me._frmAdminUnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._frmAdminUnpinnedTabAreaTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAdminUnpinnedTabAreaTop.Location = New System.Drawing.Point(0, 25)
        Me._frmAdminUnpinnedTabAreaTop.Name = "_frmAdminUnpinnedTabAreaTop"
        Me._frmAdminUnpinnedTabAreaTop.Owner = Me.UltraDockManager1
        Me._frmAdminUnpinnedTabAreaTop.Size = New System.Drawing.Size(1079, 0)
        Me._frmAdminUnpinnedTabAreaTop.TabIndex = 3
        '
        '_frmAdminUnpinnedTabAreaBottom
        '
        Me._frmAdminUnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._frmAdminUnpinnedTabAreaBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAdminUnpinnedTabAreaBottom.Location = New System.Drawing.Point(0, 625)
        Me._frmAdminUnpinnedTabAreaBottom.Name = "_frmAdminUnpinnedTabAreaBottom"
        Me._frmAdminUnpinnedTabAreaBottom.Owner = Me.UltraDockManager1
        Me._frmAdminUnpinnedTabAreaBottom.Size = New System.Drawing.Size(1079, 0)
        Me._frmAdminUnpinnedTabAreaBottom.TabIndex = 4
        '
        '_frmAdminAutoHideControl
        '
        Me._frmAdminAutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAdminAutoHideControl.Location = New System.Drawing.Point(0, 0)
        Me._frmAdminAutoHideControl.Name = "_frmAdminAutoHideControl"
        Me._frmAdminAutoHideControl.Owner = Me.UltraDockManager1
        Me._frmAdminAutoHideControl.TabIndex = 5
        '
        'UltraGridPrintDocument1
        '
        Me.UltraGridPrintDocument1.SettingsKey = ""
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fg)
        Me.pnlGrid.Controls.Add(Me.splCategorySplitter)
        Me.pnlGrid.Controls.Add(Me.pnlCategoryFilter)
        Me.pnlGrid.Controls.Add(Me.ug)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGrid.Location = New System.Drawing.Point(0, 25)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(1079, 502)
        Me.pnlGrid.TabIndex = 6
        '
        'fg
        '
        Me.fg.AllowFiltering = True
        Me.fg.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fg.AutoClipboard = True
        Me.fg.AutoResize = True
        Me.fg.ColumnInfo = "10,1,0,0,300,85,Columns:0{Width:19;}" & ChrW(9)
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fg.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.fg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg.Location = New System.Drawing.Point(153, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MaxSize = 300
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fg.ShowCursor = True
        Me.fg.Size = New System.Drawing.Size(926, 502)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 7
        '
        'splCategorySplitter
        '
        Me.splCategorySplitter.Location = New System.Drawing.Point(150, 0)
        Me.splCategorySplitter.Name = "splCategorySplitter"
        Me.splCategorySplitter.Size = New System.Drawing.Size(3, 502)
        Me.splCategorySplitter.TabIndex = 6
        Me.splCategorySplitter.TabStop = False
        '
        'pnlCategoryFilter
        '
        Me.pnlCategoryFilter.Controls.Add(Me.tvCategoryFilter)
        Me.pnlCategoryFilter.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCategoryFilter.Location = New System.Drawing.Point(0, 0)
        Me.pnlCategoryFilter.Name = "pnlCategoryFilter"
        Me.pnlCategoryFilter.Size = New System.Drawing.Size(150, 502)
        Me.pnlCategoryFilter.TabIndex = 5
        '
        'tvCategoryFilter
        '
        Me.tvCategoryFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCategoryFilter.Location = New System.Drawing.Point(0, 0)
        Me.tvCategoryFilter.Name = "tvCategoryFilter"
        Me.tvCategoryFilter.RootName = "(All)"
        Me.tvCategoryFilter.Seperator = "."
        Me.tvCategoryFilter.Size = New System.Drawing.Size(150, 502)
        Me.tvCategoryFilter.TabIndex = 0
        '
        'ug
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.ug.DisplayLayout.Appearance = Appearance1
        Me.ug.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand
        Me.ug.DisplayLayout.MaxColScrollRegions = 1
        Me.ug.DisplayLayout.MaxRowScrollRegions = 1
        Me.ug.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ug.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ug.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ug.DisplayLayout.Override.CellMultiLine = Infragistics.Win.DefaultableBoolean.True
        Me.ug.DisplayLayout.Override.CellPadding = 3
        Appearance5.TextHAlignAsString = "Left"
        Me.ug.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.ug.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance3.BorderColor = System.Drawing.Color.LightGray
        Appearance3.TextVAlignAsString = "Middle"
        Me.ug.DisplayLayout.Override.RowAppearance = Appearance3
        Me.ug.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        Appearance6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ug.DisplayLayout.Override.SelectedCellAppearance = Appearance6
        Appearance4.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance4.BorderColor = System.Drawing.Color.Black
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.ug.DisplayLayout.Override.SelectedRowAppearance = Appearance4
        Me.ug.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ug.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ug.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ug.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.ug.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ug.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ug.Location = New System.Drawing.Point(0, 0)
        Me.ug.Name = "ug"
        Me.ug.Size = New System.Drawing.Size(580, 284)
        Me.ug.TabIndex = 0
        '
        'splChildTableSplitter
        '
        Me.splChildTableSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.splChildTableSplitter.Location = New System.Drawing.Point(0, 527)
        Me.splChildTableSplitter.Name = "splChildTableSplitter"
        Me.splChildTableSplitter.Size = New System.Drawing.Size(1079, 3)
        Me.splChildTableSplitter.TabIndex = 7
        Me.splChildTableSplitter.TabStop = False
        '
        'pnlQA
        '
        Me.pnlQA.Controls.Add(Me.ugQA)
        Me.pnlQA.Location = New System.Drawing.Point(683, 291)
        Me.pnlQA.Name = "pnlQA"
        Me.pnlQA.Size = New System.Drawing.Size(281, 239)
        Me.pnlQA.TabIndex = 8
        Me.pnlQA.Visible = False
        '
        'ugQA
        '
        Appearance7.BackColor = System.Drawing.Color.White
        Me.ugQA.DisplayLayout.Appearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BackColor2 = System.Drawing.Color.White
        Me.ugQA.DisplayLayout.CaptionAppearance = Appearance8
        Me.ugQA.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Me.ugQA.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False
        Me.ugQA.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand
        Me.ugQA.DisplayLayout.MaxColScrollRegions = 1
        Me.ugQA.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugQA.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Appearance9.BackColor = System.Drawing.Color.White
        Me.ugQA.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.BackColor2 = System.Drawing.Color.White
        Me.ugQA.DisplayLayout.Override.CardCaptionAppearance = Appearance10
        Me.ugQA.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugQA.DisplayLayout.Override.CellMultiLine = Infragistics.Win.DefaultableBoolean.True
        Me.ugQA.DisplayLayout.Override.CellPadding = 3
        Appearance11.BackColor = System.Drawing.Color.White
        Appearance11.BackColor2 = System.Drawing.Color.White
        Appearance11.TextHAlignAsString = "Left"
        Me.ugQA.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.ugQA.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        Appearance12.BorderColor = System.Drawing.Color.LightGray
        Appearance12.TextVAlignAsString = "Middle"
        Me.ugQA.DisplayLayout.Override.RowAppearance = Appearance12
        Me.ugQA.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        Appearance13.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance13.BorderColor = System.Drawing.Color.Transparent
        Me.ugQA.DisplayLayout.Override.SelectedCellAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance14.BorderColor = System.Drawing.Color.Black
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.ugQA.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Me.ugQA.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugQA.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugQA.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugQA.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugQA.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.ugQA.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugQA.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugQA.Location = New System.Drawing.Point(0, 0)
        Me.ugQA.Name = "ugQA"
        Me.ugQA.Size = New System.Drawing.Size(281, 505)
        Me.ugQA.TabIndex = 0
        '
        'pnlChildren
        '
        Me.pnlChildren.Controls.Add(Me.fgChildren)
        Me.pnlChildren.Controls.Add(Me.bnChildren)
        Me.pnlChildren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChildren.Location = New System.Drawing.Point(0, 530)
        Me.pnlChildren.Name = "pnlChildren"
        Me.pnlChildren.Size = New System.Drawing.Size(1079, 95)
        Me.pnlChildren.TabIndex = 9
        Me.pnlChildren.Visible = False
        '
        'fgChildren
        '
        Me.fgChildren.AllowFiltering = True
        Me.fgChildren.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.fgChildren.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgChildren.AutoClipboard = True
        Me.fgChildren.AutoResize = True
        Me.fgChildren.ColumnInfo = "10,1,0,0,300,85,Columns:"
        Me.fgChildren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgChildren.ExtendLastCol = True
        Me.fgChildren.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgChildren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgChildren.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgChildren.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.fgChildren.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgChildren.Location = New System.Drawing.Point(0, 25)
        Me.fgChildren.Name = "fgChildren"
        Me.fgChildren.Rows.Count = 1
        Me.fgChildren.Rows.DefaultSize = 19
        Me.fgChildren.Rows.MaxSize = 20
        Me.fgChildren.Rows.MinSize = 20
        Me.fgChildren.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgChildren.ShowCursor = True
        Me.fgChildren.Size = New System.Drawing.Size(1079, 70)
        Me.fgChildren.StyleInfo = resources.GetString("fgChildren.StyleInfo")
        Me.fgChildren.TabIndex = 1
        '
        'bnChildren
        '
        Me.bnChildren.AddNewItem = Nothing
        Me.bnChildren.CountItem = Me.lblCountChild
        Me.bnChildren.DeleteItem = Nothing
        Me.bnChildren.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveFirstChild, Me.btnMovePreviousChild, Me.ToolStripSeparator1, Me.txtItemNumberChild, Me.lblCountChild, Me.ToolStripSeparator2, Me.btnMoveNextChild, Me.btnMoveLastChild, Me.ToolStripSeparator3, Me.btnAddChild, Me.btnDeleteChild, Me.btnEditChild, Me.btnCopyChild})
        Me.bnChildren.Location = New System.Drawing.Point(0, 0)
        Me.bnChildren.MoveFirstItem = Me.btnMoveFirstChild
        Me.bnChildren.MoveLastItem = Me.btnMoveLastChild
        Me.bnChildren.MoveNextItem = Me.btnMoveNextChild
        Me.bnChildren.MovePreviousItem = Me.btnMovePreviousChild
        Me.bnChildren.Name = "bnChildren"
        Me.bnChildren.PositionItem = Me.txtItemNumberChild
        Me.bnChildren.Size = New System.Drawing.Size(1079, 25)
        Me.bnChildren.TabIndex = 2
        Me.bnChildren.Text = "BindingNavigator1"
        '
        'lblCountChild
        '
        Me.lblCountChild.Name = "lblCountChild"
        Me.lblCountChild.Size = New System.Drawing.Size(35, 22)
        Me.lblCountChild.Text = "of {0}"
        Me.lblCountChild.ToolTipText = "Total number of items"
        '
        'btnMoveFirstChild
        '
        Me.btnMoveFirstChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveFirstChild.Image = CType(resources.GetObject("btnMoveFirstChild.Image"), System.Drawing.Image)
        Me.btnMoveFirstChild.Name = "btnMoveFirstChild"
        Me.btnMoveFirstChild.RightToLeftAutoMirrorImage = True
        Me.btnMoveFirstChild.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveFirstChild.Text = "Move first"
        '
        'btnMovePreviousChild
        '
        Me.btnMovePreviousChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMovePreviousChild.Image = CType(resources.GetObject("btnMovePreviousChild.Image"), System.Drawing.Image)
        Me.btnMovePreviousChild.Name = "btnMovePreviousChild"
        Me.btnMovePreviousChild.RightToLeftAutoMirrorImage = True
        Me.btnMovePreviousChild.Size = New System.Drawing.Size(23, 22)
        Me.btnMovePreviousChild.Text = "Move previous"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'txtItemNumberChild
        '
        Me.txtItemNumberChild.AccessibleName = "Position"
        Me.txtItemNumberChild.AutoSize = False
        Me.txtItemNumberChild.Name = "txtItemNumberChild"
        Me.txtItemNumberChild.Size = New System.Drawing.Size(50, 21)
        Me.txtItemNumberChild.Text = "0"
        Me.txtItemNumberChild.ToolTipText = "Current position"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnMoveNextChild
        '
        Me.btnMoveNextChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveNextChild.Image = CType(resources.GetObject("btnMoveNextChild.Image"), System.Drawing.Image)
        Me.btnMoveNextChild.Name = "btnMoveNextChild"
        Me.btnMoveNextChild.RightToLeftAutoMirrorImage = True
        Me.btnMoveNextChild.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveNextChild.Text = "Move next"
        '
        'btnMoveLastChild
        '
        Me.btnMoveLastChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveLastChild.Image = CType(resources.GetObject("btnMoveLastChild.Image"), System.Drawing.Image)
        Me.btnMoveLastChild.Name = "btnMoveLastChild"
        Me.btnMoveLastChild.RightToLeftAutoMirrorImage = True
        Me.btnMoveLastChild.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveLastChild.Text = "Move last"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddChild
        '
        Me.btnAddChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddChild.Image = CType(resources.GetObject("btnAddChild.Image"), System.Drawing.Image)
        Me.btnAddChild.Name = "btnAddChild"
        Me.btnAddChild.RightToLeftAutoMirrorImage = True
        Me.btnAddChild.Size = New System.Drawing.Size(23, 22)
        Me.btnAddChild.Text = "Add new"
        '
        'btnDeleteChild
        '
        Me.btnDeleteChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteChild.Image = CType(resources.GetObject("btnDeleteChild.Image"), System.Drawing.Image)
        Me.btnDeleteChild.Name = "btnDeleteChild"
        Me.btnDeleteChild.RightToLeftAutoMirrorImage = True
        Me.btnDeleteChild.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteChild.Text = "Delete"
        '
        'btnEditChild
        '
        Me.btnEditChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditChild.Image = CType(resources.GetObject("btnEditChild.Image"), System.Drawing.Image)
        Me.btnEditChild.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditChild.Name = "btnEditChild"
        Me.btnEditChild.Size = New System.Drawing.Size(23, 22)
        Me.btnEditChild.Text = "Edit Row"
        '
        'btnCopyChild
        '
        Me.btnCopyChild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopyChild.Image = My.Resources.Resources.Copy_16
        Me.btnCopyChild.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopyChild.Name = "btnCopyChild"
        Me.btnCopyChild.Size = New System.Drawing.Size(23, 22)
        Me.btnCopyChild.Text = "Copy"
        Me.btnCopyChild.ToolTipText = "Copy Entire Child Row (Also copies row to Clipboard)"
        '
        'dsChildren
        '
        Me.dsChildren.DataSetName = "dsAdmin"
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.Office2007
        '
        'frmAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1079, 625)
        Me.Controls.Add(Me._frmAdminAutoHideControl)
        Me.Controls.Add(Me.pnlChildren)
        Me.Controls.Add(Me.splChildTableSplitter)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlQA)
        Me.Controls.Add(Me._frmAdminUnpinnedTabAreaTop)
        Me.Controls.Add(Me._frmAdminUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._frmAdminUnpinnedTabAreaLeft)
        Me.Controls.Add(Me._frmAdminUnpinnedTabAreaRight)
        Me.Controls.Add(Me.bnAdmin)
        Me.EnterBehavesAsTab = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAdmin"
        Me.Text = "Admin Table Editor"
        CType(Me.dsAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bnAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnAdmin.ResumeLayout(False)
        Me.bnAdmin.PerformLayout()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCategoryFilter.ResumeLayout(False)
        CType(Me.ug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQA.ResumeLayout(False)
        CType(Me.ugQA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChildren.ResumeLayout(False)
        Me.pnlChildren.PerformLayout()
        CType(Me.fgChildren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bnChildren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnChildren.ResumeLayout(False)
        Me.bnChildren.PerformLayout()
        CType(Me.dsChildren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsChildren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
