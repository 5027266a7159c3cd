<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseTasks
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseTasks))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.scCaseTasks = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.splHideComplete = New System.Windows.Forms.Splitter()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnHideComplete = New System.Windows.Forms.ToolStripButton()
        Me.pnlMain.SuspendLayout()
        Me.scCaseTasks.Panel1.SuspendLayout()
        Me.scCaseTasks.Panel2.SuspendLayout()
        Me.scCaseTasks.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.scCaseTasks)
        Me.pnlMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 25)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(836, 422)
        Me.pnlMain.TabIndex = 0
        '
        'scCaseTasks
        '
        Me.scCaseTasks.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.scCaseTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scCaseTasks.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scCaseTasks.Location = New System.Drawing.Point(0, 0)
        Me.scCaseTasks.Name = "scCaseTasks"
        Me.scCaseTasks.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scCaseTasks.Panel1
        '
        Me.scCaseTasks.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scCaseTasks.Panel1.Controls.Add(Me.Panel1)
        Me.scCaseTasks.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'scCaseTasks.Panel2
        '
        Me.scCaseTasks.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scCaseTasks.Panel2.Controls.Add(Me.Panel2)
        Me.scCaseTasks.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.scCaseTasks.Size = New System.Drawing.Size(836, 422)
        Me.scCaseTasks.SplitterDistance = 182
        Me.scCaseTasks.SplitterWidth = 2
        Me.scCaseTasks.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.fg)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(834, 180)
        Me.Panel1.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 18
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.Size = New System.Drawing.Size(834, 180)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel2.Size = New System.Drawing.Size(834, 236)
        Me.Panel2.TabIndex = 0
        '
        'splHideComplete
        '
        Me.splHideComplete.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.splHideComplete.Location = New System.Drawing.Point(0, 446)
        Me.splHideComplete.Name = "splHideComplete"
        Me.splHideComplete.Size = New System.Drawing.Size(836, 1)
        Me.splHideComplete.TabIndex = 10
        Me.splHideComplete.TabStop = False
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnHideComplete})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(836, 25)
        Me.utmMain.TabIndex = 15
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAdd.Image = My.Resources.Resources.TaskAdd_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add Task"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDelete.Image = My.Resources.Resources.TaskDelete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Task"
        '
        'btnHideComplete
        '
        Me.btnHideComplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnHideComplete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHideComplete.Name = "btnHideComplete"
        Me.btnHideComplete.Size = New System.Drawing.Size(91, 22)
        Me.btnHideComplete.Text = "Hide Complete"
        '
        'ucCaseTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.splHideComplete)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCaseTasks"
        Me.Size = New System.Drawing.Size(836, 447)
        Me.pnlMain.ResumeLayout(False)
        Me.scCaseTasks.Panel1.ResumeLayout(False)
        Me.scCaseTasks.Panel2.ResumeLayout(False)
        Me.scCaseTasks.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents scCaseTasks As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents splHideComplete As System.Windows.Forms.Splitter
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHideComplete As System.Windows.Forms.ToolStripButton
End Class
