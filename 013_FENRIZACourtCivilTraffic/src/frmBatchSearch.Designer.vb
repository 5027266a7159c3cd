<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchSearch))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("search")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("search")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.frmBatchSearch_Fill_Panel = New System.Windows.Forms.Panel
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.cg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgCit = New C1.Win.C1FlexGrid.C1FlexGrid
        Me._frmBatchSearch_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmBatchSearch_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmBatchSearch_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.frmBatchSearch_Fill_Panel.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.cg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmBatchSearch_Fill_Panel
        '
        Me.frmBatchSearch_Fill_Panel.Controls.Add(Me.scMain)
        Me.frmBatchSearch_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmBatchSearch_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmBatchSearch_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.frmBatchSearch_Fill_Panel.Name = "frmBatchSearch_Fill_Panel"
        Me.frmBatchSearch_Fill_Panel.Size = New System.Drawing.Size(841, 580)
        Me.frmBatchSearch_Fill_Panel.TabIndex = 0
        '
        'scMain
        '
        Me.scMain.BackColor = System.Drawing.Color.AliceBlue
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.cg)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.fgCit)
        Me.scMain.Size = New System.Drawing.Size(841, 580)
        Me.scMain.SplitterDistance = 247
        Me.scMain.TabIndex = 0
        '
        'cg
        '
        Me.cg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.cg.AutoGenerateColumns = False
        Me.cg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.cg.ColumnInfo = resources.GetString("cg.ColumnInfo")
        Me.cg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cg.ExtendLastCol = True
        Me.cg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.cg.Location = New System.Drawing.Point(0, 0)
        Me.cg.Name = "cg"
        Me.cg.Rows.Count = 1
        Me.cg.Rows.DefaultSize = 19
        Me.cg.Rows.MinSize = 18
        Me.cg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.cg.Size = New System.Drawing.Size(841, 247)
        Me.cg.StyleInfo = resources.GetString("cg.StyleInfo")
        Me.cg.TabIndex = 3
        '
        'fgCit
        '
        Me.fgCit.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCit.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCit.ColumnInfo = resources.GetString("fgCit.ColumnInfo")
        Me.fgCit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCit.ExtendLastCol = True
        Me.fgCit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCit.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgCit.Location = New System.Drawing.Point(0, 0)
        Me.fgCit.Name = "fgCit"
        Me.fgCit.Rows.Count = 1
        Me.fgCit.Rows.DefaultSize = 19
        Me.fgCit.Rows.MinSize = 18
        Me.fgCit.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCit.Size = New System.Drawing.Size(841, 329)
        Me.fgCit.StyleInfo = resources.GetString("fgCit.StyleInfo")
        Me.fgCit.TabIndex = 4
        '
        '_frmBatchSearch_Toolbars_Dock_Area_Left
        '
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.Name = "_frmBatchSearch_Toolbars_Dock_Area_Left"
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 580)
        Me._frmBatchSearch_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "utmMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance1.Image = My.Resources.Resources.Window_Search_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        ButtonTool7.SharedPropsInternal.Caption = "Search"
        ButtonTool7.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance2.Image = My.Resources.Resources.Printer_16
        ButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool6.SharedPropsInternal.Caption = "Print Batch Summary"
        ButtonTool6.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool6})
        '
        '_frmBatchSearch_Toolbars_Dock_Area_Right
        '
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(841, 28)
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.Name = "_frmBatchSearch_Toolbars_Dock_Area_Right"
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 580)
        Me._frmBatchSearch_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmBatchSearch_Toolbars_Dock_Area_Top
        '
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.Name = "_frmBatchSearch_Toolbars_Dock_Area_Top"
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(841, 28)
        Me._frmBatchSearch_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmBatchSearch_Toolbars_Dock_Area_Bottom
        '
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 608)
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.Name = "_frmBatchSearch_Toolbars_Dock_Area_Bottom"
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(841, 0)
        Me._frmBatchSearch_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmBatchSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 608)
        Me.Controls.Add(Me.frmBatchSearch_Fill_Panel)
        Me.Controls.Add(Me._frmBatchSearch_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmBatchSearch_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmBatchSearch_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmBatchSearch_Toolbars_Dock_Area_Top)
        Me.Name = "frmBatchSearch"
        Me.Text = "Citation Batch Search"
        Me.frmBatchSearch_Fill_Panel.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        CType(Me.cg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmBatchSearch_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmBatchSearch_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBatchSearch_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBatchSearch_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBatchSearch_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgCit As C1.Win.C1FlexGrid.C1FlexGrid
End Class
