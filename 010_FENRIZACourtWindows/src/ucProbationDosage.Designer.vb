<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProbationDosage
	Inherits FENRIZA.DradaNo.FENRIZAUserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
			MyBase.DisposeToolbars(utmMain)
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Windows Form Designer
	' It can be modified using the Windows Form Designer.  
	' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProbationDosage))
		Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
		Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
		Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
		Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
		Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
		Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Me.pnlTop_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
		Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox()
		Me.pnlBase = New System.Windows.Forms.Panel()
		Me.pnlBase_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
		Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
		Me._pnlBase_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._pnlBase_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._pnlBase_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._pnlBase_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me.pnlTop_Fill_Panel.ClientArea.SuspendLayout
		Me.pnlTop_Fill_Panel.SuspendLayout
		CType(Me.ugbPartyType,System.ComponentModel.ISupportInitialize).BeginInit
		Me.ugbPartyType.SuspendLayout
		Me.pnlBase.SuspendLayout
		Me.pnlBase_Fill_Panel.ClientArea.SuspendLayout
		Me.pnlBase_Fill_Panel.SuspendLayout
		CType(Me.fg,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.utmMain,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'pnlTop_Fill_Panel
		'
		'
		'pnlTop_Fill_Panel.ClientArea
		'
		Me.pnlTop_Fill_Panel.ClientArea.Controls.Add(Me.ugbPartyType)
		Me.pnlTop_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlTop_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlTop_Fill_Panel.Location = New System.Drawing.Point(0, 0)
		Me.pnlTop_Fill_Panel.Name = "pnlTop_Fill_Panel"
		Me.pnlTop_Fill_Panel.Size = New System.Drawing.Size(551, 591)
		Me.pnlTop_Fill_Panel.TabIndex = 1
		'
		'ugbPartyType
		'
		Me.ugbPartyType.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
		Me.ugbPartyType.Controls.Add(Me.pnlBase)
		Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
		Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(233,Byte),Integer), CType(CType(244,Byte),Integer), CType(CType(255,Byte),Integer))
		Appearance28.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(255,Byte),Integer))
		Appearance28.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165,Byte),Integer), CType(CType(194,Byte),Integer), CType(CType(246,Byte),Integer))
		Appearance28.FontData.BoldAsString = "True"
		Appearance28.FontData.Name = "Tahoma"
		Appearance28.ImageHAlign = Infragistics.Win.HAlign.Left
		Appearance28.TextHAlignAsString = "Left"
		Me.ugbPartyType.HeaderAppearance = Appearance28
		Me.ugbPartyType.HeaderBorderStyle = CType(4, Infragistics.Win.UIElementBorderStyle)
		Me.ugbPartyType.Location = New System.Drawing.Point(0, 0)
		Me.ugbPartyType.Name = "ugbPartyType"
		Me.ugbPartyType.Size = New System.Drawing.Size(551, 591)
		Me.ugbPartyType.TabIndex = 2
		Me.ugbPartyType.Text = "Intervention"
		Me.ugbPartyType.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
		'
		'pnlBase
		'
		Me.pnlBase.Controls.Add(Me.pnlBase_Fill_Panel)
		Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Left)
		Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Right)
		Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Bottom)
		Me.pnlBase.Controls.Add(Me._pnlBase_Toolbars_Dock_Area_Top)
		Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase.Location = New System.Drawing.Point(0, 19)
		Me.pnlBase.Name = "pnlBase"
		Me.pnlBase.Size = New System.Drawing.Size(551, 572)
		Me.pnlBase.TabIndex = 0
		'
		'pnlBase_Fill_Panel
		'
		'
		'pnlBase_Fill_Panel.ClientArea
		'
		Me.pnlBase_Fill_Panel.ClientArea.Controls.Add(Me.fg)
		Me.pnlBase_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlBase_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase_Fill_Panel.Location = New System.Drawing.Point(0, 27)
		Me.pnlBase_Fill_Panel.Name = "pnlBase_Fill_Panel"
		Me.pnlBase_Fill_Panel.Size = New System.Drawing.Size(551, 545)
		Me.pnlBase_Fill_Panel.TabIndex = 0
		'
		'fg
		'
		Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
		Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fg.BackColor = System.Drawing.Color.AliceBlue
		Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
		Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
		Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fg.ExtendLastCol = true
		Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.fg.Location = New System.Drawing.Point(0, 0)
		Me.fg.Name = "fg"
		Me.fg.Rows.Count = 3
		Me.fg.Rows.DefaultSize = 19
		Me.fg.Rows.MinSize = 20
		Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fg.Size = New System.Drawing.Size(551, 545)
		Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
		Me.fg.TabIndex = 5
		'
		'_pnlBase_Toolbars_Dock_Area_Left
		'
		Me._pnlBase_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlBase_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(195,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(255,Byte),Integer))
		Me._pnlBase_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._pnlBase_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlBase_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 27)
		Me._pnlBase_Toolbars_Dock_Area_Left.Name = "_pnlBase_Toolbars_Dock_Area_Left"
		Me._pnlBase_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 545)
		Me._pnlBase_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
		'
		'utmMain
		'
		Appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(195,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.utmMain.Appearance = Appearance49
		Me.utmMain.DesignerFlags = 1
		Me.utmMain.DockWithinContainer = Me.pnlBase
		Me.utmMain.SettingsKey = "ucProbationDosage.utmMain"
		UltraToolbar1.DockedColumn = 0
		UltraToolbar1.DockedRow = 0
		UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool23, ButtonTool24})
		UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
		UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
		UltraToolbar1.Text = "utbMain"
		Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
		Appearance9.Image = My.Resources.Resources.Add_32
		ButtonTool25.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
		Appearance47.Image = My.Resources.Resources.Add_16
		ButtonTool25.SharedPropsInternal.AppearancesSmall.Appearance = Appearance47
		ButtonTool25.SharedPropsInternal.Caption = "Add"
		Appearance48.Image = My.Resources.Resources.Delete_32
		ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance48
		Appearance50.Image = My.Resources.Resources.Delete_16
		ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance50
		ButtonTool7.SharedPropsInternal.Caption = "Delete"
		Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool25, ButtonTool7})
		'
		'_pnlBase_Toolbars_Dock_Area_Right
		'
		Me._pnlBase_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlBase_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(195,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(255,Byte),Integer))
		Me._pnlBase_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._pnlBase_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlBase_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(551, 27)
		Me._pnlBase_Toolbars_Dock_Area_Right.Name = "_pnlBase_Toolbars_Dock_Area_Right"
		Me._pnlBase_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 545)
		Me._pnlBase_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
		'
		'_pnlBase_Toolbars_Dock_Area_Bottom
		'
		Me._pnlBase_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlBase_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(195,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(255,Byte),Integer))
		Me._pnlBase_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._pnlBase_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlBase_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 572)
		Me._pnlBase_Toolbars_Dock_Area_Bottom.Name = "_pnlBase_Toolbars_Dock_Area_Bottom"
		Me._pnlBase_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(551, 0)
		Me._pnlBase_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
		'
		'_pnlBase_Toolbars_Dock_Area_Top
		'
		Me._pnlBase_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlBase_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(195,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(255,Byte),Integer))
		Me._pnlBase_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._pnlBase_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlBase_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
		Me._pnlBase_Toolbars_Dock_Area_Top.Name = "_pnlBase_Toolbars_Dock_Area_Top"
		Me._pnlBase_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(551, 27)
		Me._pnlBase_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
		'
		'ucProbationDosage
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.AliceBlue
		Me.Controls.Add(Me.pnlTop_Fill_Panel)
		Me.Name = "ucProbationDosage"
		Me.Size = New System.Drawing.Size(551, 591)
		Me.pnlTop_Fill_Panel.ClientArea.ResumeLayout(false)
		Me.pnlTop_Fill_Panel.ResumeLayout(false)
		CType(Me.ugbPartyType,System.ComponentModel.ISupportInitialize).EndInit
		Me.ugbPartyType.ResumeLayout(false)
		Me.pnlBase.ResumeLayout(false)
		Me.pnlBase_Fill_Panel.ClientArea.ResumeLayout(false)
		Me.pnlBase_Fill_Panel.ResumeLayout(false)
		CType(Me.fg,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.utmMain,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

	End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents pnlTop_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Private WithEvents pnlBase_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Private WithEvents _pnlBase_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Private WithEvents _pnlBase_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlBase_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlBase_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
End Class
