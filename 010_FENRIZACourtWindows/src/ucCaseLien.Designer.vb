<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseLien
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseLien))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlBase_Fill_Panel = New System.Windows.Forms.Panel()
        Me.scMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlPanel1Base = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlPanel2Base = New System.Windows.Forms.Panel()
        Me.fgFee = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnEdit = New System.Windows.Forms.ToolStripButton()
        Me.btnCreatePaymentPlan = New System.Windows.Forms.ToolStripButton()
        Me.btnVacate = New System.Windows.Forms.ToolStripButton()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlBase.SuspendLayout()
        Me.pnlBase_Fill_Panel.SuspendLayout()
        Me.scMainHorizontal.Panel1.SuspendLayout()
        Me.scMainHorizontal.Panel2.SuspendLayout()
        Me.scMainHorizontal.SuspendLayout()
        Me.pnlPanel1Base.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPanel2Base.SuspendLayout()
        CType(Me.fgFee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.pnlBase_Fill_Panel)
        Me.pnlBase.Controls.Add(Me.utmMain)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 34)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(896, 457)
        Me.pnlBase.TabIndex = 0
        '
        'pnlBase_Fill_Panel
        '
        Me.pnlBase_Fill_Panel.Controls.Add(Me.scMainHorizontal)
        Me.pnlBase_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlBase_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.pnlBase_Fill_Panel.Name = "pnlBase_Fill_Panel"
        Me.pnlBase_Fill_Panel.Size = New System.Drawing.Size(896, 432)
        Me.pnlBase_Fill_Panel.TabIndex = 0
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
        Me.scMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlPanel1Base)
        Me.scMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scMainHorizontal.Panel2
        '
        Me.scMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.scMainHorizontal.Panel2.Controls.Add(Me.pnlPanel2Base)
        Me.scMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scMainHorizontal.Size = New System.Drawing.Size(896, 432)
        Me.scMainHorizontal.SplitterDistance = 186
        Me.scMainHorizontal.TabIndex = 0
        '
        'pnlPanel1Base
        '
        Me.pnlPanel1Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlPanel1Base.Controls.Add(Me.fg)
        Me.pnlPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel1Base.Location = New System.Drawing.Point(0, 0)
        Me.pnlPanel1Base.Name = "pnlPanel1Base"
        Me.pnlPanel1Base.Size = New System.Drawing.Size(896, 185)
        Me.pnlPanel1Base.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.Size = New System.Drawing.Size(896, 185)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'pnlPanel2Base
        '
        Me.pnlPanel2Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlPanel2Base.Controls.Add(Me.fgFee)
        Me.pnlPanel2Base.Controls.Add(Me.Panel1)
        Me.pnlPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel2Base.Location = New System.Drawing.Point(0, 1)
        Me.pnlPanel2Base.Name = "pnlPanel2Base"
        Me.pnlPanel2Base.Size = New System.Drawing.Size(896, 241)
        Me.pnlPanel2Base.TabIndex = 1
        '
        'fgFee
        '
        Me.fgFee.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgFee.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgFee.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgFee.ColumnInfo = resources.GetString("fgFee.ColumnInfo")
        Me.fgFee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFee.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgFee.ExtendLastCol = True
        Me.fgFee.Location = New System.Drawing.Point(0, 32)
        Me.fgFee.Name = "fgFee"
        Me.fgFee.Rows.Count = 3
        Me.fgFee.Rows.DefaultSize = 17
        Me.fgFee.Rows.MinSize = 20
        Me.fgFee.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgFee.ShowCursor = True
        Me.fgFee.Size = New System.Drawing.Size(896, 209)
        Me.fgFee.StyleInfo = resources.GetString("fgFee.StyleInfo")
        Me.fgFee.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(896, 32)
        Me.Panel1.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Fees"
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnEdit, Me.btnCreatePaymentPlan, Me.btnVacate})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(896, 25)
        Me.utmMain.TabIndex = 5
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnAdd.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add Judgment"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Judgment"
        '
        'btnEdit
        '
        Me.btnEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEdit.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Edit_16
        Me.btnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(23, 22)
        Me.btnEdit.Text = "Edit"
        '
        'btnCreatePaymentPlan
        '
        Me.btnCreatePaymentPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCreatePaymentPlan.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.AddCharge_16
        Me.btnCreatePaymentPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCreatePaymentPlan.Name = "btnCreatePaymentPlan"
        Me.btnCreatePaymentPlan.Size = New System.Drawing.Size(23, 22)
        Me.btnCreatePaymentPlan.Text = "Create Payment Plan"
        '
        'btnVacate
        '
        Me.btnVacate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVacate.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Rotate_90_16
        Me.btnVacate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVacate.Name = "btnVacate"
        Me.btnVacate.Size = New System.Drawing.Size(23, 22)
        Me.btnVacate.Text = "Vacate"
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(291, 7)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(99, 17)
        Me.lblCaseNumber.TabIndex = 1
        Me.lblCaseNumber.Text = "10000003CF"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lien Judgments"
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.lblCaseNumber)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(1, 1)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(896, 33)
        Me.pnlTop.TabIndex = 2
        '
        'ucCaseLien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.pnlTop)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Name = "ucCaseLien"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(898, 492)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlBase_Fill_Panel.ResumeLayout(False)
        Me.scMainHorizontal.Panel1.ResumeLayout(False)
        Me.scMainHorizontal.Panel2.ResumeLayout(False)
        Me.scMainHorizontal.ResumeLayout(False)
        Me.pnlPanel1Base.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPanel2Base.ResumeLayout(False)
        CType(Me.fgFee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlBase_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents scMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlPanel1Base As System.Windows.Forms.Panel
    Friend WithEvents pnlPanel2Base As System.Windows.Forms.Panel
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgFee As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As Label
    Friend WithEvents utmMain As ToolStrip
    Friend WithEvents btnAdd As ToolStripButton
    Friend WithEvents btnDelete As ToolStripButton
    Friend WithEvents btnEdit As ToolStripButton
    Friend WithEvents btnCreatePaymentPlan As ToolStripButton
    Friend WithEvents btnVacate As ToolStripButton
    Friend WithEvents pnlTop As Panel
    Friend WithEvents Panel1 As Panel

End Class
