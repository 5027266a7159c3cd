<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseFeeWaive
    Inherits DradaNo.FENRIZABaseSingleUC

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseFeeWaive))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scMaijnHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnl1Base = New System.Windows.Forms.Panel()
        Me.pnlToolbarBase = New System.Windows.Forms.Panel()
        Me.fgCFW = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlCaseFeeInfo = New System.Windows.Forms.Panel()
        Me.chkWaiveInterest = New System.Windows.Forms.CheckBox()
        Me.lblCaseFeeInfo = New System.Windows.Forms.Label()
        Me.pnl2Base = New System.Windows.Forms.Panel()
        Me.fgDISB = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnUndo = New System.Windows.Forms.ToolStripButton()
        Me.pnlBase.SuspendLayout()
        Me.scMaijnHorizontal.Panel1.SuspendLayout()
        Me.scMaijnHorizontal.Panel2.SuspendLayout()
        Me.scMaijnHorizontal.SuspendLayout()
        Me.pnl1Base.SuspendLayout()
        Me.pnlToolbarBase.SuspendLayout()
        CType(Me.fgCFW, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(843, 448)
        Me.pnlBase.TabIndex = 0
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
        Me.scMaijnHorizontal.Size = New System.Drawing.Size(843, 448)
        Me.scMaijnHorizontal.SplitterDistance = 191
        Me.scMaijnHorizontal.TabIndex = 0
        '
        'pnl1Base
        '
        Me.pnl1Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl1Base.Controls.Add(Me.pnlToolbarBase)
        Me.pnl1Base.Controls.Add(Me.utmMain)
        Me.pnl1Base.Controls.Add(Me.pnlCaseFeeInfo)
        Me.pnl1Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl1Base.Location = New System.Drawing.Point(0, 0)
        Me.pnl1Base.Name = "pnl1Base"
        Me.pnl1Base.Size = New System.Drawing.Size(843, 190)
        Me.pnl1Base.TabIndex = 0
        '
        'pnlToolbarBase
        '
        Me.pnlToolbarBase.Controls.Add(Me.fgCFW)
        Me.pnlToolbarBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToolbarBase.Location = New System.Drawing.Point(0, 58)
        Me.pnlToolbarBase.Name = "pnlToolbarBase"
        Me.pnlToolbarBase.Size = New System.Drawing.Size(843, 132)
        Me.pnlToolbarBase.TabIndex = 1
        '
        'fgCFW
        '
        Me.fgCFW.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCFW.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCFW.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCFW.ColumnInfo = resources.GetString("fgCFW.ColumnInfo")
        Me.fgCFW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCFW.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgCFW.ExtendLastCol = True
        Me.fgCFW.Location = New System.Drawing.Point(0, 0)
        Me.fgCFW.Name = "fgCFW"
        Me.fgCFW.Rows.Count = 3
        Me.fgCFW.Rows.DefaultSize = 17
        Me.fgCFW.Rows.MinSize = 20
        Me.fgCFW.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCFW.ShowCursor = True
        Me.fgCFW.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgCFW.Size = New System.Drawing.Size(843, 132)
        Me.fgCFW.StyleInfo = resources.GetString("fgCFW.StyleInfo")
        Me.fgCFW.TabIndex = 8
        '
        'pnlCaseFeeInfo
        '
        Me.pnlCaseFeeInfo.Controls.Add(Me.chkWaiveInterest)
        Me.pnlCaseFeeInfo.Controls.Add(Me.lblCaseFeeInfo)
        Me.pnlCaseFeeInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCaseFeeInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseFeeInfo.Name = "pnlCaseFeeInfo"
        Me.pnlCaseFeeInfo.Size = New System.Drawing.Size(843, 33)
        Me.pnlCaseFeeInfo.TabIndex = 0
        '
        'chkWaiveInterest
        '
        Me.chkWaiveInterest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWaiveInterest.AutoSize = True
        Me.chkWaiveInterest.Checked = True
        Me.chkWaiveInterest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWaiveInterest.Location = New System.Drawing.Point(729, 8)
        Me.chkWaiveInterest.Name = "chkWaiveInterest"
        Me.chkWaiveInterest.Size = New System.Drawing.Size(95, 17)
        Me.chkWaiveInterest.TabIndex = 1
        Me.chkWaiveInterest.Text = "Waive Interest"
        Me.chkWaiveInterest.UseVisualStyleBackColor = True
        '
        'lblCaseFeeInfo
        '
        Me.lblCaseFeeInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseFeeInfo.Location = New System.Drawing.Point(20, 5)
        Me.lblCaseFeeInfo.Name = "lblCaseFeeInfo"
        Me.lblCaseFeeInfo.Size = New System.Drawing.Size(804, 23)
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
        Me.pnl2Base.Size = New System.Drawing.Size(843, 252)
        Me.pnl2Base.TabIndex = 0
        '
        'fgDISB
        '
        Me.fgDISB.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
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
        Me.fgDISB.Size = New System.Drawing.Size(843, 252)
        Me.fgDISB.StyleInfo = resources.GetString("fgDISB.StyleInfo")
        Me.fgDISB.TabIndex = 8
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnUndo})
        Me.utmMain.Location = New System.Drawing.Point(0, 33)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(843, 25)
        Me.utmMain.TabIndex = 2
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAdd.Image = My.Resources.Resources.Add_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add Waive"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDelete.Image = My.Resources.Resources.Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Waive"
        '
        'btnUndo
        '
        Me.btnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUndo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndo.Image = My.Resources.Resources.Rotate_90_16
        Me.btnUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(23, 22)
        Me.btnUndo.Text = "Undo Waive"
        '
        'ucCaseFeeWaive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCaseFeeWaive"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(845, 450)
        Me.pnlBase.ResumeLayout(False)
        Me.scMaijnHorizontal.Panel1.ResumeLayout(False)
        Me.scMaijnHorizontal.Panel2.ResumeLayout(False)
        Me.scMaijnHorizontal.ResumeLayout(False)
        Me.pnl1Base.ResumeLayout(False)
        Me.pnl1Base.PerformLayout()
        Me.pnlToolbarBase.ResumeLayout(False)
        CType(Me.fgCFW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaseFeeInfo.ResumeLayout(False)
        Me.pnlCaseFeeInfo.PerformLayout()
        Me.pnl2Base.ResumeLayout(False)
        CType(Me.fgDISB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scMaijnHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnl1Base As System.Windows.Forms.Panel
    Friend WithEvents pnlToolbarBase As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseFeeInfo As System.Windows.Forms.Panel
    Friend WithEvents pnl2Base As System.Windows.Forms.Panel
    Friend WithEvents fgCFW As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgDISB As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblCaseFeeInfo As Label
    Friend WithEvents chkWaiveInterest As CheckBox
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
End Class
