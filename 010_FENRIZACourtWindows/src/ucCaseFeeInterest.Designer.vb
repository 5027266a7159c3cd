<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseFeeInterest
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseFeeInterest))
		Me.pnlBase = New System.Windows.Forms.Panel()
		Me.scMaijnHorizontal = New System.Windows.Forms.SplitContainer()
		Me.pnl1Base = New System.Windows.Forms.Panel()
		Me.pnlToolbarBase = New System.Windows.Forms.Panel()
		Me.pnlToolbarBase_Fill_Panel = New System.Windows.Forms.Panel()
		Me.fgCFI = New C1.Win.C1FlexGrid.C1FlexGrid()
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
		Me.pnlCaseFeeInfo = New System.Windows.Forms.Panel()
		Me.lblCaseFeeInfo = New System.Windows.Forms.Label()
		Me.pnl2Base = New System.Windows.Forms.Panel()
		Me.fgDISB = New C1.Win.C1FlexGrid.C1FlexGrid()
		Me.utmMain = New System.Windows.Forms.ToolStrip()
		Me.btnAdd = New System.Windows.Forms.ToolStripButton()
		Me.btnDelete = New System.Windows.Forms.ToolStripButton()
		Me.btnSuspend = New System.Windows.Forms.ToolStripButton()
		Me.pnlBase.SuspendLayout()
		Me.scMaijnHorizontal.Panel1.SuspendLayout()
		Me.scMaijnHorizontal.Panel2.SuspendLayout()
		Me.scMaijnHorizontal.SuspendLayout()
		Me.pnl1Base.SuspendLayout()
		Me.pnlToolbarBase.SuspendLayout()
		Me.pnlToolbarBase_Fill_Panel.SuspendLayout()
		CType(Me.fgCFI, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlCaseFeeInfo.SuspendLayout()
		Me.pnl2Base.SuspendLayout()
		CType(Me.fgDISB, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.utmMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlBase
		'
		Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
		Me.pnlBase.Controls.Add(Me.scMaijnHorizontal)
		Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase.Location = New System.Drawing.Point(0, 25)
		Me.pnlBase.Name = "pnlBase"
		Me.pnlBase.Size = New System.Drawing.Size(800, 419)
		Me.pnlBase.TabIndex = 1
		'
		'scMaijnHorizontal
		'
		Me.scMaijnHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
		Me.scMaijnHorizontal.Location = New System.Drawing.Point(0, 0)
		Me.scMaijnHorizontal.Name = "scMaijnHorizontal"
		Me.scMaijnHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'scMaijnHorizontal.Panel1
		'
		Me.scMaijnHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me.scMaijnHorizontal.Panel1.Controls.Add(Me.pnl1Base)
		Me.scMaijnHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
		'
		'scMaijnHorizontal.Panel2
		'
		Me.scMaijnHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
		Me.scMaijnHorizontal.Panel2.Controls.Add(Me.pnl2Base)
		Me.scMaijnHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
		Me.scMaijnHorizontal.Size = New System.Drawing.Size(800, 419)
		Me.scMaijnHorizontal.SplitterDistance = 178
		Me.scMaijnHorizontal.TabIndex = 0
		'
		'pnl1Base
		'
		Me.pnl1Base.BackColor = System.Drawing.Color.AliceBlue
		Me.pnl1Base.Controls.Add(Me.pnlToolbarBase)
		Me.pnl1Base.Controls.Add(Me.pnlCaseFeeInfo)
		Me.pnl1Base.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnl1Base.Location = New System.Drawing.Point(0, 0)
		Me.pnl1Base.Name = "pnl1Base"
		Me.pnl1Base.Size = New System.Drawing.Size(800, 177)
		Me.pnl1Base.TabIndex = 0
		'
		'pnlToolbarBase
		'
		Me.pnlToolbarBase.Controls.Add(Me.pnlToolbarBase_Fill_Panel)
		Me.pnlToolbarBase.Controls.Add(Me._pnlToolbarBase_Toolbars_Dock_Area_Left)
		Me.pnlToolbarBase.Controls.Add(Me._pnlToolbarBase_Toolbars_Dock_Area_Right)
		Me.pnlToolbarBase.Controls.Add(Me._pnlToolbarBase_Toolbars_Dock_Area_Top)
		Me.pnlToolbarBase.Controls.Add(Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom)
		Me.pnlToolbarBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlToolbarBase.Location = New System.Drawing.Point(0, 33)
		Me.pnlToolbarBase.Name = "pnlToolbarBase"
		Me.pnlToolbarBase.Size = New System.Drawing.Size(800, 144)
		Me.pnlToolbarBase.TabIndex = 1
		'
		'pnlToolbarBase_Fill_Panel
		'
		Me.pnlToolbarBase_Fill_Panel.Controls.Add(Me.fgCFI)
		Me.pnlToolbarBase_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlToolbarBase_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlToolbarBase_Fill_Panel.Location = New System.Drawing.Point(0, 0)
		Me.pnlToolbarBase_Fill_Panel.Name = "pnlToolbarBase_Fill_Panel"
		Me.pnlToolbarBase_Fill_Panel.Size = New System.Drawing.Size(800, 144)
		Me.pnlToolbarBase_Fill_Panel.TabIndex = 0
		'
		'fgCFI
		'
		Me.fgCFI.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.fgCFI.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgCFI.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
		Me.fgCFI.ColumnInfo = resources.GetString("fgCFI.ColumnInfo")
		Me.fgCFI.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fgCFI.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
		Me.fgCFI.ExtendLastCol = True
		Me.fgCFI.Location = New System.Drawing.Point(0, 0)
		Me.fgCFI.Name = "fgCFI"
		Me.fgCFI.Rows.Count = 3
		Me.fgCFI.Rows.DefaultSize = 17
		Me.fgCFI.Rows.MinSize = 20
		Me.fgCFI.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fgCFI.ShowCursor = True
		Me.fgCFI.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
		Me.fgCFI.Size = New System.Drawing.Size(800, 144)
		Me.fgCFI.StyleInfo = resources.GetString("fgCFI.StyleInfo")
		Me.fgCFI.TabIndex = 8
		'
		'_pnlToolbarBase_Toolbars_Dock_Area_Left
		'
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.Name = "_pnlToolbarBase_Toolbars_Dock_Area_Left"
		Me._pnlToolbarBase_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 144)
		'
		'_pnlToolbarBase_Toolbars_Dock_Area_Right
		'
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(800, 0)
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.Name = "_pnlToolbarBase_Toolbars_Dock_Area_Right"
		Me._pnlToolbarBase_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 144)
		'
		'_pnlToolbarBase_Toolbars_Dock_Area_Top
		'
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.Name = "_pnlToolbarBase_Toolbars_Dock_Area_Top"
		Me._pnlToolbarBase_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(800, 0)
		'
		'_pnlToolbarBase_Toolbars_Dock_Area_Bottom
		'
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 144)
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.Name = "_pnlToolbarBase_Toolbars_Dock_Area_Bottom"
		Me._pnlToolbarBase_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(800, 0)
		'
		'pnlCaseFeeInfo
		'
		Me.pnlCaseFeeInfo.Controls.Add(Me.lblCaseFeeInfo)
		Me.pnlCaseFeeInfo.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlCaseFeeInfo.Location = New System.Drawing.Point(0, 0)
		Me.pnlCaseFeeInfo.Name = "pnlCaseFeeInfo"
		Me.pnlCaseFeeInfo.Size = New System.Drawing.Size(800, 33)
		Me.pnlCaseFeeInfo.TabIndex = 0
		'
		'lblCaseFeeInfo
		'
		Me.lblCaseFeeInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCaseFeeInfo.Location = New System.Drawing.Point(20, 5)
		Me.lblCaseFeeInfo.Name = "lblCaseFeeInfo"
		Me.lblCaseFeeInfo.Size = New System.Drawing.Size(765, 23)
		Me.lblCaseFeeInfo.TabIndex = 0
		Me.lblCaseFeeInfo.Text = "FeeCode and ShortDescription"
		'
		'pnl2Base
		'
		Me.pnl2Base.BackColor = System.Drawing.Color.AliceBlue
		Me.pnl2Base.Controls.Add(Me.fgDISB)
		Me.pnl2Base.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnl2Base.Location = New System.Drawing.Point(0, 1)
		Me.pnl2Base.Name = "pnl2Base"
		Me.pnl2Base.Size = New System.Drawing.Size(800, 236)
		Me.pnl2Base.TabIndex = 0
		'
		'fgDISB
		'
		Me.fgDISB.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.fgDISB.AllowEditing = False
		Me.fgDISB.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgDISB.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
		Me.fgDISB.ColumnInfo = resources.GetString("fgDISB.ColumnInfo")
		Me.fgDISB.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fgDISB.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
		Me.fgDISB.ExtendLastCol = True
		Me.fgDISB.Location = New System.Drawing.Point(0, 0)
		Me.fgDISB.Name = "fgDISB"
		Me.fgDISB.Rows.Count = 3
		Me.fgDISB.Rows.DefaultSize = 17
		Me.fgDISB.Rows.MinSize = 20
		Me.fgDISB.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fgDISB.ShowCursor = True
		Me.fgDISB.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
		Me.fgDISB.Size = New System.Drawing.Size(800, 236)
		Me.fgDISB.StyleInfo = resources.GetString("fgDISB.StyleInfo")
		Me.fgDISB.TabIndex = 8
		'
		'utmMain
		'
		Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.utmMain.Font = New System.Drawing.Font("Verdana", 9.0!)
		Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnSuspend})
		Me.utmMain.Location = New System.Drawing.Point(0, 0)
		Me.utmMain.Name = "utmMain"
		Me.utmMain.Size = New System.Drawing.Size(800, 25)
		Me.utmMain.TabIndex = 2
		Me.utmMain.Text = "ToolStrip1"
		'
		'btnAdd
		'
		Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
		Me.btnAdd.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_16
		Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Size = New System.Drawing.Size(23, 22)
		Me.btnAdd.Text = "Add Interest Source"
		'
		'btnDelete
		'
		Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
		Me.btnDelete.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_16
		Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(23, 22)
		Me.btnDelete.Text = "Delete Interest Source"
		'
		'btnSuspend
		'
		Me.btnSuspend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnSuspend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
		Me.btnSuspend.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Calendar_Events_Delete_16
		Me.btnSuspend.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnSuspend.Name = "btnSuspend"
		Me.btnSuspend.Size = New System.Drawing.Size(23, 22)
		Me.btnSuspend.Text = "Toggle Suspend"
		'
		'ucCaseFeeInterest
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.AliceBlue
		Me.Controls.Add(Me.pnlBase)
		Me.Controls.Add(Me.utmMain)
		Me.Name = "ucCaseFeeInterest"
		Me.Size = New System.Drawing.Size(800, 444)
		Me.pnlBase.ResumeLayout(False)
		Me.scMaijnHorizontal.Panel1.ResumeLayout(False)
		Me.scMaijnHorizontal.Panel2.ResumeLayout(False)
		Me.scMaijnHorizontal.ResumeLayout(False)
		Me.pnl1Base.ResumeLayout(False)
		Me.pnlToolbarBase.ResumeLayout(False)
		Me.pnlToolbarBase_Fill_Panel.ResumeLayout(False)
		CType(Me.fgCFI, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlCaseFeeInfo.ResumeLayout(False)
		Me.pnl2Base.ResumeLayout(False)
		CType(Me.fgDISB, System.ComponentModel.ISupportInitialize).EndInit()
		Me.utmMain.ResumeLayout(False)
		Me.utmMain.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents pnlBase As System.Windows.Forms.Panel
	Friend WithEvents scMaijnHorizontal As System.Windows.Forms.SplitContainer
	Friend WithEvents pnl1Base As System.Windows.Forms.Panel
	Friend WithEvents pnlToolbarBase As System.Windows.Forms.Panel
	Friend WithEvents pnlToolbarBase_Fill_Panel As System.Windows.Forms.Panel
	Friend WithEvents fgCFI As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents _pnlToolbarBase_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _pnlToolbarBase_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _pnlToolbarBase_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _pnlToolbarBase_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents pnlCaseFeeInfo As System.Windows.Forms.Panel
	Friend WithEvents lblCaseFeeInfo As System.Windows.Forms.Label
	Friend WithEvents pnl2Base As System.Windows.Forms.Panel
	Friend WithEvents fgDISB As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
	Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
	Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
	Friend WithEvents btnSuspend As System.Windows.Forms.ToolStripButton

End Class
