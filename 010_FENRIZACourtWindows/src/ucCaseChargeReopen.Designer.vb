<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseChargeReopen
  Inherits FENRIZA.DradaNo.FENRIZAUserControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      Me.DisposeControl()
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

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseChargeReopen))
    Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
    Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
    Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
    Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Me.pnlBase = New System.Windows.Forms.Panel
    Me.scMainVertical = New System.Windows.Forms.SplitContainer
    Me.pnlPanel1Base = New System.Windows.Forms.Panel
    Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
    Me._Panel1_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
    Me._Panel1_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me._Panel1_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me._Panel1_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me.pnlPanel2Base = New System.Windows.Forms.Panel
    Me.pnlNoRearrest = New System.Windows.Forms.Panel
    Me.Label1 = New System.Windows.Forms.Label
    Me.pnlBase.SuspendLayout()
    Me.scMainVertical.Panel1.SuspendLayout()
    Me.scMainVertical.Panel2.SuspendLayout()
    Me.scMainVertical.SuspendLayout()
    Me.pnlPanel1Base.SuspendLayout()
    CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlPanel2Base.SuspendLayout()
    Me.pnlNoRearrest.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlBase
    '
    Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
    Me.pnlBase.Controls.Add(Me.scMainVertical)
    Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlBase.Location = New System.Drawing.Point(1, 1)
    Me.pnlBase.Name = "pnlBase"
    Me.pnlBase.Size = New System.Drawing.Size(859, 361)
    Me.pnlBase.TabIndex = 0
    '
    'scMainVertical
    '
    Me.scMainVertical.Dock = System.Windows.Forms.DockStyle.Fill
    Me.scMainVertical.Location = New System.Drawing.Point(0, 0)
    Me.scMainVertical.Name = "scMainVertical"
    '
    'scMainVertical.Panel1
    '
    Me.scMainVertical.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.scMainVertical.Panel1.Controls.Add(Me.pnlPanel1Base)
    Me.scMainVertical.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Left)
    Me.scMainVertical.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Right)
    Me.scMainVertical.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Top)
    Me.scMainVertical.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Bottom)
    Me.scMainVertical.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
    '
    'scMainVertical.Panel2
    '
    Me.scMainVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.scMainVertical.Panel2.Controls.Add(Me.pnlPanel2Base)
    Me.scMainVertical.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
    Me.scMainVertical.Size = New System.Drawing.Size(859, 361)
    Me.scMainVertical.SplitterDistance = 539
    Me.scMainVertical.TabIndex = 0
    '
    'pnlPanel1Base
    '
    Me.pnlPanel1Base.BackColor = System.Drawing.Color.AliceBlue
    Me.pnlPanel1Base.Controls.Add(Me.fg)
    Me.pnlPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlPanel1Base.Location = New System.Drawing.Point(0, 17)
    Me.pnlPanel1Base.Name = "pnlPanel1Base"
    Me.pnlPanel1Base.Size = New System.Drawing.Size(538, 344)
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
    Me.fg.Size = New System.Drawing.Size(538, 344)
    Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
    Me.fg.TabIndex = 4
    '
    '_Panel1_Toolbars_Dock_Area_Left
    '
    Me._Panel1_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._Panel1_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me._Panel1_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
    Me._Panel1_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Panel1_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 17)
    Me._Panel1_Toolbars_Dock_Area_Left.Name = "_Panel1_Toolbars_Dock_Area_Left"
    Me._Panel1_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 344)
    Me._Panel1_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
    '
    'utmMain
    '
    Me.utmMain.DesignerFlags = 1
    Me.utmMain.DockWithinContainer = Me.scMainVertical.Panel1
    UltraToolbar1.DockedColumn = 0
    UltraToolbar1.DockedRow = 0
    UltraToolbar1.Text = "utbMain"
    Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
    Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
    Appearance15.BackColor = System.Drawing.Color.AliceBlue
    Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
    Me.utmMain.ToolbarSettings.Appearance = Appearance15
    Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
    Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.[Single]
    Appearance13.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_32
    ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
    Appearance14.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_16
    ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
    ButtonTool7.SharedPropsInternal.Caption = "ButtonTool1"
    Appearance16.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_32
    ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance16
    Appearance17.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_16
    ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
    ButtonTool8.SharedPropsInternal.Caption = "Delete"
    Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool8})
    '
    '_Panel1_Toolbars_Dock_Area_Right
    '
    Me._Panel1_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._Panel1_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me._Panel1_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
    Me._Panel1_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Panel1_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(538, 17)
    Me._Panel1_Toolbars_Dock_Area_Right.Name = "_Panel1_Toolbars_Dock_Area_Right"
    Me._Panel1_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 344)
    Me._Panel1_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
    '
    '_Panel1_Toolbars_Dock_Area_Top
    '
    Me._Panel1_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._Panel1_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me._Panel1_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
    Me._Panel1_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Panel1_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
    Me._Panel1_Toolbars_Dock_Area_Top.Name = "_Panel1_Toolbars_Dock_Area_Top"
    Me._Panel1_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(538, 17)
    Me._Panel1_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
    '
    '_Panel1_Toolbars_Dock_Area_Bottom
    '
    Me._Panel1_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._Panel1_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me._Panel1_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
    Me._Panel1_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Panel1_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 361)
    Me._Panel1_Toolbars_Dock_Area_Bottom.Name = "_Panel1_Toolbars_Dock_Area_Bottom"
    Me._Panel1_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(538, 0)
    Me._Panel1_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
    '
    'pnlPanel2Base
    '
    Me.pnlPanel2Base.BackColor = System.Drawing.Color.AliceBlue
    Me.pnlPanel2Base.Controls.Add(Me.pnlNoRearrest)
    Me.pnlPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlPanel2Base.Location = New System.Drawing.Point(1, 0)
    Me.pnlPanel2Base.Name = "pnlPanel2Base"
    Me.pnlPanel2Base.Size = New System.Drawing.Size(315, 361)
    Me.pnlPanel2Base.TabIndex = 0
    '
    'pnlNoRearrest
    '
    Me.pnlNoRearrest.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.pnlNoRearrest.Controls.Add(Me.Label1)
    Me.pnlNoRearrest.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlNoRearrest.Location = New System.Drawing.Point(0, 0)
    Me.pnlNoRearrest.Name = "pnlNoRearrest"
    Me.pnlNoRearrest.Size = New System.Drawing.Size(315, 361)
    Me.pnlNoRearrest.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(76, 73)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(163, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "NO REARREST INFORMATION"
    '
    'ucCaseChargeReopen
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.Controls.Add(Me.pnlBase)
    Me.Name = "ucCaseChargeReopen"
    Me.Padding = New System.Windows.Forms.Padding(1)
    Me.Size = New System.Drawing.Size(861, 363)
    Me.pnlBase.ResumeLayout(False)
    Me.scMainVertical.Panel1.ResumeLayout(False)
    Me.scMainVertical.Panel2.ResumeLayout(False)
    Me.scMainVertical.ResumeLayout(False)
    Me.pnlPanel1Base.ResumeLayout(False)
    CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlPanel2Base.ResumeLayout(False)
    Me.pnlNoRearrest.ResumeLayout(False)
    Me.pnlNoRearrest.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlBase As System.Windows.Forms.Panel
  Friend WithEvents scMainVertical As System.Windows.Forms.SplitContainer
  Friend WithEvents pnlPanel1Base As System.Windows.Forms.Panel
  Friend WithEvents pnlPanel2Base As System.Windows.Forms.Panel
  Friend WithEvents pnlNoRearrest As System.Windows.Forms.Panel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
  Friend WithEvents _Panel1_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
  Friend WithEvents _Panel1_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents _Panel1_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents _Panel1_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
