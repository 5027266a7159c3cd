<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRetention
    Inherits FENRIZA.DradaNo.FENRIZAUserControl


    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            DisposeToolbars(utmItems)
            DisposeToolbars(utmPurge)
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRetention))
        Dim _Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim _Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim _Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar5 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbItems")
        Dim RemoveThisItem_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveThisItem")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ScanOptions")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ScanOptions")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScanWithUI_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ScanWithUI")
        Dim Scan_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Scan")
        Dim RescanPage_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanPage")
        Dim RescanDoc_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanDoc")
        Dim InsertBefore_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertBefore")
        Dim Append_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Append")
        Dim DeletePage_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePage")
        Dim DeleteDoc_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteDoc")
        Dim Scan_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Scan")
        Dim RescanPage_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanPage")
        Dim RescanDoc_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanDoc")
        Dim InsertBefore_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertBefore")
        Dim Append_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Append")
        Dim DeletePage_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePage")
        Dim DeleteDoc_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteDoc")
        Dim ScanWithUI_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ScanWithUI")
        Dim RemoveThisItem_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveThisItem")
        Dim _Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar6 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbPurge")
        Dim Add_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
        Dim Delete_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim MoveItems_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveItems")
        Dim FinalizePurge_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FinalizePurge")
        Dim Print_Tool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Add_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
        Dim _Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Delete_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim _Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim MoveItems_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveItems")
        Dim _Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim FinalizePurge_Tool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FinalizePurge")
        Dim _Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim _Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Print_Tool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlCaseFileGrid = New System.Windows.Forms.Panel
        Me.fgCF = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlEvidenceGrid = New System.Windows.Forms.Panel
        Me.fgEV = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.scMainHorizontal = New System.Windows.Forms.SplitContainer
        Me.pnlPurge = New System.Windows.Forms.Panel
        Me.ugbPurge = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkGetAll = New System.Windows.Forms.CheckBox
        Me.pnlAssignedToInformation = New System.Windows.Forms.Panel
        Me.fgPurge = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmsPurge = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBottomBase = New System.Windows.Forms.Panel
        Me.scBottomVertical = New System.Windows.Forms.SplitContainer
        Me.pnlItems = New System.Windows.Forms.Panel
        Me.pnlItems_Fill_Panel = New System.Windows.Forms.Panel
        Me.utcItems = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me._pnlItems_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmItems = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlItems_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlItems_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlItems_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlViewer = New System.Windows.Forms.Panel
        Me.utcDocTypes = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me._ucRetention_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucRetention_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucRetention_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucRetention_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmPurge = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        Me.pnlCaseFileGrid.SuspendLayout()
        CType(Me.fgCF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlEvidenceGrid.SuspendLayout()
        CType(Me.fgEV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.scMainHorizontal.Panel1.SuspendLayout()
        Me.scMainHorizontal.Panel2.SuspendLayout()
        Me.scMainHorizontal.SuspendLayout()
        Me.pnlPurge.SuspendLayout()
        CType(Me.ugbPurge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPurge.SuspendLayout()
        Me.pnlAssignedToInformation.SuspendLayout()
        CType(Me.fgPurge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPurge.SuspendLayout()
        Me.pnlBottomBase.SuspendLayout()
        Me.scBottomVertical.Panel1.SuspendLayout()
        Me.scBottomVertical.Panel2.SuspendLayout()
        Me.scBottomVertical.SuspendLayout()
        Me.pnlItems.SuspendLayout()
        Me.pnlItems_Fill_Panel.SuspendLayout()
        CType(Me.utcItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcItems.SuspendLayout()
        CType(Me.utmItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utcDocTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcDocTypes.SuspendLayout()
        CType(Me.utmPurge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlCaseFileGrid)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(336, 416)
        '
        'pnlCaseFileGrid
        '
        Me.pnlCaseFileGrid.Controls.Add(Me.fgCF)
        Me.pnlCaseFileGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseFileGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseFileGrid.Name = "pnlCaseFileGrid"
        Me.pnlCaseFileGrid.Size = New System.Drawing.Size(336, 416)
        Me.pnlCaseFileGrid.TabIndex = 0
        '
        'fgCF
        '
        Me.fgCF.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCF.AutoGenerateColumns = False
        Me.fgCF.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCF.ColumnInfo = resources.GetString("fgCF.ColumnInfo")
        Me.fgCF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCF.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgCF.ExtendLastCol = True
        Me.fgCF.Location = New System.Drawing.Point(0, 0)
        Me.fgCF.Name = "fgCF"
        Me.fgCF.Rows.Count = 3
        Me.fgCF.Rows.DefaultSize = 17
        Me.fgCF.Rows.MinSize = 20
        Me.fgCF.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCF.ShowCursor = True
        Me.fgCF.Size = New System.Drawing.Size(336, 416)
        Me.fgCF.StyleInfo = resources.GetString("fgCF.StyleInfo")
        Me.fgCF.TabIndex = 9
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.pnlEvidenceGrid)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(336, 416)
        '
        'pnlEvidenceGrid
        '
        Me.pnlEvidenceGrid.Controls.Add(Me.fgEV)
        Me.pnlEvidenceGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEvidenceGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlEvidenceGrid.Name = "pnlEvidenceGrid"
        Me.pnlEvidenceGrid.Size = New System.Drawing.Size(336, 416)
        Me.pnlEvidenceGrid.TabIndex = 0
        '
        'fgEV
        '
        Me.fgEV.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgEV.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEV.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgEV.ColumnInfo = resources.GetString("fgEV.ColumnInfo")
        Me.fgEV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEV.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgEV.ExtendLastCol = True
        Me.fgEV.Location = New System.Drawing.Point(0, 0)
        Me.fgEV.Name = "fgEV"
        Me.fgEV.Rows.Count = 3
        Me.fgEV.Rows.DefaultSize = 17
        Me.fgEV.Rows.MinSize = 20
        Me.fgEV.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgEV.ShowCursor = True
        Me.fgEV.ShowSort = False
        Me.fgEV.Size = New System.Drawing.Size(336, 416)
        Me.fgEV.StyleInfo = resources.GetString("fgEV.StyleInfo")
        Me.fgEV.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.scMainHorizontal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1019, 652)
        Me.Panel1.TabIndex = 0
        '
        'scMainHorizontal
        '
        Me.scMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.scMainHorizontal.Name = "scMainHorizontal"
        Me.scMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMainHorizontal.Panel1
        '
        Me.scMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlPurge)
        Me.scMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scMainHorizontal.Panel2
        '
        Me.scMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel2.Controls.Add(Me.pnlBottomBase)
        Me.scMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scMainHorizontal.Size = New System.Drawing.Size(1019, 652)
        Me.scMainHorizontal.SplitterDistance = 180
        Me.scMainHorizontal.TabIndex = 0
        '
        'pnlPurge
        '
        Me.pnlPurge.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlPurge.Controls.Add(Me.ugbPurge)
        Me.pnlPurge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPurge.Location = New System.Drawing.Point(0, 0)
        Me.pnlPurge.Name = "pnlPurge"
        Me.pnlPurge.Size = New System.Drawing.Size(1019, 179)
        Me.pnlPurge.TabIndex = 0
        '
        'ugbPurge
        '
        Me.ugbPurge.Controls.Add(Me.chkGetAll)
        Me.ugbPurge.Controls.Add(Me.pnlAssignedToInformation)
        Me.ugbPurge.Dock = System.Windows.Forms.DockStyle.Fill
        _Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        _Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        _Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance1.FontData.BoldAsString = "True"
        _Appearance1.FontData.Name = "Tahoma"
        Me.ugbPurge.HeaderAppearance = _Appearance1
        Me.ugbPurge.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbPurge.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ugbPurge.Location = New System.Drawing.Point(0, 0)
        Me.ugbPurge.Name = "ugbPurge"
        Me.ugbPurge.Size = New System.Drawing.Size(1019, 179)
        Me.ugbPurge.TabIndex = 39
        Me.ugbPurge.Text = "Purge Records"
        Me.ugbPurge.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkGetAll
        '
        Me.chkGetAll.AutoSize = True
        Me.chkGetAll.BackColor = System.Drawing.Color.Transparent
        Me.chkGetAll.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chkGetAll.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGetAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkGetAll.Location = New System.Drawing.Point(303, 3)
        Me.chkGetAll.Name = "chkGetAll"
        Me.chkGetAll.Size = New System.Drawing.Size(130, 17)
        Me.chkGetAll.TabIndex = 40
        Me.chkGetAll.Text = "Show All Purges"
        Me.chkGetAll.UseVisualStyleBackColor = False
        '
        'pnlAssignedToInformation
        '
        Me.pnlAssignedToInformation.Controls.Add(Me.fgPurge)
        Me.pnlAssignedToInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssignedToInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlAssignedToInformation.Name = "pnlAssignedToInformation"
        Me.pnlAssignedToInformation.Size = New System.Drawing.Size(1013, 155)
        Me.pnlAssignedToInformation.TabIndex = 6
        '
        'fgPurge
        '
        Me.fgPurge.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPurge.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPurge.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgPurge.ColumnInfo = resources.GetString("fgPurge.ColumnInfo")
        Me.fgPurge.ContextMenuStrip = Me.cmsPurge
        Me.fgPurge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPurge.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgPurge.ExtendLastCol = True
        Me.fgPurge.Location = New System.Drawing.Point(0, 0)
        Me.fgPurge.Name = "fgPurge"
        Me.fgPurge.Rows.Count = 1
        Me.fgPurge.Rows.DefaultSize = 17
        Me.fgPurge.Rows.MinSize = 20
        Me.fgPurge.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPurge.ShowCursor = True
        Me.fgPurge.ShowSort = False
        Me.fgPurge.Size = New System.Drawing.Size(1013, 155)
        Me.fgPurge.StyleInfo = resources.GetString("fgPurge.StyleInfo")
        Me.fgPurge.TabIndex = 8
        '
        'cmsPurge
        '
        Me.cmsPurge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.cmsPurge.Name = "cmsPurge"
        Me.cmsPurge.Size = New System.Drawing.Size(198, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(197, 22)
        Me.ToolStripMenuItem1.Text = "Recalculate Size At Disk"
        '
        'pnlBottomBase
        '
        Me.pnlBottomBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottomBase.Controls.Add(Me.scBottomVertical)
        Me.pnlBottomBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottomBase.Location = New System.Drawing.Point(0, 1)
        Me.pnlBottomBase.Name = "pnlBottomBase"
        Me.pnlBottomBase.Size = New System.Drawing.Size(1019, 467)
        Me.pnlBottomBase.TabIndex = 0
        '
        'scBottomVertical
        '
        Me.scBottomVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBottomVertical.Location = New System.Drawing.Point(0, 0)
        Me.scBottomVertical.Name = "scBottomVertical"
        '
        'scBottomVertical.Panel1
        '
        Me.scBottomVertical.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scBottomVertical.Panel1.Controls.Add(Me.pnlItems)
        Me.scBottomVertical.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        '
        'scBottomVertical.Panel2
        '
        Me.scBottomVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scBottomVertical.Panel2.Controls.Add(Me.pnlViewer)
        Me.scBottomVertical.Panel2.Controls.Add(Me.utcDocTypes)
        Me.scBottomVertical.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.scBottomVertical.Size = New System.Drawing.Size(1019, 467)
        Me.scBottomVertical.SplitterDistance = 339
        Me.scBottomVertical.TabIndex = 0
        '
        'pnlItems
        '
        Me.pnlItems.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlItems.Controls.Add(Me.pnlItems_Fill_Panel)
        Me.pnlItems.Controls.Add(Me._pnlItems_Toolbars_Dock_Area_Left)
        Me.pnlItems.Controls.Add(Me._pnlItems_Toolbars_Dock_Area_Right)
        Me.pnlItems.Controls.Add(Me._pnlItems_Toolbars_Dock_Area_Top)
        Me.pnlItems.Controls.Add(Me._pnlItems_Toolbars_Dock_Area_Bottom)
        Me.pnlItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItems.Location = New System.Drawing.Point(0, 0)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(338, 467)
        Me.pnlItems.TabIndex = 0
        '
        'pnlItems_Fill_Panel
        '
        Me.pnlItems_Fill_Panel.Controls.Add(Me.utcItems)
        Me.pnlItems_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlItems_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItems_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.pnlItems_Fill_Panel.Name = "pnlItems_Fill_Panel"
        Me.pnlItems_Fill_Panel.Size = New System.Drawing.Size(338, 439)
        Me.pnlItems_Fill_Panel.TabIndex = 0
        '
        'utcItems
        '
        _Appearance2.BackColor = System.Drawing.Color.AliceBlue
        _Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.utcItems.Appearance = _Appearance2
        Me.utcItems.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcItems.Controls.Add(Me.UltraTabPageControl1)
        Me.utcItems.Controls.Add(Me.UltraTabPageControl2)
        Me.utcItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcItems.Location = New System.Drawing.Point(0, 0)
        Me.utcItems.Name = "utcItems"
        Me.utcItems.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcItems.Size = New System.Drawing.Size(338, 439)
        Me.utcItems.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Flat
        Me.utcItems.TabIndex = 0
        _Appearance3.BackColor = System.Drawing.Color.AliceBlue
        _Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        _Appearance3.FontData.BoldAsString = "True"
        _Appearance3.FontData.Name = "Verdana"
        _Appearance3.FontData.SizeInPoints = 10.0!
        _Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        UltraTab1.ActiveAppearance = _Appearance3
        UltraTab1.FixedWidth = 100
        UltraTab1.Key = "CASEFILE"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Case File"
        _Appearance4.BackColor = System.Drawing.Color.AliceBlue
        _Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        _Appearance4.FontData.BoldAsString = "True"
        _Appearance4.FontData.Name = "Verdana"
        _Appearance4.FontData.SizeInPoints = 10.0!
        _Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        UltraTab2.ActiveAppearance = _Appearance4
        UltraTab2.FixedWidth = 100
        UltraTab2.Key = "EVIDENCE"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Evidence"
        Me.utcItems.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.utcItems.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(336, 416)
        '
        '_pnlItems_Toolbars_Dock_Area_Left
        '
        Me._pnlItems_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlItems_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlItems_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlItems_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlItems_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlItems_Toolbars_Dock_Area_Left.Name = "_pnlItems_Toolbars_Dock_Area_Left"
        Me._pnlItems_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 439)
        Me._pnlItems_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmItems
        '
        'utmItems
        '
        Me.utmItems.DesignerFlags = 1
        Me.utmItems.DockWithinContainer = Me.pnlItems
        Me.utmItems.ShowQuickCustomizeButton = False
        Me.utmItems.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2003
        UltraToolbar5.DockedColumn = 0
        UltraToolbar5.DockedRow = 0
        PopupMenuTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar5.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {RemoveThisItem_Tool, PopupMenuTool2})
        UltraToolbar5.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar5.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar5.Text = "utbItems"
        Me.utmItems.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar5})
        Appearance45.Image = My.Resources.Resources.Scanner_32
        PopupMenuTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance45
        Appearance46.Image = My.Resources.Resources.Scanner_16
        PopupMenuTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance46
        PopupMenuTool1.SharedPropsInternal.Caption = "Scan"
        PopupMenuTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Scan_Tool2.InstanceProps.IsFirstInGroup = True
        PopupMenuTool1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ScanWithUI_Tool2, Scan_Tool2, RescanPage_Tool2, RescanDoc_Tool2, InsertBefore_Tool2, Append_Tool2, DeletePage_Tool2, DeleteDoc_Tool2})
        Scan_Tool.SharedPropsInternal.Caption = "Scan"
        RescanPage_Tool.SharedPropsInternal.Caption = "Rescan Page"
        RescanDoc_Tool.SharedPropsInternal.Caption = "Rescan Entire Document"
        InsertBefore_Tool.SharedPropsInternal.Caption = "Insert Before"
        Append_Tool.SharedPropsInternal.Caption = "Append"
        DeletePage_Tool.SharedPropsInternal.Caption = "Delete Page"
        DeleteDoc_Tool.SharedPropsInternal.Caption = "Delete Entire Document"
        ScanWithUI_Tool.SharedPropsInternal.Caption = "Scan With UI"
        _Appearance49.Image = My.Resources.Resources.Delete_32
        RemoveThisItem_Tool2.SharedPropsInternal.AppearancesLarge.Appearance = _Appearance49
        _Appearance50.Image = My.Resources.Resources.Delete_16
        RemoveThisItem_Tool2.SharedPropsInternal.AppearancesSmall.Appearance = _Appearance50
        RemoveThisItem_Tool2.SharedPropsInternal.Caption = "Remove This Item"
        Me.utmItems.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, Scan_Tool, RescanPage_Tool, RescanDoc_Tool, InsertBefore_Tool, Append_Tool, DeletePage_Tool, DeleteDoc_Tool, ScanWithUI_Tool, RemoveThisItem_Tool2})
        '
        '_pnlItems_Toolbars_Dock_Area_Right
        '
        Me._pnlItems_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlItems_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlItems_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlItems_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlItems_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(338, 28)
        Me._pnlItems_Toolbars_Dock_Area_Right.Name = "_pnlItems_Toolbars_Dock_Area_Right"
        Me._pnlItems_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 439)
        Me._pnlItems_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmItems
        '
        '_pnlItems_Toolbars_Dock_Area_Top
        '
        Me._pnlItems_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlItems_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlItems_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlItems_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlItems_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlItems_Toolbars_Dock_Area_Top.Name = "_pnlItems_Toolbars_Dock_Area_Top"
        Me._pnlItems_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(338, 28)
        Me._pnlItems_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmItems
        '
        '_pnlItems_Toolbars_Dock_Area_Bottom
        '
        Me._pnlItems_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlItems_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlItems_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlItems_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlItems_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 467)
        Me._pnlItems_Toolbars_Dock_Area_Bottom.Name = "_pnlItems_Toolbars_Dock_Area_Bottom"
        Me._pnlItems_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(338, 0)
        Me._pnlItems_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmItems
        '
        'pnlViewer
        '
        Me.pnlViewer.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(1, 20)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(675, 447)
        Me.pnlViewer.TabIndex = 2
        '
        'utcDocTypes
        '
        _Appearance38.BackColor = System.Drawing.Color.AliceBlue
        _Appearance38.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        _Appearance38.FontData.BoldAsString = "True"
        _Appearance38.FontData.Name = "Verdana"
        _Appearance38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.utcDocTypes.ActiveTabAppearance = _Appearance38
        _Appearance42.BackColor = System.Drawing.Color.AliceBlue
        _Appearance42.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.utcDocTypes.Appearance = _Appearance42
        Me.utcDocTypes.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.utcDocTypes.Dock = System.Windows.Forms.DockStyle.Top
        Me.utcDocTypes.Location = New System.Drawing.Point(1, 0)
        Me.utcDocTypes.MaxTabWidth = 150
        Me.utcDocTypes.Name = "utcDocTypes"
        _Appearance43.BackColor = System.Drawing.Color.AliceBlue
        _Appearance43.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        _Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        _Appearance43.FontData.BoldAsString = "True"
        _Appearance43.FontData.Name = "Verdana"
        _Appearance43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.utcDocTypes.SelectedTabAppearance = _Appearance43
        Me.utcDocTypes.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.utcDocTypes.Size = New System.Drawing.Size(675, 20)
        Me.utcDocTypes.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Flat
        Me.utcDocTypes.TabIndex = 1
        Me.utcDocTypes.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(1, 20)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(673, 0)
        '
        '_ucRetention_Toolbars_Dock_Area_Left
        '
        Me._ucRetention_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRetention_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRetention_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucRetention_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRetention_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(1, 29)
        Me._ucRetention_Toolbars_Dock_Area_Left.Name = "_ucRetention_Toolbars_Dock_Area_Left"
        Me._ucRetention_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 652)
        Me._ucRetention_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmPurge
        '
        '_ucRetention_Toolbars_Dock_Area_Right
        '
        Me._ucRetention_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRetention_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRetention_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucRetention_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRetention_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1020, 29)
        Me._ucRetention_Toolbars_Dock_Area_Right.Name = "_ucRetention_Toolbars_Dock_Area_Right"
        Me._ucRetention_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 652)
        Me._ucRetention_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmPurge
        '
        '_ucRetention_Toolbars_Dock_Area_Top
        '
        Me._ucRetention_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRetention_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRetention_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucRetention_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRetention_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(1, 1)
        Me._ucRetention_Toolbars_Dock_Area_Top.Name = "_ucRetention_Toolbars_Dock_Area_Top"
        Me._ucRetention_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1019, 28)
        Me._ucRetention_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmPurge
        '
        '_ucRetention_Toolbars_Dock_Area_Bottom
        '
        Me._ucRetention_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRetention_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRetention_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucRetention_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRetention_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(1, 681)
        Me._ucRetention_Toolbars_Dock_Area_Bottom.Name = "_ucRetention_Toolbars_Dock_Area_Bottom"
        Me._ucRetention_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1019, 0)
        Me._ucRetention_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmPurge
        '
        'utmPurge
        '
        Me.utmPurge.DesignerFlags = 1
        Me.utmPurge.DockWithinContainer = Me
        Me.utmPurge.ShowFullMenusDelay = 500
        Me.utmPurge.ShowQuickCustomizeButton = False
        Me.utmPurge.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2003
        UltraToolbar6.DockedColumn = 0
        UltraToolbar6.DockedRow = 0
        MoveItems_Tool.InstanceProps.IsFirstInGroup = True
        UltraToolbar6.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Add_Tool, Delete_Tool, MoveItems_Tool, FinalizePurge_Tool, Print_Tool})
        UltraToolbar6.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar6.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar6.Text = "utbPurge"
        Me.utmPurge.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar6})
        _Appearance5.Image = My.Resources.Resources.Add_32
        Add_Tool2.SharedPropsInternal.AppearancesLarge.Appearance = _Appearance5
        _Appearance6.Image = My.Resources.Resources.Add_16
        Add_Tool2.SharedPropsInternal.AppearancesSmall.Appearance = _Appearance6
        Add_Tool2.SharedPropsInternal.Caption = "Add"
        _Appearance30.Image = My.Resources.Resources.Delete_32
        Delete_Tool2.SharedPropsInternal.AppearancesLarge.Appearance = _Appearance30
        _Appearance39.Image = My.Resources.Resources.Delete_16
        Delete_Tool2.SharedPropsInternal.AppearancesSmall.Appearance = _Appearance39
        Delete_Tool2.SharedPropsInternal.Caption = "Delete"
        _Appearance40.Image = My.Resources.Resources.Rotate90_16
        MoveItems_Tool2.SharedPropsInternal.AppearancesSmall.Appearance = _Appearance40
        MoveItems_Tool2.SharedPropsInternal.Caption = "Move Items To Temp Location"
        _Appearance41.Image = My.Resources.Resources.Stock_Certificate_32
        FinalizePurge_Tool2.SharedPropsInternal.AppearancesLarge.Appearance = _Appearance41
        _Appearance44.Image = My.Resources.Resources.Stock_Certificate_16
        FinalizePurge_Tool2.SharedPropsInternal.AppearancesSmall.Appearance = _Appearance44
        FinalizePurge_Tool2.SharedPropsInternal.Caption = "Finalize Purge"
        Appearance1.Image = My.Resources.Resources.Printer_16
        Print_Tool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        Print_Tool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.utmPurge.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Add_Tool2, Delete_Tool2, MoveItems_Tool2, FinalizePurge_Tool2, Print_Tool2})
        '
        'ucRetention
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._ucRetention_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucRetention_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucRetention_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucRetention_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucRetention"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(1021, 682)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.pnlCaseFileGrid.ResumeLayout(False)
        CType(Me.fgCF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlEvidenceGrid.ResumeLayout(False)
        CType(Me.fgEV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.scMainHorizontal.Panel1.ResumeLayout(False)
        Me.scMainHorizontal.Panel2.ResumeLayout(False)
        Me.scMainHorizontal.ResumeLayout(False)
        Me.pnlPurge.ResumeLayout(False)
        CType(Me.ugbPurge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPurge.ResumeLayout(False)
        Me.ugbPurge.PerformLayout()
        Me.pnlAssignedToInformation.ResumeLayout(False)
        CType(Me.fgPurge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPurge.ResumeLayout(False)
        Me.pnlBottomBase.ResumeLayout(False)
        Me.scBottomVertical.Panel1.ResumeLayout(False)
        Me.scBottomVertical.Panel2.ResumeLayout(False)
        Me.scBottomVertical.ResumeLayout(False)
        Me.pnlItems.ResumeLayout(False)
        Me.pnlItems_Fill_Panel.ResumeLayout(False)
        CType(Me.utcItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcItems.ResumeLayout(False)
        CType(Me.utmItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utcDocTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcDocTypes.ResumeLayout(False)
        CType(Me.utmPurge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents scMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlPurge As System.Windows.Forms.Panel
    Friend WithEvents pnlBottomBase As System.Windows.Forms.Panel
    Friend WithEvents scBottomVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlItems As System.Windows.Forms.Panel
    Friend WithEvents pnlItems_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlItems_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmItems As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlItems_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlItems_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlItems_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmPurge As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucRetention_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRetention_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRetention_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRetention_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents ugbPurge As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlAssignedToInformation As System.Windows.Forms.Panel
    Friend WithEvents fgPurge As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utcItems As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlCaseFileGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlEvidenceGrid As System.Windows.Forms.Panel
    Friend WithEvents fgCF As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgEV As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkGetAll As System.Windows.Forms.CheckBox
    Friend WithEvents utcDocTypes As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents pnlViewer As System.Windows.Forms.Panel
    Friend WithEvents cmsPurge As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
