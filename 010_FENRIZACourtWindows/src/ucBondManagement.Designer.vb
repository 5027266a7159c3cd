Partial Class ucBondManagement
    Inherits DradaNo.FENRIZABaseCollectionUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBondManagement))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlCaseBonds = New System.Windows.Forms.Panel()
        Me.splMainVertical = New System.Windows.Forms.Splitter()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlLeft_Fill_Panel1 = New System.Windows.Forms.Panel()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgCaseBonds = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.splPnlLeft_Horizontal = New System.Windows.Forms.Splitter()
        Me.pnlRelatedCaseBonds = New System.Windows.Forms.Panel()
        Me.ugbRelatedCaseBonds = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlAssignedToInformation = New System.Windows.Forms.Panel()
        Me.fgRelatedCaseBonds = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.msAddOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.msAddBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.msAddExistingBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.msDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.msRemoveBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.msPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.msForfeit = New System.Windows.Forms.ToolStripMenuItem()
        Me.msPayEstreature = New System.Windows.Forms.ToolStripMenuItem()
        Me.msRelease = New System.Windows.Forms.ToolStripMenuItem()
        Me.msMotion = New System.Windows.Forms.ToolStripMenuItem()
        Me.msReleasePaidAmount = New System.Windows.Forms.ToolStripMenuItem()
        Me.msUndoPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.msUndoPayEstreature = New System.Windows.Forms.ToolStripMenuItem()
        Me.msUndoMotion = New System.Windows.Forms.ToolStripMenuItem()
        Me.msUndoReleasePaidAmount = New System.Windows.Forms.ToolStripMenuItem()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.mnuAddOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnStartNewBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAddBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEditCharge = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddExistingBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemoveBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSplitBond = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnForfeit = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEstreat = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPayEstreature = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRelease = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMotion = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReleasePaidAmount = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRevoke = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSurrender = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnIssue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUndoPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoForfeit = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoEstreat = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoPayEstreature = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoRelease = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoMotion = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoReleasePaidAmount = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoRevoke = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoSurrender = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoIssue = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPostAll = New System.Windows.Forms.ToolStripButton()
        Me.btnScan = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlLeft_Fill_Panel1.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgCaseBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRelatedCaseBonds.SuspendLayout()
        CType(Me.ugbRelatedCaseBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRelatedCaseBonds.SuspendLayout()
        Me.pnlAssignedToInformation.SuspendLayout()
        CType(Me.fgRelatedCaseBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlCaseBonds)
        Me.pnlBase.Controls.Add(Me.splMainVertical)
        Me.pnlBase.Controls.Add(Me.pnlLeft)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, "")
        Me.pnlBase.Size = New System.Drawing.Size(1204, 587)
        Me.pnlBase.TabIndex = 4
        '
        'pnlCaseBonds
        '
        Me.pnlCaseBonds.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseBonds.Location = New System.Drawing.Point(543, 0)
        Me.pnlCaseBonds.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlCaseBonds.Name = "pnlCaseBonds"
        Me.pnlCaseBonds.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCaseBonds, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCaseBonds, "")
        Me.pnlCaseBonds.Size = New System.Drawing.Size(661, 587)
        Me.pnlCaseBonds.TabIndex = 2
        Me.pnlCaseBonds.Visible = False
        '
        'splMainVertical
        '
        Me.splMainVertical.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.splMainVertical.Location = New System.Drawing.Point(539, 0)
        Me.splMainVertical.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.splMainVertical.Name = "splMainVertical"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splMainVertical, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splMainVertical, "")
        Me.splMainVertical.Size = New System.Drawing.Size(4, 587)
        Me.splMainVertical.TabIndex = 1
        Me.splMainVertical.TabStop = False
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlLeft.Controls.Add(Me.pnlLeft_Fill_Panel1)
        Me.pnlLeft.Controls.Add(Me.MenuStrip1)
        Me.pnlLeft.Controls.Add(Me.utmMain)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlLeft.Name = "pnlLeft"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlLeft, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlLeft, "")
        Me.pnlLeft.Size = New System.Drawing.Size(539, 587)
        Me.pnlLeft.TabIndex = 0
        '
        'pnlLeft_Fill_Panel1
        '
        Me.pnlLeft_Fill_Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlLeft_Fill_Panel1.Controls.Add(Me.pnlGrid)
        Me.pnlLeft_Fill_Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlLeft_Fill_Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft_Fill_Panel1.Location = New System.Drawing.Point(0, 27)
        Me.pnlLeft_Fill_Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlLeft_Fill_Panel1.Name = "pnlLeft_Fill_Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlLeft_Fill_Panel1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlLeft_Fill_Panel1, "")
        Me.pnlLeft_Fill_Panel1.Size = New System.Drawing.Size(539, 560)
        Me.pnlLeft_Fill_Panel1.TabIndex = 0
        '
        'pnlGrid
        '
        Me.pnlGrid.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlGrid.Controls.Add(Me.Panel1)
        Me.pnlGrid.Controls.Add(Me.splPnlLeft_Horizontal)
        Me.pnlGrid.Controls.Add(Me.pnlRelatedCaseBonds)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlGrid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlGrid.Name = "pnlGrid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlGrid, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlGrid, "")
        Me.pnlGrid.Size = New System.Drawing.Size(539, 560)
        Me.pnlGrid.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel1.Controls.Add(Me.fgCaseBonds)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(539, 371)
        Me.Panel1.TabIndex = 2
        '
        'fgCaseBonds
        '
        Me.fgCaseBonds.AllowEditing = False
        Me.fgCaseBonds.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseBonds.ColumnInfo = resources.GetString("fgCaseBonds.ColumnInfo")
        Me.fgCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseBonds.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgCaseBonds.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgCaseBonds.ExtendLastCol = True
        Me.fgCaseBonds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseBonds.Location = New System.Drawing.Point(1, 0)
        Me.fgCaseBonds.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fgCaseBonds.Name = "fgCaseBonds"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCaseBonds, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCaseBonds, "")
        Me.fgCaseBonds.Rows.Count = 1
        Me.fgCaseBonds.Rows.DefaultSize = 22
        Me.fgCaseBonds.Rows.MinSize = 20
        Me.fgCaseBonds.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseBonds.Size = New System.Drawing.Size(537, 370)
        Me.fgCaseBonds.StyleInfo = resources.GetString("fgCaseBonds.StyleInfo")
        Me.fgCaseBonds.TabIndex = 0
        '
        'splPnlLeft_Horizontal
        '
        Me.splPnlLeft_Horizontal.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.splPnlLeft_Horizontal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.splPnlLeft_Horizontal.Location = New System.Drawing.Point(0, 371)
        Me.splPnlLeft_Horizontal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.splPnlLeft_Horizontal.Name = "splPnlLeft_Horizontal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splPnlLeft_Horizontal, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splPnlLeft_Horizontal, "")
        Me.splPnlLeft_Horizontal.Size = New System.Drawing.Size(539, 4)
        Me.splPnlLeft_Horizontal.TabIndex = 1
        Me.splPnlLeft_Horizontal.TabStop = False
        '
        'pnlRelatedCaseBonds
        '
        Me.pnlRelatedCaseBonds.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlRelatedCaseBonds.Controls.Add(Me.ugbRelatedCaseBonds)
        Me.pnlRelatedCaseBonds.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRelatedCaseBonds.Location = New System.Drawing.Point(0, 375)
        Me.pnlRelatedCaseBonds.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlRelatedCaseBonds.Name = "pnlRelatedCaseBonds"
        Me.pnlRelatedCaseBonds.Padding = New System.Windows.Forms.Padding(1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRelatedCaseBonds, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRelatedCaseBonds, "")
        Me.pnlRelatedCaseBonds.Size = New System.Drawing.Size(539, 185)
        Me.pnlRelatedCaseBonds.TabIndex = 0
        '
        'ugbRelatedCaseBonds
        '
        Me.ugbRelatedCaseBonds.Controls.Add(Me.pnlAssignedToInformation)
        Me.ugbRelatedCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbRelatedCaseBonds.HeaderAppearance = Appearance1
        Me.ugbRelatedCaseBonds.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbRelatedCaseBonds.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOutsideBorder
        Me.ugbRelatedCaseBonds.Location = New System.Drawing.Point(1, 1)
        Me.ugbRelatedCaseBonds.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ugbRelatedCaseBonds.Name = "ugbRelatedCaseBonds"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbRelatedCaseBonds, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbRelatedCaseBonds, Nothing)
        Me.ugbRelatedCaseBonds.Size = New System.Drawing.Size(537, 183)
        Me.ugbRelatedCaseBonds.TabIndex = 40
        Me.ugbRelatedCaseBonds.Text = "Related Case Bonds"
        Me.ugbRelatedCaseBonds.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlAssignedToInformation
        '
        Me.pnlAssignedToInformation.Controls.Add(Me.fgRelatedCaseBonds)
        Me.pnlAssignedToInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssignedToInformation.Location = New System.Drawing.Point(3, 24)
        Me.pnlAssignedToInformation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlAssignedToInformation.Name = "pnlAssignedToInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlAssignedToInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAssignedToInformation, Nothing)
        Me.pnlAssignedToInformation.Size = New System.Drawing.Size(531, 156)
        Me.pnlAssignedToInformation.TabIndex = 6
        '
        'fgRelatedCaseBonds
        '
        Me.fgRelatedCaseBonds.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgRelatedCaseBonds.ColumnInfo = "3,1,0,0,0,85,Columns:0{Width:1;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:167;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:170;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgRelatedCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRelatedCaseBonds.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgRelatedCaseBonds.ExtendLastCol = True
        Me.fgRelatedCaseBonds.Location = New System.Drawing.Point(0, 0)
        Me.fgRelatedCaseBonds.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fgRelatedCaseBonds.Name = "fgRelatedCaseBonds"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgRelatedCaseBonds, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgRelatedCaseBonds, "")
        Me.fgRelatedCaseBonds.Rows.Count = 1
        Me.fgRelatedCaseBonds.Rows.DefaultSize = 17
        Me.fgRelatedCaseBonds.Rows.MinSize = 20
        Me.fgRelatedCaseBonds.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgRelatedCaseBonds.Size = New System.Drawing.Size(531, 156)
        Me.fgRelatedCaseBonds.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msAddOptions, Me.msAddBond, Me.msAddExistingBond, Me.msDelete, Me.msRemoveBond, Me.msPost, Me.msForfeit, Me.msPayEstreature, Me.msRelease, Me.msMotion, Me.msReleasePaidAmount, Me.msUndoPost, Me.msUndoPayEstreature, Me.msUndoMotion, Me.msUndoReleasePaidAmount})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 65)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.MenuStrip1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.MenuStrip1, Nothing)
        Me.MenuStrip1.Size = New System.Drawing.Size(539, 30)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'msAddOptions
        '
        Me.msAddOptions.Name = "msAddOptions"
        Me.msAddOptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.msAddOptions.Size = New System.Drawing.Size(32, 26)
        Me.msAddOptions.Text = "b"
        Me.msAddOptions.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'msAddBond
        '
        Me.msAddBond.Name = "msAddBond"
        Me.msAddBond.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.msAddBond.Size = New System.Drawing.Size(32, 26)
        Me.msAddBond.Text = "b"
        '
        'msAddExistingBond
        '
        Me.msAddExistingBond.Name = "msAddExistingBond"
        Me.msAddExistingBond.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.msAddExistingBond.Size = New System.Drawing.Size(32, 26)
        Me.msAddExistingBond.Text = "b"
        '
        'msDelete
        '
        Me.msDelete.Name = "msDelete"
        Me.msDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.msDelete.Size = New System.Drawing.Size(32, 26)
        Me.msDelete.Text = "b"
        '
        'msRemoveBond
        '
        Me.msRemoveBond.Name = "msRemoveBond"
        Me.msRemoveBond.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.msRemoveBond.Size = New System.Drawing.Size(32, 26)
        Me.msRemoveBond.Text = "b"
        '
        'msPost
        '
        Me.msPost.Name = "msPost"
        Me.msPost.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.msPost.Size = New System.Drawing.Size(32, 26)
        Me.msPost.Text = "b"
        '
        'msForfeit
        '
        Me.msForfeit.Name = "msForfeit"
        Me.msForfeit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.msForfeit.Size = New System.Drawing.Size(32, 26)
        Me.msForfeit.Text = "b"
        '
        'msPayEstreature
        '
        Me.msPayEstreature.Name = "msPayEstreature"
        Me.msPayEstreature.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.msPayEstreature.Size = New System.Drawing.Size(32, 26)
        Me.msPayEstreature.Text = "b"
        '
        'msRelease
        '
        Me.msRelease.Name = "msRelease"
        Me.msRelease.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.msRelease.Size = New System.Drawing.Size(32, 26)
        Me.msRelease.Text = "b"
        '
        'msMotion
        '
        Me.msMotion.Name = "msMotion"
        Me.msMotion.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.msMotion.Size = New System.Drawing.Size(32, 26)
        Me.msMotion.Text = "b"
        '
        'msReleasePaidAmount
        '
        Me.msReleasePaidAmount.Name = "msReleasePaidAmount"
        Me.msReleasePaidAmount.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.msReleasePaidAmount.Size = New System.Drawing.Size(32, 26)
        Me.msReleasePaidAmount.Text = "b"
        '
        'msUndoPost
        '
        Me.msUndoPost.Name = "msUndoPost"
        Me.msUndoPost.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.msUndoPost.Size = New System.Drawing.Size(32, 26)
        Me.msUndoPost.Text = "b"
        '
        'msUndoPayEstreature
        '
        Me.msUndoPayEstreature.Name = "msUndoPayEstreature"
        Me.msUndoPayEstreature.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.msUndoPayEstreature.Size = New System.Drawing.Size(32, 26)
        Me.msUndoPayEstreature.Text = "b"
        '
        'msUndoMotion
        '
        Me.msUndoMotion.Name = "msUndoMotion"
        Me.msUndoMotion.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.msUndoMotion.Size = New System.Drawing.Size(32, 26)
        Me.msUndoMotion.Text = "b"
        '
        'msUndoReleasePaidAmount
        '
        Me.msUndoReleasePaidAmount.Name = "msUndoReleasePaidAmount"
        Me.msUndoReleasePaidAmount.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.msUndoReleasePaidAmount.Size = New System.Drawing.Size(32, 26)
        Me.msUndoReleasePaidAmount.Text = "b"
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddOptions, Me.btnSearch, Me.ToolStripSeparator1, Me.btnPostAll, Me.btnScan})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmMain, Nothing)
        Me.utmMain.Size = New System.Drawing.Size(539, 27)
        Me.utmMain.TabIndex = 5
        '
        'mnuAddOptions
        '
        Me.mnuAddOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuAddOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnStartNewBond, Me.ToolStripSeparator2, Me.btnAddBond, Me.btnEditCharge, Me.btnAddExistingBond, Me.btnDelete, Me.btnRemoveBond, Me.btnSplitBond, Me.ToolStripSeparator3, Me.btnPost, Me.btnForfeit, Me.btnEstreat, Me.btnPayEstreature, Me.btnRelease, Me.btnMotion, Me.btnReleasePaidAmount, Me.btnRevoke, Me.btnSurrender, Me.btnIssue, Me.ToolStripSeparator4, Me.btnUndoPost, Me.btnUndoForfeit, Me.btnUndoEstreat, Me.btnUndoPayEstreature, Me.btnUndoRelease, Me.btnUndoMotion, Me.btnUndoReleasePaidAmount, Me.btnUndoRevoke, Me.btnUndoSurrender, Me.btnUndoIssue})
        Me.mnuAddOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuAddOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAddOptions.Name = "mnuAddOptions"
        Me.mnuAddOptions.Size = New System.Drawing.Size(75, 24)
        Me.mnuAddOptions.Text = "Options"
        '
        'btnStartNewBond
        '
        Me.btnStartNewBond.AccessibleName = "C"
        Me.btnStartNewBond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnStartNewBond.Name = "btnStartNewBond"
        Me.btnStartNewBond.Size = New System.Drawing.Size(272, 26)
        Me.btnStartNewBond.Text = "Start A New Bond #"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(269, 6)
        '
        'btnAddBond
        '
        Me.btnAddBond.AccessibleName = "C"
        Me.btnAddBond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddBond.Name = "btnAddBond"
        Me.btnAddBond.Size = New System.Drawing.Size(272, 26)
        Me.btnAddBond.Text = "&Add To Current Bond"
        Me.btnAddBond.ToolTipText = "Add To Current Bond"
        '
        'btnEditCharge
        '
        Me.btnEditCharge.AccessibleName = "U"
        Me.btnEditCharge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEditCharge.Name = "btnEditCharge"
        Me.btnEditCharge.Size = New System.Drawing.Size(272, 26)
        Me.btnEditCharge.Text = "Select/Change Charge"
        Me.btnEditCharge.ToolTipText = "Select/Change Charge"
        '
        'btnAddExistingBond
        '
        Me.btnAddExistingBond.AccessibleName = "C"
        Me.btnAddExistingBond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddExistingBond.Name = "btnAddExistingBond"
        Me.btnAddExistingBond.Size = New System.Drawing.Size(272, 26)
        Me.btnAddExistingBond.Text = "Add &Unassigned Bond"
        Me.btnAddExistingBond.ToolTipText = "Add Unassigned Bond"
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleName = "D"
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(272, 26)
        Me.btnDelete.Tag = "BondAction"
        Me.btnDelete.Text = "&Delete Bond"
        '
        'btnRemoveBond
        '
        Me.btnRemoveBond.AccessibleName = "U"
        Me.btnRemoveBond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRemoveBond.Name = "btnRemoveBond"
        Me.btnRemoveBond.Size = New System.Drawing.Size(272, 26)
        Me.btnRemoveBond.Text = "Unassi&gn Bond"
        Me.btnRemoveBond.ToolTipText = "Unassign Bond"
        '
        'btnSplitBond
        '
        Me.btnSplitBond.AccessibleName = "C"
        Me.btnSplitBond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSplitBond.Name = "btnSplitBond"
        Me.btnSplitBond.Size = New System.Drawing.Size(272, 26)
        Me.btnSplitBond.Text = "Split Bond"
        Me.btnSplitBond.ToolTipText = "Split Bond"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(269, 6)
        '
        'btnPost
        '
        Me.btnPost.AccessibleName = "U"
        Me.btnPost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Size = New System.Drawing.Size(272, 26)
        Me.btnPost.Tag = "BondAction"
        Me.btnPost.Text = "&Post"
        Me.btnPost.ToolTipText = "Post"
        '
        'btnForfeit
        '
        Me.btnForfeit.AccessibleName = "U"
        Me.btnForfeit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnForfeit.Name = "btnForfeit"
        Me.btnForfeit.Size = New System.Drawing.Size(272, 26)
        Me.btnForfeit.Tag = "BondAction"
        Me.btnForfeit.Text = "&Forfeit"
        Me.btnForfeit.ToolTipText = "Forfeit"
        '
        'btnEstreat
        '
        Me.btnEstreat.AccessibleName = "U"
        Me.btnEstreat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEstreat.Name = "btnEstreat"
        Me.btnEstreat.Size = New System.Drawing.Size(272, 26)
        Me.btnEstreat.Tag = "BondAction"
        Me.btnEstreat.Text = "Estreat"
        '
        'btnPayEstreature
        '
        Me.btnPayEstreature.AccessibleName = "U"
        Me.btnPayEstreature.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPayEstreature.Name = "btnPayEstreature"
        Me.btnPayEstreature.Size = New System.Drawing.Size(272, 26)
        Me.btnPayEstreature.Tag = "BondAction"
        Me.btnPayEstreature.Text = "Pa&y Estreature"
        Me.btnPayEstreature.ToolTipText = "Pay Estreature"
        '
        'btnRelease
        '
        Me.btnRelease.AccessibleName = "U"
        Me.btnRelease.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(272, 26)
        Me.btnRelease.Tag = "BondAction"
        Me.btnRelease.Text = "&Release"
        '
        'btnMotion
        '
        Me.btnMotion.AccessibleName = "U"
        Me.btnMotion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnMotion.Name = "btnMotion"
        Me.btnMotion.Size = New System.Drawing.Size(272, 26)
        Me.btnMotion.Tag = "BondAction"
        Me.btnMotion.Text = "&Motion To Set Aside"
        '
        'btnReleasePaidAmount
        '
        Me.btnReleasePaidAmount.AccessibleName = "U"
        Me.btnReleasePaidAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnReleasePaidAmount.Name = "btnReleasePaidAmount"
        Me.btnReleasePaidAmount.Size = New System.Drawing.Size(272, 26)
        Me.btnReleasePaidAmount.Tag = "BondAction"
        Me.btnReleasePaidAmount.Text = "Release Paid Amou&nt"
        Me.btnReleasePaidAmount.ToolTipText = "Release Paid Amount"
        '
        'btnRevoke
        '
        Me.btnRevoke.AccessibleName = "U"
        Me.btnRevoke.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRevoke.Name = "btnRevoke"
        Me.btnRevoke.Size = New System.Drawing.Size(272, 26)
        Me.btnRevoke.Tag = "BondAction"
        Me.btnRevoke.Text = "Revoke"
        Me.btnRevoke.ToolTipText = "Revoke"
        '
        'btnSurrender
        '
        Me.btnSurrender.AccessibleName = "U"
        Me.btnSurrender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSurrender.Name = "btnSurrender"
        Me.btnSurrender.Size = New System.Drawing.Size(272, 26)
        Me.btnSurrender.Tag = "BondAction"
        Me.btnSurrender.Text = "Surrender"
        Me.btnSurrender.ToolTipText = "Surrender"
        '
        'btnIssue
        '
        Me.btnIssue.AccessibleName = "C"
        Me.btnIssue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(272, 26)
        Me.btnIssue.Tag = "BondAction"
        Me.btnIssue.Text = "Issue"
        Me.btnIssue.ToolTipText = "Issue"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(269, 6)
        '
        'btnUndoPost
        '
        Me.btnUndoPost.AccessibleName = "U"
        Me.btnUndoPost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoPost.Name = "btnUndoPost"
        Me.btnUndoPost.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoPost.Tag = "BondAction"
        Me.btnUndoPost.Text = "Undo Pos&t"
        '
        'btnUndoForfeit
        '
        Me.btnUndoForfeit.AccessibleName = "U"
        Me.btnUndoForfeit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoForfeit.Name = "btnUndoForfeit"
        Me.btnUndoForfeit.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoForfeit.Tag = "BondAction"
        Me.btnUndoForfeit.Text = "Undo Forfe&it"
        Me.btnUndoForfeit.ToolTipText = "Undo Forfeit"
        '
        'btnUndoEstreat
        '
        Me.btnUndoEstreat.AccessibleName = "U"
        Me.btnUndoEstreat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoEstreat.Name = "btnUndoEstreat"
        Me.btnUndoEstreat.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoEstreat.Tag = "BondAction"
        Me.btnUndoEstreat.Text = "Undo Estreat"
        Me.btnUndoEstreat.ToolTipText = "Undo Estreat"
        '
        'btnUndoPayEstreature
        '
        Me.btnUndoPayEstreature.AccessibleName = "U"
        Me.btnUndoPayEstreature.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoPayEstreature.Name = "btnUndoPayEstreature"
        Me.btnUndoPayEstreature.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoPayEstreature.Tag = "BondAction"
        Me.btnUndoPayEstreature.Text = "Undo Pay &Estreature"
        Me.btnUndoPayEstreature.ToolTipText = "Undo Pay Estreature"
        '
        'btnUndoRelease
        '
        Me.btnUndoRelease.AccessibleName = "U"
        Me.btnUndoRelease.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoRelease.Name = "btnUndoRelease"
        Me.btnUndoRelease.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoRelease.Tag = "BondAction"
        Me.btnUndoRelease.Text = "Undo Release"
        Me.btnUndoRelease.ToolTipText = "Undo Release"
        '
        'btnUndoMotion
        '
        Me.btnUndoMotion.AccessibleName = "U"
        Me.btnUndoMotion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoMotion.Name = "btnUndoMotion"
        Me.btnUndoMotion.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoMotion.Tag = "BondAction"
        Me.btnUndoMotion.Text = "Undo Motion To &Set Aside"
        '
        'btnUndoReleasePaidAmount
        '
        Me.btnUndoReleasePaidAmount.AccessibleName = "U"
        Me.btnUndoReleasePaidAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoReleasePaidAmount.Name = "btnUndoReleasePaidAmount"
        Me.btnUndoReleasePaidAmount.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoReleasePaidAmount.Tag = "BondAction"
        Me.btnUndoReleasePaidAmount.Text = "Undo Re&lease Amount Paid"
        Me.btnUndoReleasePaidAmount.ToolTipText = "Undo Release Amount Paid"
        '
        'btnUndoRevoke
        '
        Me.btnUndoRevoke.AccessibleName = "U"
        Me.btnUndoRevoke.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoRevoke.Name = "btnUndoRevoke"
        Me.btnUndoRevoke.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoRevoke.Tag = "BondAction"
        Me.btnUndoRevoke.Text = "Undo Revoke"
        Me.btnUndoRevoke.ToolTipText = "Undo Revoke"
        '
        'btnUndoSurrender
        '
        Me.btnUndoSurrender.AccessibleName = "U"
        Me.btnUndoSurrender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoSurrender.Name = "btnUndoSurrender"
        Me.btnUndoSurrender.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoSurrender.Tag = "BondAction"
        Me.btnUndoSurrender.Text = "Undo Surrender"
        Me.btnUndoSurrender.ToolTipText = "Undo Surrender"
        '
        'btnUndoIssue
        '
        Me.btnUndoIssue.AccessibleName = "C"
        Me.btnUndoIssue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoIssue.Name = "btnUndoIssue"
        Me.btnUndoIssue.Size = New System.Drawing.Size(272, 26)
        Me.btnUndoIssue.Tag = "BondAction"
        Me.btnUndoIssue.Text = "Undo Issue"
        Me.btnUndoIssue.ToolTipText = "Undo Issue"
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleName = "Search"
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSearch.Image = My.Resources.Resources.Window_Search_16
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(29, 24)
        Me.btnSearch.Text = "Search"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'btnPostAll
        '
        Me.btnPostAll.AccessibleName = "U"
        Me.btnPostAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPostAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPostAll.Image = My.Resources.Resources.Check_16
        Me.btnPostAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPostAll.Name = "btnPostAll"
        Me.btnPostAll.Size = New System.Drawing.Size(29, 24)
        Me.btnPostAll.Text = "Post All"
        '
        'btnScan
        '
        Me.btnScan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnScan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnScan.Image = My.Resources.Resources.Scanner_16
        Me.btnScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(29, 24)
        Me.btnScan.Text = "Scan"
        '
        'ucBondManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucBondManagement"
        Me.Size = New System.Drawing.Size(1204, 587)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.pnlLeft_Fill_Panel1.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgCaseBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRelatedCaseBonds.ResumeLayout(False)
        CType(Me.ugbRelatedCaseBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRelatedCaseBonds.ResumeLayout(False)
        Me.pnlAssignedToInformation.ResumeLayout(False)
        CType(Me.fgRelatedCaseBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
