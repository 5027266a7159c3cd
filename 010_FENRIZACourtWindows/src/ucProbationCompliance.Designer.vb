<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProbationCompliance
	Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			'now, release our resources
			If (disposing) Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
			Me.ProbationCase = Nothing
			Me._parentProbationCase = Nothing
			Me._compliances = Nothing
			Me._currentCompliance = Nothing
			Me.DisposeToolbars(Me.utmMain)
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProbationCompliance))
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
		Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
		Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
		Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.pnlBase = New System.Windows.Forms.Panel
		Me.pnlRight = New System.Windows.Forms.Panel
		Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox
		Me.pnlCompliances = New System.Windows.Forms.Panel
		Me.pnlChildGrid = New System.Windows.Forms.Panel
		Me.fgChild = New C1.Win.C1FlexGrid.C1FlexGrid
		Me._pnlChildGrid_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._pnlChildGrid_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._pnlChildGrid_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsDockArea4 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.Splitter1 = New System.Windows.Forms.Splitter
		Me.pnlLeft = New System.Windows.Forms.Panel
		Me.ugbCompliances = New Infragistics.Win.Misc.UltraGroupBox
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.pnlBase.SuspendLayout()
		Me.pnlRight.SuspendLayout()
		CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ugbPartyType.SuspendLayout()
		Me.pnlCompliances.SuspendLayout()
		Me.pnlChildGrid.SuspendLayout()
		CType(Me.fgChild, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlLeft.SuspendLayout()
		CType(Me.ugbCompliances, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ugbCompliances.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'pnlBase
		'
		Me.pnlBase.Controls.Add(Me.pnlRight)
		Me.pnlBase.Controls.Add(Me.Splitter1)
		Me.pnlBase.Controls.Add(Me.pnlLeft)
		Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase.Location = New System.Drawing.Point(0, 0)
		Me.pnlBase.Name = "pnlBase"
		Me.pnlBase.Size = New System.Drawing.Size(1117, 280)
		Me.pnlBase.TabIndex = 0
		'
		'pnlRight
		'
		Me.pnlRight.Controls.Add(Me.ugbPartyType)
		Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlRight.Location = New System.Drawing.Point(619, 0)
		Me.pnlRight.Name = "pnlRight"
		Me.pnlRight.Size = New System.Drawing.Size(498, 280)
		Me.pnlRight.TabIndex = 2
		'
		'ugbPartyType
		'
		Me.ugbPartyType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.FlatWithTitle
		Me.ugbPartyType.Controls.Add(Me.pnlCompliances)
		Me.ugbPartyType.Controls.Add(Me.UltraToolbarsDockArea1)
		Me.ugbPartyType.Controls.Add(Me.UltraToolbarsDockArea2)
		Me.ugbPartyType.Controls.Add(Me.UltraToolbarsDockArea3)
		Me.ugbPartyType.Controls.Add(Me.UltraToolbarsDockArea4)
		Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
		Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
		Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Appearance1.FontData.BoldAsString = "True"
		Appearance1.FontData.Name = "Tahoma"
		Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
		Appearance1.TextHAlignAsString = "Center"
		Me.ugbPartyType.HeaderAppearance = Appearance1
		Me.ugbPartyType.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.ugbPartyType.Location = New System.Drawing.Point(0, 0)
		Me.ugbPartyType.Name = "ugbPartyType"
		Me.ugbPartyType.Size = New System.Drawing.Size(498, 280)
		Me.ugbPartyType.TabIndex = 2
		Me.ugbPartyType.Text = "Amounts Received"
		Me.ugbPartyType.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
		'
		'pnlCompliances
		'
		Me.pnlCompliances.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlCompliances.Controls.Add(Me.pnlChildGrid)
		Me.pnlCompliances.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlCompliances.Location = New System.Drawing.Point(0, 46)
		Me.pnlCompliances.Name = "pnlCompliances"
		Me.pnlCompliances.Size = New System.Drawing.Size(498, 234)
		Me.pnlCompliances.TabIndex = 0
		'
		'pnlChildGrid
		'
		Me.pnlChildGrid.Controls.Add(Me.fgChild)
		Me.pnlChildGrid.Controls.Add(Me._pnlChildGrid_Toolbars_Dock_Area_Left)
		Me.pnlChildGrid.Controls.Add(Me._pnlChildGrid_Toolbars_Dock_Area_Right)
		Me.pnlChildGrid.Controls.Add(Me._pnlChildGrid_Toolbars_Dock_Area_Bottom)
		Me.pnlChildGrid.Controls.Add(Me._pnlChildGrid_Toolbars_Dock_Area_Top)
		Me.pnlChildGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlChildGrid.Location = New System.Drawing.Point(0, 0)
		Me.pnlChildGrid.Name = "pnlChildGrid"
		Me.pnlChildGrid.Size = New System.Drawing.Size(496, 232)
		Me.pnlChildGrid.TabIndex = 7
		'
		'fgChild
		'
		Me.fgChild.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.fgChild.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgChild.BackColor = System.Drawing.Color.AliceBlue
		Me.fgChild.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
		Me.fgChild.ColumnInfo = resources.GetString("fgChild.ColumnInfo")
		Me.fgChild.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fgChild.ExtendLastCol = True
		Me.fgChild.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.fgChild.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fgChild.Location = New System.Drawing.Point(0, 27)
		Me.fgChild.Name = "fgChild"
		Me.fgChild.Rows.Count = 3
		Me.fgChild.Rows.DefaultSize = 19
		Me.fgChild.Rows.MinSize = 20
		Me.fgChild.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fgChild.Size = New System.Drawing.Size(496, 205)
		Me.fgChild.StyleInfo = resources.GetString("fgChild.StyleInfo")
		Me.fgChild.TabIndex = 6
		'
		'_pnlChildGrid_Toolbars_Dock_Area_Left
		'
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 27)
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.Name = "_pnlChildGrid_Toolbars_Dock_Area_Left"
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 205)
		Me._pnlChildGrid_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
		'
		'utmMain
		'
		Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.utmMain.Appearance = Appearance2
		Me.utmMain.DesignerFlags = 1
		Me.utmMain.DockWithinContainer = Me.pnlChildGrid
		UltraToolbar1.DockedColumn = 0
		UltraToolbar1.DockedRow = 0
		UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
		UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
		UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
		UltraToolbar1.Text = "utbMain"
		Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
		Appearance3.Image = My.Resources.Resources.Add_32
		ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
		Appearance4.Image = My.Resources.Resources.Add_16
		ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
		ButtonTool3.SharedPropsInternal.Caption = "Add"
		Appearance5.Image = My.Resources.Resources.Delete_32
		ButtonTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
		Appearance6.Image = My.Resources.Resources.Delete_16
		ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
		ButtonTool4.SharedPropsInternal.Caption = "Delete"
		Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
		'
		'_pnlChildGrid_Toolbars_Dock_Area_Right
		'
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(496, 27)
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.Name = "_pnlChildGrid_Toolbars_Dock_Area_Right"
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 205)
		Me._pnlChildGrid_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
		'
		'_pnlChildGrid_Toolbars_Dock_Area_Bottom
		'
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 232)
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.Name = "_pnlChildGrid_Toolbars_Dock_Area_Bottom"
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(496, 0)
		Me._pnlChildGrid_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
		'
		'_pnlChildGrid_Toolbars_Dock_Area_Top
		'
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.Name = "_pnlChildGrid_Toolbars_Dock_Area_Top"
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(496, 27)
		Me._pnlChildGrid_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
		'
		'UltraToolbarsDockArea1
		'
		Me.UltraToolbarsDockArea1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me.UltraToolbarsDockArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.UltraToolbarsDockArea1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me.UltraToolbarsDockArea1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea1.Location = New System.Drawing.Point(0, 19)
		Me.UltraToolbarsDockArea1.Name = "UltraToolbarsDockArea1"
		Me.UltraToolbarsDockArea1.Size = New System.Drawing.Size(498, 27)
		Me.UltraToolbarsDockArea1.ToolbarsManager = Me.utmMain
		'
		'UltraToolbarsDockArea2
		'
		Me.UltraToolbarsDockArea2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me.UltraToolbarsDockArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.UltraToolbarsDockArea2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me.UltraToolbarsDockArea2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea2.Location = New System.Drawing.Point(0, 280)
		Me.UltraToolbarsDockArea2.Name = "UltraToolbarsDockArea2"
		Me.UltraToolbarsDockArea2.Size = New System.Drawing.Size(498, 0)
		Me.UltraToolbarsDockArea2.ToolbarsManager = Me.utmMain
		'
		'UltraToolbarsDockArea3
		'
		Me.UltraToolbarsDockArea3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me.UltraToolbarsDockArea3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.UltraToolbarsDockArea3.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me.UltraToolbarsDockArea3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea3.Location = New System.Drawing.Point(0, 19)
		Me.UltraToolbarsDockArea3.Name = "UltraToolbarsDockArea3"
		Me.UltraToolbarsDockArea3.Size = New System.Drawing.Size(0, 261)
		Me.UltraToolbarsDockArea3.ToolbarsManager = Me.utmMain
		'
		'UltraToolbarsDockArea4
		'
		Me.UltraToolbarsDockArea4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me.UltraToolbarsDockArea4.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.UltraToolbarsDockArea4.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me.UltraToolbarsDockArea4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea4.Location = New System.Drawing.Point(498, 19)
		Me.UltraToolbarsDockArea4.Name = "UltraToolbarsDockArea4"
		Me.UltraToolbarsDockArea4.Size = New System.Drawing.Size(0, 261)
		Me.UltraToolbarsDockArea4.ToolbarsManager = Me.utmMain
		'
		'Splitter1
		'
		Me.Splitter1.Location = New System.Drawing.Point(616, 0)
		Me.Splitter1.Name = "Splitter1"
		Me.Splitter1.Size = New System.Drawing.Size(3, 280)
		Me.Splitter1.TabIndex = 1
		Me.Splitter1.TabStop = False
		'
		'pnlLeft
		'
		Me.pnlLeft.Controls.Add(Me.ugbCompliances)
		Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
		Me.pnlLeft.Name = "pnlLeft"
		Me.pnlLeft.Size = New System.Drawing.Size(616, 280)
		Me.pnlLeft.TabIndex = 0
		'
		'ugbCompliances
		'
		Me.ugbCompliances.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.FlatWithTitle
		Me.ugbCompliances.Controls.Add(Me.Panel1)
		Me.ugbCompliances.Dock = System.Windows.Forms.DockStyle.Fill
		Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
		Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Appearance7.FontData.BoldAsString = "True"
		Appearance7.FontData.Name = "Tahoma"
		Appearance7.ImageHAlign = Infragistics.Win.HAlign.Left
		Appearance7.TextHAlignAsString = "Center"
		Me.ugbCompliances.HeaderAppearance = Appearance7
		Me.ugbCompliances.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.ugbCompliances.Location = New System.Drawing.Point(0, 0)
		Me.ugbCompliances.Name = "ugbCompliances"
		Me.ugbCompliances.Size = New System.Drawing.Size(616, 280)
		Me.ugbCompliances.TabIndex = 6
		Me.ugbCompliances.Text = "Compliances"
		Me.ugbCompliances.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
		'
		'Panel1
		'
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.Panel2)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(0, 19)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(616, 261)
		Me.Panel1.TabIndex = 0
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.fg)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(614, 259)
		Me.Panel2.TabIndex = 7
		'
		'fg
		'
		Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fg.BackColor = System.Drawing.Color.AliceBlue
		Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
		Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
		Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fg.ExtendLastCol = True
		Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.fg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
		Me.fg.Location = New System.Drawing.Point(0, 0)
		Me.fg.Name = "fg"
		Me.fg.Rows.Count = 3
		Me.fg.Rows.DefaultSize = 19
		Me.fg.Rows.MinSize = 20
		Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fg.Size = New System.Drawing.Size(614, 259)
		Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
		Me.fg.TabIndex = 6
		'
		'ucProbationCompliance
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.AliceBlue
		Me.Controls.Add(Me.pnlBase)
		Me.Name = "ucProbationCompliance"
		Me.Size = New System.Drawing.Size(1117, 280)
		Me.pnlBase.ResumeLayout(False)
		Me.pnlRight.ResumeLayout(False)
		CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ugbPartyType.ResumeLayout(False)
		Me.pnlCompliances.ResumeLayout(False)
		Me.pnlChildGrid.ResumeLayout(False)
		CType(Me.fgChild, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlLeft.ResumeLayout(False)
		CType(Me.ugbCompliances, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ugbCompliances.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents pnlBase As System.Windows.Forms.Panel
	Friend WithEvents pnlRight As System.Windows.Forms.Panel
	Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
	Friend WithEvents pnlLeft As System.Windows.Forms.Panel
	Friend WithEvents pnlCompliances As System.Windows.Forms.Panel
	Friend WithEvents fgChild As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents pnlChildGrid As System.Windows.Forms.Panel
    Private WithEvents _pnlChildGrid_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlChildGrid_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlChildGrid_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlChildGrid_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCompliances As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents UltraToolbarsDockArea1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents UltraToolbarsDockArea2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea3 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea4 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
