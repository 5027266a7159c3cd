<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseEvidences
    Inherits DradaNo.FENRIZABaseCollectionUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseEvidences))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scMainVertical = New System.Windows.Forms.SplitContainer()
        Me.scMainVerticalPanel1Base = New System.Windows.Forms.Panel()
        Me.scMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlscMainHorizontalPanel1Base = New System.Windows.Forms.Panel()
        Me.pnlscMainHorizontalPanel2Base = New System.Windows.Forms.Panel()
        Me.utmCaseEvidence = New System.Windows.Forms.ToolStrip()
        Me.btnAddExhibit = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteExhibit = New System.Windows.Forms.ToolStripButton()
        Me.btnCopy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnScan = New System.Windows.Forms.ToolStripButton()
        Me.mnuTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnScanWithUI = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAppend = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRescanAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRescanPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInsertPageBefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInsertPageAfter = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDeletePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.scMainVerticalPanel2Base = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlBase.SuspendLayout()
        CType(Me.scMainVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMainVertical.Panel1.SuspendLayout()
        Me.scMainVertical.Panel2.SuspendLayout()
        Me.scMainVertical.SuspendLayout()
        Me.scMainVerticalPanel1Base.SuspendLayout()
        CType(Me.scMainHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMainHorizontal.Panel1.SuspendLayout()
        Me.scMainHorizontal.Panel2.SuspendLayout()
        Me.scMainHorizontal.SuspendLayout()
        Me.pnlscMainHorizontalPanel1Base.SuspendLayout()
        Me.utmCaseEvidence.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.scMainVertical)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1052, 646)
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
        Me.scMainVertical.Panel1.Controls.Add(Me.scMainVerticalPanel1Base)
        Me.scMainVertical.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        '
        'scMainVertical.Panel2
        '
        Me.scMainVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainVertical.Panel2.Controls.Add(Me.scMainVerticalPanel2Base)
        Me.scMainVertical.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.scMainVertical.Size = New System.Drawing.Size(1052, 646)
        Me.scMainVertical.SplitterDistance = 560
        Me.scMainVertical.TabIndex = 0
        '
        'scMainVerticalPanel1Base
        '
        Me.scMainVerticalPanel1Base.BackColor = System.Drawing.Color.AliceBlue
        Me.scMainVerticalPanel1Base.Controls.Add(Me.scMainHorizontal)
        Me.scMainVerticalPanel1Base.Controls.Add(Me.utmCaseEvidence)
        Me.scMainVerticalPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainVerticalPanel1Base.Location = New System.Drawing.Point(0, 0)
        Me.scMainVerticalPanel1Base.Name = "scMainVerticalPanel1Base"
        Me.scMainVerticalPanel1Base.Size = New System.Drawing.Size(559, 646)
        Me.scMainVerticalPanel1Base.TabIndex = 0
        '
        'scMainHorizontal
        '
        Me.scMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainHorizontal.Location = New System.Drawing.Point(0, 25)
        Me.scMainHorizontal.Name = "scMainHorizontal"
        Me.scMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMainHorizontal.Panel1
        '
        Me.scMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlscMainHorizontalPanel1Base)
        Me.scMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scMainHorizontal.Panel2
        '
        Me.scMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel2.Controls.Add(Me.pnlscMainHorizontalPanel2Base)
        Me.scMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scMainHorizontal.Size = New System.Drawing.Size(559, 621)
        Me.scMainHorizontal.SplitterDistance = 277
        Me.scMainHorizontal.TabIndex = 0
        '
        'pnlscMainHorizontalPanel1Base
        '
        Me.pnlscMainHorizontalPanel1Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlscMainHorizontalPanel1Base.Controls.Add(Me.fg)
        Me.pnlscMainHorizontalPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlscMainHorizontalPanel1Base.Location = New System.Drawing.Point(0, 0)
        Me.pnlscMainHorizontalPanel1Base.Name = "pnlscMainHorizontalPanel1Base"
        Me.pnlscMainHorizontalPanel1Base.Size = New System.Drawing.Size(559, 276)
        Me.pnlscMainHorizontalPanel1Base.TabIndex = 0
        '
        'pnlscMainHorizontalPanel2Base
        '
        Me.pnlscMainHorizontalPanel2Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlscMainHorizontalPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlscMainHorizontalPanel2Base.Location = New System.Drawing.Point(0, 1)
        Me.pnlscMainHorizontalPanel2Base.Name = "pnlscMainHorizontalPanel2Base"
        Me.pnlscMainHorizontalPanel2Base.Size = New System.Drawing.Size(559, 339)
        Me.pnlscMainHorizontalPanel2Base.TabIndex = 0
        '
        'utmCaseEvidence
        '
        Me.utmCaseEvidence.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmCaseEvidence.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmCaseEvidence.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddExhibit, Me.btnDeleteExhibit, Me.btnCopy, Me.ToolStripSeparator1, Me.btnScan, Me.mnuTools})
        Me.utmCaseEvidence.Location = New System.Drawing.Point(0, 0)
        Me.utmCaseEvidence.Name = "utmCaseEvidence"
        Me.utmCaseEvidence.Size = New System.Drawing.Size(559, 25)
        Me.utmCaseEvidence.TabIndex = 5
        Me.utmCaseEvidence.Text = "ToolStrip1"
        '
        'btnAddExhibit
        '
        Me.btnAddExhibit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddExhibit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddExhibit.Image = My.Resources.Resources.Add_16
        Me.btnAddExhibit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddExhibit.Name = "btnAddExhibit"
        Me.btnAddExhibit.Size = New System.Drawing.Size(23, 22)
        Me.btnAddExhibit.Text = "Add Exhibit"
        '
        'btnDeleteExhibit
        '
        Me.btnDeleteExhibit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteExhibit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeleteExhibit.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteExhibit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteExhibit.Name = "btnDeleteExhibit"
        Me.btnDeleteExhibit.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteExhibit.Text = "Delete Exhibit"
        '
        'btnCopy
        '
        Me.btnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCopy.Image = My.Resources.Resources.Copy_16
        Me.btnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(23, 22)
        Me.btnCopy.Text = "Copy"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnScan
        '
        Me.btnScan.AccessibleName = "Scan"
        Me.btnScan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnScan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnScan.Image = My.Resources.Resources.Scanner_16
        Me.btnScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(23, 22)
        Me.btnScan.Text = "Scan"
        '
        'mnuTools
        '
        Me.mnuTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnScanWithUI, Me.btnAppend, Me.btnRescanAll, Me.btnRescanPage, Me.btnInsertPageBefore, Me.btnInsertPageAfter, Me.btnDeletePage, Me.btnDeleteAll, Me.btnImport})
        Me.mnuTools.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(47, 22)
        Me.mnuTools.Text = "Tools"
        '
        'btnScanWithUI
        '
        Me.btnScanWithUI.AccessibleName = "Scan"
        Me.btnScanWithUI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnScanWithUI.Name = "btnScanWithUI"
        Me.btnScanWithUI.Size = New System.Drawing.Size(182, 22)
        Me.btnScanWithUI.Text = "Scan With UI"
        '
        'btnAppend
        '
        Me.btnAppend.AccessibleName = "Scan"
        Me.btnAppend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAppend.Name = "btnAppend"
        Me.btnAppend.Size = New System.Drawing.Size(182, 22)
        Me.btnAppend.Text = "Append"
        '
        'btnRescanAll
        '
        Me.btnRescanAll.AccessibleName = "Scan"
        Me.btnRescanAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRescanAll.Name = "btnRescanAll"
        Me.btnRescanAll.Size = New System.Drawing.Size(182, 22)
        Me.btnRescanAll.Text = "Rescan All"
        '
        'btnRescanPage
        '
        Me.btnRescanPage.AccessibleName = "Scan"
        Me.btnRescanPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRescanPage.Name = "btnRescanPage"
        Me.btnRescanPage.Size = New System.Drawing.Size(182, 22)
        Me.btnRescanPage.Text = "Rescan Page"
        '
        'btnInsertPageBefore
        '
        Me.btnInsertPageBefore.AccessibleName = "Scan"
        Me.btnInsertPageBefore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnInsertPageBefore.Name = "btnInsertPageBefore"
        Me.btnInsertPageBefore.Size = New System.Drawing.Size(182, 22)
        Me.btnInsertPageBefore.Text = "Insert Page(s) Before"
        '
        'btnInsertPageAfter
        '
        Me.btnInsertPageAfter.AccessibleName = "Scan"
        Me.btnInsertPageAfter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnInsertPageAfter.Name = "btnInsertPageAfter"
        Me.btnInsertPageAfter.Size = New System.Drawing.Size(182, 22)
        Me.btnInsertPageAfter.Text = "Insert Page(s) After"
        '
        'btnDeletePage
        '
        Me.btnDeletePage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeletePage.Name = "btnDeletePage"
        Me.btnDeletePage.Size = New System.Drawing.Size(182, 22)
        Me.btnDeletePage.Text = "Delete Page"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(182, 22)
        Me.btnDeleteAll.Text = "Delete All"
        '
        'btnImport
        '
        Me.btnImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(182, 22)
        Me.btnImport.Text = "Import File"
        '
        'scMainVerticalPanel2Base
        '
        Me.scMainVerticalPanel2Base.BackColor = System.Drawing.Color.AliceBlue
        Me.scMainVerticalPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainVerticalPanel2Base.Location = New System.Drawing.Point(1, 0)
        Me.scMainVerticalPanel2Base.Name = "scMainVerticalPanel2Base"
        Me.scMainVerticalPanel2Base.Size = New System.Drawing.Size(487, 646)
        Me.scMainVerticalPanel2Base.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(559, 276)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'ucCaseEvidences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCaseEvidences"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(1054, 648)
        Me.pnlBase.ResumeLayout(False)
        Me.scMainVertical.Panel1.ResumeLayout(False)
        Me.scMainVertical.Panel2.ResumeLayout(False)
        CType(Me.scMainVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMainVertical.ResumeLayout(False)
        Me.scMainVerticalPanel1Base.ResumeLayout(False)
        Me.scMainVerticalPanel1Base.PerformLayout()
        Me.scMainHorizontal.Panel1.ResumeLayout(False)
        Me.scMainHorizontal.Panel2.ResumeLayout(False)
        CType(Me.scMainHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMainHorizontal.ResumeLayout(False)
        Me.pnlscMainHorizontalPanel1Base.ResumeLayout(False)
        Me.utmCaseEvidence.ResumeLayout(False)
        Me.utmCaseEvidence.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As Panel
    Friend WithEvents scMainHorizontal As SplitContainer
    Friend WithEvents pnlscMainHorizontalPanel1Base As Panel
    Friend WithEvents scMainVertical As SplitContainer
    Friend WithEvents scMainVerticalPanel1Base As Panel
    Friend WithEvents scMainVerticalPanel2Base As Panel
    Friend WithEvents pnlscMainHorizontalPanel2Base As Panel
    Friend WithEvents utmCaseEvidence As ToolStrip
    Friend WithEvents btnAddExhibit As ToolStripButton
    Friend WithEvents btnDeleteExhibit As ToolStripButton
    Friend WithEvents btnCopy As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnScan As ToolStripButton
    Friend WithEvents mnuTools As ToolStripDropDownButton
    Friend WithEvents btnScanWithUI As ToolStripMenuItem
    Friend WithEvents btnAppend As ToolStripMenuItem
    Friend WithEvents btnRescanAll As ToolStripMenuItem
    Friend WithEvents btnRescanPage As ToolStripMenuItem
    Friend WithEvents btnInsertPageBefore As ToolStripMenuItem
    Friend WithEvents btnInsertPageAfter As ToolStripMenuItem
    Friend WithEvents btnDeletePage As ToolStripMenuItem
    Friend WithEvents btnDeleteAll As ToolStripMenuItem
    Friend WithEvents btnImport As ToolStripMenuItem
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
End Class
