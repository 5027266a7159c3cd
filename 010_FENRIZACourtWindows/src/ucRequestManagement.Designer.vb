<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRequestManagement
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearFG(True)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.DisposeToolbars(utmMain)
            MyBase.DisposeToolbars(utmRequest)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRequestManagement))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbRequest")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Fulfill")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Fulfill")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintRequestGrid")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintGroupGrid")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuOptions")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuOptions")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sounds")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Frequency")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Filter")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sounds")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Frequency")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Filter")
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.pnlGrid_Fill_Panel = New System.Windows.Forms.Panel()
        Me.scGrids = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgGroup = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlGroupItems = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._pnlGrid_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmRequest = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlGrid_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlGrid_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlGrid_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.lblLastChecked = New System.Windows.Forms.Label()
        Me.btnNewItems = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrPoll = New System.Windows.Forms.Timer(Me.components)
        Me._ucRequestManagement_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucRequestManagement_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucRequestManagement_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.tmrSound = New System.Windows.Forms.Timer(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        Me.pnlGrid_Fill_Panel.SuspendLayout()
        Me.scGrids.Panel1.SuspendLayout()
        Me.scGrids.Panel2.SuspendLayout()
        Me.scGrids.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroupItems.SuspendLayout()
        CType(Me.utmRequest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.pnlGrid)
        Me.pnlBase.Controls.Add(Me.pnlBottom)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 29)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1038, 575)
        Me.pnlBase.TabIndex = 0
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.pnlGrid_Fill_Panel)
        Me.pnlGrid.Controls.Add(Me._pnlGrid_Toolbars_Dock_Area_Left)
        Me.pnlGrid.Controls.Add(Me._pnlGrid_Toolbars_Dock_Area_Right)
        Me.pnlGrid.Controls.Add(Me._pnlGrid_Toolbars_Dock_Area_Top)
        Me.pnlGrid.Controls.Add(Me._pnlGrid_Toolbars_Dock_Area_Bottom)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 71)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(1038, 476)
        Me.pnlGrid.TabIndex = 2
        '
        'pnlGrid_Fill_Panel
        '
        Me.pnlGrid_Fill_Panel.Controls.Add(Me.scGrids)
        Me.pnlGrid_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlGrid_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.pnlGrid_Fill_Panel.Name = "pnlGrid_Fill_Panel"
        Me.pnlGrid_Fill_Panel.Size = New System.Drawing.Size(1038, 448)
        Me.pnlGrid_Fill_Panel.TabIndex = 0
        '
        'scGrids
        '
        Me.scGrids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scGrids.Location = New System.Drawing.Point(0, 0)
        Me.scGrids.Name = "scGrids"
        Me.scGrids.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scGrids.Panel1
        '
        Me.scGrids.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scGrids.Panel1.Controls.Add(Me.fg)
        Me.scGrids.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'scGrids.Panel2
        '
        Me.scGrids.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scGrids.Panel2.Controls.Add(Me.fgGroup)
        Me.scGrids.Panel2.Controls.Add(Me.pnlGroupItems)
        Me.scGrids.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.scGrids.Size = New System.Drawing.Size(1038, 448)
        Me.scGrids.SplitterDistance = 298
        Me.scGrids.TabIndex = 9
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowEditing = False
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(1, 1)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.ShowCursor = True
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(1036, 296)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'fgGroup
        '
        Me.fgGroup.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgGroup.AllowEditing = False
        Me.fgGroup.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgGroup.ColumnInfo = resources.GetString("fgGroup.ColumnInfo")
        Me.fgGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgGroup.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgGroup.ExtendLastCol = True
        Me.fgGroup.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgGroup.Location = New System.Drawing.Point(1, 26)
        Me.fgGroup.Name = "fgGroup"
        Me.fgGroup.Rows.Count = 1
        Me.fgGroup.Rows.DefaultSize = 17
        Me.fgGroup.Rows.MinSize = 20
        Me.fgGroup.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgGroup.ShowCursor = True
        Me.fgGroup.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgGroup.Size = New System.Drawing.Size(1036, 119)
        Me.fgGroup.StyleInfo = resources.GetString("fgGroup.StyleInfo")
        Me.fgGroup.TabIndex = 9
        '
        'pnlGroupItems
        '
        Me.pnlGroupItems.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlGroupItems.Controls.Add(Me.Label2)
        Me.pnlGroupItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGroupItems.Location = New System.Drawing.Point(1, 1)
        Me.pnlGroupItems.Name = "pnlGroupItems"
        Me.pnlGroupItems.Size = New System.Drawing.Size(1036, 25)
        Me.pnlGroupItems.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(432, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Group Items"
        '
        '_pnlGrid_Toolbars_Dock_Area_Left
        '
        Me._pnlGrid_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGrid_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGrid_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlGrid_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGrid_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlGrid_Toolbars_Dock_Area_Left.Name = "_pnlGrid_Toolbars_Dock_Area_Left"
        Me._pnlGrid_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 448)
        Me._pnlGrid_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmRequest
        '
        'utmRequest
        '
        Me.utmRequest.DesignerFlags = 1
        Me.utmRequest.DockWithinContainer = Me.pnlGrid
        Me.utmRequest.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, PopupMenuTool1})
        UltraToolbar1.Text = "utbRequest"
        Me.utmRequest.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmRequest.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmRequest.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmRequest.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmRequest.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmRequest.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Me.utmRequest.ToolbarSettings.Appearance = Appearance1
        Me.utmRequest.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmRequest.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance2.Image = My.Resources.Symbol_Refresh_32
        ButtonTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance2
        Appearance3.Image = My.Resources.Symbol_Refresh_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool4.SharedPropsInternal.Caption = "Refresh"
        Appearance4.Image = My.Resources.Status_Flag_Green
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool5.SharedPropsInternal.Caption = "Fulfill"
        Appearance5.Image = My.Resources.Delete_32
        ButtonTool6.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = My.Resources.Delete_16
        ButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool6.SharedPropsInternal.Caption = "Delete"
        Appearance7.Image = My.Resources.Printer_32
        PopupMenuTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = My.Resources.Printer_16
        PopupMenuTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        PopupMenuTool2.SharedPropsInternal.Caption = "Print"
        PopupMenuTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool7.SharedPropsInternal.Caption = "Print Request Grid"
        ButtonTool8.SharedPropsInternal.Caption = "Print Group Grid"
        Me.utmRequest.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5, ButtonTool6, PopupMenuTool2, ButtonTool7, ButtonTool8})
        '
        '_pnlGrid_Toolbars_Dock_Area_Right
        '
        Me._pnlGrid_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGrid_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGrid_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlGrid_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGrid_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1038, 28)
        Me._pnlGrid_Toolbars_Dock_Area_Right.Name = "_pnlGrid_Toolbars_Dock_Area_Right"
        Me._pnlGrid_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 448)
        Me._pnlGrid_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmRequest
        '
        '_pnlGrid_Toolbars_Dock_Area_Top
        '
        Me._pnlGrid_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGrid_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGrid_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlGrid_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGrid_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlGrid_Toolbars_Dock_Area_Top.Name = "_pnlGrid_Toolbars_Dock_Area_Top"
        Me._pnlGrid_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1038, 28)
        Me._pnlGrid_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmRequest
        '
        '_pnlGrid_Toolbars_Dock_Area_Bottom
        '
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 476)
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.Name = "_pnlGrid_Toolbars_Dock_Area_Bottom"
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1038, 0)
        Me._pnlGrid_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmRequest
        '
        'pnlBottom
        '
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 547)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1038, 28)
        Me.pnlBottom.TabIndex = 1
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblFilter)
        Me.pnlTop.Controls.Add(Me.lblInterval)
        Me.pnlTop.Controls.Add(Me.lblLastChecked)
        Me.pnlTop.Controls.Add(Me.btnNewItems)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1038, 71)
        Me.pnlTop.TabIndex = 0
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblFilter.Location = New System.Drawing.Point(280, 49)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(32, 13)
        Me.lblFilter.TabIndex = 5
        Me.lblFilter.Text = "Filter:"
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblInterval.Location = New System.Drawing.Point(12, 49)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(66, 13)
        Me.lblInterval.TabIndex = 4
        Me.lblInterval.Text = "Interval Text"
        '
        'lblLastChecked
        '
        Me.lblLastChecked.AutoSize = True
        Me.lblLastChecked.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblLastChecked.Location = New System.Drawing.Point(12, 32)
        Me.lblLastChecked.Name = "lblLastChecked"
        Me.lblLastChecked.Size = New System.Drawing.Size(90, 13)
        Me.lblLastChecked.TabIndex = 2
        Me.lblLastChecked.Text = "Last Checked {0}"
        '
        'btnNewItems
        '
        Me.btnNewItems.FlatAppearance.BorderSize = 3
        Me.btnNewItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewItems.ForeColor = System.Drawing.Color.Red
        Me.btnNewItems.Location = New System.Drawing.Point(283, 9)
        Me.btnNewItems.Name = "btnNewItems"
        Me.btnNewItems.Size = New System.Drawing.Size(263, 27)
        Me.btnNewItems.TabIndex = 1
        Me.btnNewItems.Text = "*** NEW ITEMS ***"
        Me.btnNewItems.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNewItems.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(11, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Requests"
        '
        '_ucRequestManagement_Toolbars_Dock_Area_Left
        '
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(1, 29)
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.Name = "_ucRequestManagement_Toolbars_Dock_Area_Left"
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 575)
        Me._ucRequestManagement_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool3})
        UltraToolbar2.Text = "utbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance9.BackColor = System.Drawing.Color.AliceBlue
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Me.utmMain.ToolbarSettings.Appearance = Appearance9
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        PopupMenuTool4.SharedPropsInternal.Caption = "Options"
        PopupMenuTool4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool9, ButtonTool10, ButtonTool11})
        ButtonTool12.SharedPropsInternal.Caption = "Sounds"
        ButtonTool13.SharedPropsInternal.Caption = "Frequency"
        ButtonTool14.SharedPropsInternal.Caption = "Filter"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool4, ButtonTool12, ButtonTool13, ButtonTool14})
        '
        '_ucRequestManagement_Toolbars_Dock_Area_Right
        '
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1039, 29)
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.Name = "_ucRequestManagement_Toolbars_Dock_Area_Right"
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 575)
        Me._ucRequestManagement_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucRequestManagement_Toolbars_Dock_Area_Top
        '
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(1, 1)
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.Name = "_ucRequestManagement_Toolbars_Dock_Area_Top"
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1038, 28)
        Me._ucRequestManagement_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucRequestManagement_Toolbars_Dock_Area_Bottom
        '
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(1, 604)
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.Name = "_ucRequestManagement_Toolbars_Dock_Area_Bottom"
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1038, 0)
        Me._ucRequestManagement_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ucRequestManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucRequestManagement_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucRequestManagement_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucRequestManagement_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucRequestManagement_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucRequestManagement"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(1040, 605)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlGrid_Fill_Panel.ResumeLayout(False)
        Me.scGrids.Panel1.ResumeLayout(False)
        Me.scGrids.Panel2.ResumeLayout(False)
        Me.scGrids.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroupItems.ResumeLayout(False)
        Me.pnlGroupItems.PerformLayout()
        CType(Me.utmRequest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlGrid_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlGrid_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmRequest As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlGrid_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlGrid_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlGrid_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrPoll As System.Windows.Forms.Timer
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucRequestManagement_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRequestManagement_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRequestManagement_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRequestManagement_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents btnNewItems As System.Windows.Forms.Button
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tmrSound As System.Windows.Forms.Timer
    Friend WithEvents lblLastChecked As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents scGrids As System.Windows.Forms.SplitContainer
    Friend WithEvents fgGroup As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlGroupItems As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFilter As System.Windows.Forms.Label

End Class
