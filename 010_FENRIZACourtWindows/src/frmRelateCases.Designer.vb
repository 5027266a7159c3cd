<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelateCases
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
Me.components = New System.ComponentModel.Container
Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CaseID")
Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Title")
Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CaseNumber", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Relationship")
Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Band0_UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CaseID")
Dim Band0_UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Title")
Dim Band0_UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CaseNumber")
Dim Band0_UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Relationship")
Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
Dim AddButtonTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
Dim DeleteButtonTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Remove")
Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
Dim AddImage As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Remove")
Dim DeleteImage As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim ContextMenuToolStripMenuItem As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ContextMenu")
Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool1")
Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CaseID")
Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CaseNumber")
Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Title")
Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Relationship")
Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Created")
Dim CreatedBy As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CreatedBy", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Band1_UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CaseID")
Dim Band1_UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CaseNumber")
Dim Band1_UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Title")
Dim Band1_UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Relationship")
Dim Band1_UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Created")
Dim Band1_UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CreatedBy")
Me.NewRelatedCasesUltraGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
Me.MainContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
Me.CustomRelationshipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
Me.NewRelatedCasesUltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
Me._frmRelateCases_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
Me._frmRelateCases_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
Me._frmRelateCases_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
Me._frmRelateCases_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
Me.MainSplitContainer = New System.Windows.Forms.SplitContainer
Me.GridsSplitContainer = New System.Windows.Forms.SplitContainer
Me.NewRelationsUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox
Me.ExistingRelationsUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox
Me.ExistingRelationsUltraGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
Me.ExistingRelatedCasesUltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
Me.CancelButton = New System.Windows.Forms.Button
Me.OkButton = New System.Windows.Forms.Button
CType(Me.NewRelatedCasesUltraGrid, System.ComponentModel.ISupportInitialize).BeginInit()
Me.MainContextMenuStrip.SuspendLayout()
CType(Me.NewRelatedCasesUltraDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
Me.MainSplitContainer.Panel1.SuspendLayout()
Me.MainSplitContainer.Panel2.SuspendLayout()
Me.MainSplitContainer.SuspendLayout()
Me.GridsSplitContainer.Panel1.SuspendLayout()
Me.GridsSplitContainer.Panel2.SuspendLayout()
Me.GridsSplitContainer.SuspendLayout()
CType(Me.NewRelationsUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
Me.NewRelationsUltraGroupBox.SuspendLayout()
CType(Me.ExistingRelationsUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
Me.ExistingRelationsUltraGroupBox.SuspendLayout()
CType(Me.ExistingRelationsUltraGrid, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.ExistingRelatedCasesUltraDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'NewRelatedCasesUltraGrid
'
Me.NewRelatedCasesUltraGrid.ContextMenuStrip = Me.MainContextMenuStrip
Me.NewRelatedCasesUltraGrid.DataSource = Me.NewRelatedCasesUltraDataSource
Appearance1.BackColor = System.Drawing.SystemColors.Window
Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
Me.NewRelatedCasesUltraGrid.DisplayLayout.Appearance = Appearance1
Me.NewRelatedCasesUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn13.Header.VisiblePosition = 0
UltraGridColumn13.Hidden = True
UltraGridColumn13.Width = 117
UltraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn14.Header.VisiblePosition = 2
UltraGridColumn14.Width = 184
UltraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn15.Header.VisiblePosition = 1
UltraGridColumn15.Width = 153
UltraGridColumn16.Header.VisiblePosition = 3
UltraGridColumn16.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
UltraGridColumn16.Width = 267
UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16})
Me.NewRelatedCasesUltraGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
Me.NewRelatedCasesUltraGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
Me.NewRelatedCasesUltraGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
Appearance2.BorderColor = System.Drawing.SystemColors.Window
Me.NewRelatedCasesUltraGrid.DisplayLayout.GroupByBox.Appearance = Appearance2
Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
Me.NewRelatedCasesUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
Me.NewRelatedCasesUltraGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
Appearance4.BackColor2 = System.Drawing.SystemColors.Control
Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
Me.NewRelatedCasesUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
Me.NewRelatedCasesUltraGrid.DisplayLayout.MaxColScrollRegions = 1
Me.NewRelatedCasesUltraGrid.DisplayLayout.MaxRowScrollRegions = 1
Appearance5.BackColor = System.Drawing.SystemColors.Window
Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance5
Appearance6.BackColor = System.Drawing.SystemColors.Highlight
Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance6
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
Appearance7.BackColor = System.Drawing.SystemColors.Window
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.CardAreaAppearance = Appearance7
Appearance8.BorderColor = System.Drawing.Color.Silver
Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.CellAppearance = Appearance8
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.CellPadding = 0
Appearance9.BackColor = System.Drawing.SystemColors.Control
Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
Appearance9.BorderColor = System.Drawing.SystemColors.Window
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance9
Appearance10.TextHAlignAsString = "Left"
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.HeaderAppearance = Appearance10
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
Appearance11.BackColor = System.Drawing.SystemColors.Window
Appearance11.BorderColor = System.Drawing.Color.Silver
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.RowAppearance = Appearance11
Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
Me.NewRelatedCasesUltraGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
Me.NewRelatedCasesUltraGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
Me.NewRelatedCasesUltraGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
Me.NewRelatedCasesUltraGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
Me.NewRelatedCasesUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill
Me.NewRelatedCasesUltraGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.NewRelatedCasesUltraGrid.Location = New System.Drawing.Point(3, 16)
Me.NewRelatedCasesUltraGrid.Name = "NewRelatedCasesUltraGrid"
Me.NewRelatedCasesUltraGrid.Size = New System.Drawing.Size(641, 136)
Me.NewRelatedCasesUltraGrid.TabIndex = 0
Me.NewRelatedCasesUltraGrid.Text = "UltraGrid"
'
'MainContextMenuStrip
'
Me.MainUltraToolbarsManager.SetContextMenuUltra(Me.MainContextMenuStrip, "ContextMenu")
Me.MainContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomRelationshipToolStripMenuItem})
Me.MainContextMenuStrip.Name = "MainContextMenuStrip"
Me.MainContextMenuStrip.Size = New System.Drawing.Size(185, 26)
'
'CustomRelationshipToolStripMenuItem
'
Me.CustomRelationshipToolStripMenuItem.Name = "CustomRelationshipToolStripMenuItem"
Me.CustomRelationshipToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
Me.CustomRelationshipToolStripMenuItem.Text = "Custom Relationship"
'
'NewRelatedCasesUltraDataSource
'
Me.NewRelatedCasesUltraDataSource.AllowAdd = False
Me.NewRelatedCasesUltraDataSource.AllowDelete = False
Band0_UltraDataColumn1.DataType = GetType(Integer)
Band0_UltraDataColumn1.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band0_UltraDataColumn2.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band0_UltraDataColumn3.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band0_UltraDataColumn4.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
Me.NewRelatedCasesUltraDataSource.Band.Columns.AddRange(New Object() {Band0_UltraDataColumn1, Band0_UltraDataColumn2, Band0_UltraDataColumn3, Band0_UltraDataColumn4})
'
'_frmRelateCases_Toolbars_Dock_Area_Left
'
Me._frmRelateCases_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
Me._frmRelateCases_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.AliceBlue
Me._frmRelateCases_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
Me._frmRelateCases_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
Me._frmRelateCases_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 25)
Me._frmRelateCases_Toolbars_Dock_Area_Left.Name = "_frmRelateCases_Toolbars_Dock_Area_Left"
Me._frmRelateCases_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 410)
Me._frmRelateCases_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
'
'MainUltraToolbarsManager
'
Me.MainUltraToolbarsManager.DesignerFlags = 1
Me.MainUltraToolbarsManager.DockWithinContainer = Me
Me.MainUltraToolbarsManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
Me.MainUltraToolbarsManager.LockToolbars = True
Me.MainUltraToolbarsManager.MdiMergeable = False
Me.MainUltraToolbarsManager.MiniToolbar.AutoShow = Infragistics.Win.UltraWinToolbars.MiniToolbarAutoShow.Never
Me.MainUltraToolbarsManager.MiniToolbar.ToolRowCount = 1
Me.MainUltraToolbarsManager.ShowFullMenusDelay = 500
UltraToolbar1.DockedColumn = 0
UltraToolbar1.DockedRow = 0
UltraToolbar1.FloatingLocation = New System.Drawing.Point(285, 181)
UltraToolbar1.FloatingSize = New System.Drawing.Size(107, 72)
UltraToolbar1.IsMainMenuBar = True
UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddButtonTool, DeleteButtonTool})
UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
UltraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
UltraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
UltraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
UltraToolbar1.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
UltraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
Me.MainUltraToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
AddImage.Image = My.Resources.Resources.Add_16
ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = AddImage
ButtonTool3.SharedPropsInternal.Caption = "Add"
ButtonTool3.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
DeleteImage.Image = My.Resources.Resources.Delete_16
ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = DeleteImage
ButtonTool4.SharedPropsInternal.Caption = "Remove"
ButtonTool4.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
ContextMenuToolStripMenuItem.SharedPropsInternal.Caption = "ContextMenu"
PopupMenuTool1.SharedPropsInternal.Caption = "PopupMenuTool1"
Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4, ContextMenuToolStripMenuItem, PopupMenuTool1})
'
'_frmRelateCases_Toolbars_Dock_Area_Right
'
Me._frmRelateCases_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
Me._frmRelateCases_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.AliceBlue
Me._frmRelateCases_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
Me._frmRelateCases_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
Me._frmRelateCases_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(647, 25)
Me._frmRelateCases_Toolbars_Dock_Area_Right.Name = "_frmRelateCases_Toolbars_Dock_Area_Right"
Me._frmRelateCases_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 410)
Me._frmRelateCases_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
'
'_frmRelateCases_Toolbars_Dock_Area_Top
'
Me._frmRelateCases_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
Me._frmRelateCases_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.AliceBlue
Me._frmRelateCases_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
Me._frmRelateCases_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
Me._frmRelateCases_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
Me._frmRelateCases_Toolbars_Dock_Area_Top.Name = "_frmRelateCases_Toolbars_Dock_Area_Top"
Me._frmRelateCases_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(647, 25)
Me._frmRelateCases_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
'
'_frmRelateCases_Toolbars_Dock_Area_Bottom
'
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.AliceBlue
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 435)
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.Name = "_frmRelateCases_Toolbars_Dock_Area_Bottom"
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(647, 0)
Me._frmRelateCases_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainUltraToolbarsManager
'
'MainSplitContainer
'
Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
Me.MainSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
Me.MainSplitContainer.IsSplitterFixed = True
Me.MainSplitContainer.Location = New System.Drawing.Point(0, 25)
Me.MainSplitContainer.Name = "MainSplitContainer"
Me.MainSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
'
'MainSplitContainer.Panel1
'
Me.MainSplitContainer.Panel1.Controls.Add(Me.GridsSplitContainer)
'
'MainSplitContainer.Panel2
'
Me.MainSplitContainer.Panel2.Controls.Add(Me.CancelButton)
Me.MainSplitContainer.Panel2.Controls.Add(Me.OkButton)
Me.MainSplitContainer.Size = New System.Drawing.Size(647, 410)
Me.MainSplitContainer.SplitterDistance = 373
Me.MainSplitContainer.TabIndex = 5
'
'GridsSplitContainer
'
Me.GridsSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
Me.GridsSplitContainer.Location = New System.Drawing.Point(0, 0)
Me.GridsSplitContainer.Name = "GridsSplitContainer"
Me.GridsSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
'
'GridsSplitContainer.Panel1
'
Me.GridsSplitContainer.Panel1.Controls.Add(Me.NewRelationsUltraGroupBox)
'
'GridsSplitContainer.Panel2
'
Me.GridsSplitContainer.Panel2.Controls.Add(Me.ExistingRelationsUltraGroupBox)
Me.GridsSplitContainer.Size = New System.Drawing.Size(647, 373)
Me.GridsSplitContainer.SplitterDistance = 155
Me.GridsSplitContainer.TabIndex = 3
'
'NewRelationsUltraGroupBox
'
Me.NewRelationsUltraGroupBox.Controls.Add(Me.NewRelatedCasesUltraGrid)
Me.NewRelationsUltraGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
Me.NewRelationsUltraGroupBox.Location = New System.Drawing.Point(0, 0)
Me.NewRelationsUltraGroupBox.Name = "NewRelationsUltraGroupBox"
Me.NewRelationsUltraGroupBox.Size = New System.Drawing.Size(647, 155)
Me.NewRelationsUltraGroupBox.TabIndex = 1
Me.NewRelationsUltraGroupBox.Text = "New Child Related Cases"
'
'ExistingRelationsUltraGroupBox
'
Me.ExistingRelationsUltraGroupBox.Controls.Add(Me.ExistingRelationsUltraGrid)
Me.ExistingRelationsUltraGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
Me.ExistingRelationsUltraGroupBox.Location = New System.Drawing.Point(0, 0)
Me.ExistingRelationsUltraGroupBox.Name = "ExistingRelationsUltraGroupBox"
Me.ExistingRelationsUltraGroupBox.Size = New System.Drawing.Size(647, 214)
Me.ExistingRelationsUltraGroupBox.TabIndex = 2
Me.ExistingRelationsUltraGroupBox.Text = "Existing Child Related Cases"
'
'ExistingRelationsUltraGrid
'
Me.ExistingRelationsUltraGrid.ContextMenuStrip = Me.MainContextMenuStrip
Me.ExistingRelationsUltraGrid.DataSource = Me.ExistingRelatedCasesUltraDataSource
Appearance13.BackColor = System.Drawing.SystemColors.Window
Appearance13.BorderColor = System.Drawing.SystemColors.InactiveCaption
Me.ExistingRelationsUltraGrid.DisplayLayout.Appearance = Appearance13
Me.ExistingRelationsUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn1.Header.VisiblePosition = 0
UltraGridColumn1.Hidden = True
UltraGridColumn1.Width = 111
UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn2.Header.VisiblePosition = 1
UltraGridColumn2.Width = 176
UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn4.Header.VisiblePosition = 2
UltraGridColumn4.Width = 176
UltraGridColumn3.Header.VisiblePosition = 3
UltraGridColumn3.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
UltraGridColumn3.Width = 176
UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
UltraGridColumn5.Header.VisiblePosition = 4
CreatedBy.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
CreatedBy.Header.Caption = "Created By"
CreatedBy.Header.VisiblePosition = 5
UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn4, UltraGridColumn3, UltraGridColumn5, CreatedBy})
Me.ExistingRelationsUltraGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
Me.ExistingRelationsUltraGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
Me.ExistingRelationsUltraGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
Appearance14.BackColor = System.Drawing.SystemColors.ActiveBorder
Appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark
Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
Appearance14.BorderColor = System.Drawing.SystemColors.Window
Me.ExistingRelationsUltraGrid.DisplayLayout.GroupByBox.Appearance = Appearance14
Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
Me.ExistingRelationsUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
Me.ExistingRelationsUltraGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
Appearance16.BackColor = System.Drawing.SystemColors.ControlLightLight
Appearance16.BackColor2 = System.Drawing.SystemColors.Control
Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
Me.ExistingRelationsUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
Me.ExistingRelationsUltraGrid.DisplayLayout.MaxColScrollRegions = 1
Me.ExistingRelationsUltraGrid.DisplayLayout.MaxRowScrollRegions = 1
Appearance17.BackColor = System.Drawing.SystemColors.Window
Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance17
Appearance18.BackColor = System.Drawing.SystemColors.Highlight
Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance18
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
Appearance19.BackColor = System.Drawing.SystemColors.Window
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.CardAreaAppearance = Appearance19
Appearance20.BorderColor = System.Drawing.Color.Silver
Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.CellAppearance = Appearance20
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.CellPadding = 0
Appearance21.BackColor = System.Drawing.SystemColors.Control
Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
Appearance21.BorderColor = System.Drawing.SystemColors.Window
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance21
Appearance22.TextHAlignAsString = "Left"
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.HeaderAppearance = Appearance22
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
Appearance23.BackColor = System.Drawing.SystemColors.Window
Appearance23.BorderColor = System.Drawing.Color.Silver
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.RowAppearance = Appearance23
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
Appearance24.BackColor = System.Drawing.SystemColors.ControlLight
Me.ExistingRelationsUltraGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance24
Me.ExistingRelationsUltraGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
Me.ExistingRelationsUltraGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
Me.ExistingRelationsUltraGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
Me.ExistingRelationsUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill
Me.ExistingRelationsUltraGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ExistingRelationsUltraGrid.Location = New System.Drawing.Point(3, 16)
Me.ExistingRelationsUltraGrid.Name = "ExistingRelationsUltraGrid"
Me.ExistingRelationsUltraGrid.Size = New System.Drawing.Size(641, 195)
Me.ExistingRelationsUltraGrid.TabIndex = 0
Me.ExistingRelationsUltraGrid.Text = "UltraGrid"
'
'ExistingRelatedCasesUltraDataSource
'
Me.ExistingRelatedCasesUltraDataSource.AllowAdd = False
Me.ExistingRelatedCasesUltraDataSource.AllowDelete = False
Band1_UltraDataColumn1.DataType = GetType(Integer)
Band1_UltraDataColumn1.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band1_UltraDataColumn2.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band1_UltraDataColumn3.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band1_UltraDataColumn4.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
Band1_UltraDataColumn5.DataType = GetType(Date)
Band1_UltraDataColumn5.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Band1_UltraDataColumn6.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
Me.ExistingRelatedCasesUltraDataSource.Band.Columns.AddRange(New Object() {Band1_UltraDataColumn1, Band1_UltraDataColumn2, Band1_UltraDataColumn3, Band1_UltraDataColumn4, Band1_UltraDataColumn5, Band1_UltraDataColumn6})
'
'CancelButton
'
Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.CancelButton.Location = New System.Drawing.Point(569, 5)
Me.CancelButton.Name = "CancelButton"
Me.CancelButton.Size = New System.Drawing.Size(75, 23)
Me.CancelButton.TabIndex = 1
Me.CancelButton.Text = "Cancel"
Me.CancelButton.UseVisualStyleBackColor = True
'
'OkButton
'
Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.OkButton.Location = New System.Drawing.Point(488, 5)
Me.OkButton.Name = "OkButton"
Me.OkButton.Size = New System.Drawing.Size(75, 23)
Me.OkButton.TabIndex = 0
Me.OkButton.Text = "Ok"
Me.OkButton.UseVisualStyleBackColor = True
'
'frmRelateCases
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.Color.AliceBlue
Me.ClientSize = New System.Drawing.Size(647, 435)
Me.Controls.Add(Me.MainSplitContainer)
Me.Controls.Add(Me._frmRelateCases_Toolbars_Dock_Area_Left)
Me.Controls.Add(Me._frmRelateCases_Toolbars_Dock_Area_Right)
Me.Controls.Add(Me._frmRelateCases_Toolbars_Dock_Area_Top)
Me.Controls.Add(Me._frmRelateCases_Toolbars_Dock_Area_Bottom)
Me.MinimizeBox = False
Me.Name = "frmRelateCases"
Me.ShowIcon = False
Me.ShowInTaskbar = False
Me.Text = "Relate Cases"
CType(Me.NewRelatedCasesUltraGrid, System.ComponentModel.ISupportInitialize).EndInit()
Me.MainContextMenuStrip.ResumeLayout(False)
CType(Me.NewRelatedCasesUltraDataSource, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
Me.MainSplitContainer.Panel1.ResumeLayout(False)
Me.MainSplitContainer.Panel2.ResumeLayout(False)
Me.MainSplitContainer.ResumeLayout(False)
Me.GridsSplitContainer.Panel1.ResumeLayout(False)
Me.GridsSplitContainer.Panel2.ResumeLayout(False)
Me.GridsSplitContainer.ResumeLayout(False)
CType(Me.NewRelationsUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
Me.NewRelationsUltraGroupBox.ResumeLayout(False)
CType(Me.ExistingRelationsUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
Me.ExistingRelationsUltraGroupBox.ResumeLayout(False)
CType(Me.ExistingRelationsUltraGrid, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.ExistingRelatedCasesUltraDataSource, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NewRelatedCasesUltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents NewRelatedCasesUltraDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmRelateCases_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmRelateCases_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmRelateCases_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmRelateCases_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents MainContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CustomRelationshipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExistingRelationsUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents NewRelationsUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ExistingRelationsUltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ExistingRelatedCasesUltraDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents GridsSplitContainer As System.Windows.Forms.SplitContainer
End Class
