<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRearrests
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRearrests))
		Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
		Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
		Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Me.pnlBase = New System.Windows.Forms.Panel()
		Me.scMainHorizontal = New System.Windows.Forms.SplitContainer()
		Me.pnlPanel1Base = New System.Windows.Forms.Panel()
		Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
		Me.pnlPanel2Base = New System.Windows.Forms.Panel()
		Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._ucRearrests_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._ucRearrests_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._ucRearrests_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._ucRearrests_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me.pnlBase.SuspendLayout()
		Me.scMainHorizontal.Panel1.SuspendLayout()
		Me.scMainHorizontal.Panel2.SuspendLayout()
		Me.scMainHorizontal.SuspendLayout()
		Me.pnlPanel1Base.SuspendLayout()
		CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'pnlBase
		'
		Me.pnlBase.Controls.Add(Me.scMainHorizontal)
		Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase.Location = New System.Drawing.Point(1, 28)
		Me.pnlBase.Name = "pnlBase"
		Me.pnlBase.Size = New System.Drawing.Size(693, 371)
		Me.pnlBase.TabIndex = 1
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
		Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlPanel1Base)
		Me.scMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
		'
		'scMainHorizontal.Panel2
		'
		Me.scMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me.scMainHorizontal.Panel2.Controls.Add(Me.pnlPanel2Base)
		Me.scMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.scMainHorizontal.Size = New System.Drawing.Size(693, 371)
		Me.scMainHorizontal.SplitterDistance = 135
		Me.scMainHorizontal.TabIndex = 1
		'
		'pnlPanel1Base
		'
		Me.pnlPanel1Base.BackColor = System.Drawing.Color.AliceBlue
		Me.pnlPanel1Base.Controls.Add(Me.fg)
		Me.pnlPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlPanel1Base.Location = New System.Drawing.Point(0, 0)
		Me.pnlPanel1Base.Name = "pnlPanel1Base"
		Me.pnlPanel1Base.Size = New System.Drawing.Size(693, 134)
		Me.pnlPanel1Base.TabIndex = 0
		'
		'fg
		'
		Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.fg.AllowEditing = False
		Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
		Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
		Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fg.ExtendLastCol = True
		Me.fg.Location = New System.Drawing.Point(0, 0)
		Me.fg.Name = "fg"
		Me.fg.Rows.Count = 1
		Me.fg.Rows.DefaultSize = 17
		Me.fg.Rows.MinSize = 20
		Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
		Me.fg.ShowSort = False
		Me.fg.Size = New System.Drawing.Size(693, 134)
		Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
		Me.fg.TabIndex = 4
		'
		'pnlPanel2Base
		'
		Me.pnlPanel2Base.BackColor = System.Drawing.Color.AliceBlue
		Me.pnlPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlPanel2Base.Location = New System.Drawing.Point(0, 1)
		Me.pnlPanel2Base.Name = "pnlPanel2Base"
		Me.pnlPanel2Base.Size = New System.Drawing.Size(693, 231)
		Me.pnlPanel2Base.TabIndex = 0
		'
		'utmMain
		'
		Me.utmMain.DesignerFlags = 1
		Me.utmMain.DockWithinContainer = Me
		UltraToolbar1.DockedColumn = 0
		UltraToolbar1.DockedRow = 0
		UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
		UltraToolbar1.Text = "utbMain"
		Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
		Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
		Me.utmMain.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
		Me.utmMain.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
		Me.utmMain.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
		Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
		Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
		Appearance1.BackColor = System.Drawing.Color.AliceBlue
		Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.utmMain.ToolbarSettings.Appearance = Appearance1
		Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
		Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
		Appearance2.Image = My.Resources.Resources.Add_32
		ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance2
		Appearance3.Image = My.Resources.Resources.Add_16
		ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
		ButtonTool3.SharedPropsInternal.Caption = "Add"
		Appearance4.Image = My.Resources.Resources.Delete_32
		ButtonTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance4
		Appearance5.Image = My.Resources.Resources.Delete_16
		ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
		ButtonTool4.SharedPropsInternal.Caption = "Delete"
		Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
		'
		'_ucRearrests_Toolbars_Dock_Area_Left
		'
		Me._ucRearrests_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._ucRearrests_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me._ucRearrests_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._ucRearrests_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ucRearrests_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(1, 28)
		Me._ucRearrests_Toolbars_Dock_Area_Left.Name = "_ucRearrests_Toolbars_Dock_Area_Left"
		Me._ucRearrests_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 371)
		Me._ucRearrests_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
		'
		'_ucRearrests_Toolbars_Dock_Area_Right
		'
		Me._ucRearrests_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._ucRearrests_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me._ucRearrests_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._ucRearrests_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ucRearrests_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(694, 28)
		Me._ucRearrests_Toolbars_Dock_Area_Right.Name = "_ucRearrests_Toolbars_Dock_Area_Right"
		Me._ucRearrests_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 371)
		Me._ucRearrests_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
		'
		'_ucRearrests_Toolbars_Dock_Area_Top
		'
		Me._ucRearrests_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._ucRearrests_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me._ucRearrests_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._ucRearrests_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ucRearrests_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(1, 1)
		Me._ucRearrests_Toolbars_Dock_Area_Top.Name = "_ucRearrests_Toolbars_Dock_Area_Top"
		Me._ucRearrests_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(693, 27)
		Me._ucRearrests_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
		'
		'_ucRearrests_Toolbars_Dock_Area_Bottom
		'
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(1, 399)
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.Name = "_ucRearrests_Toolbars_Dock_Area_Bottom"
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(693, 0)
		Me._ucRearrests_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
		'
		'ucRearrests
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me.Controls.Add(Me.pnlBase)
		Me.Controls.Add(Me._ucRearrests_Toolbars_Dock_Area_Left)
		Me.Controls.Add(Me._ucRearrests_Toolbars_Dock_Area_Right)
		Me.Controls.Add(Me._ucRearrests_Toolbars_Dock_Area_Top)
		Me.Controls.Add(Me._ucRearrests_Toolbars_Dock_Area_Bottom)
		Me.Name = "ucRearrests"
		Me.Padding = New System.Windows.Forms.Padding(1)
		Me.Size = New System.Drawing.Size(695, 400)
		Me.pnlBase.ResumeLayout(False)
		Me.scMainHorizontal.Panel1.ResumeLayout(False)
		Me.scMainHorizontal.Panel2.ResumeLayout(False)
		Me.scMainHorizontal.ResumeLayout(False)
		Me.pnlPanel1Base.ResumeLayout(False)
		CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlPanel1Base As System.Windows.Forms.Panel
	Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlPanel2Base As System.Windows.Forms.Panel
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucRearrests_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRearrests_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRearrests_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucRearrests_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
