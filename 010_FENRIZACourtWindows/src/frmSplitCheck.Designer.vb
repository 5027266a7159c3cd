<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplitCheck
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplitCheck))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlSplit = New System.Windows.Forms.Panel
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.pnlSplitGrid = New System.Windows.Forms.Panel
        Me.fgSplit = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlSplitHeader = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.btnAdd = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.pnlBase.SuspendLayout()
        Me.pnlSplit.SuspendLayout()
        Me.pnlSplitGrid.SuspendLayout()
        CType(Me.fgSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSplitHeader.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlSplit)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.pnlGrid)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 25)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(567, 554)
        Me.pnlBase.TabIndex = 0
        '
        'pnlSplit
        '
        Me.pnlSplit.Controls.Add(Me.Splitter2)
        Me.pnlSplit.Controls.Add(Me.pnlSplitGrid)
        Me.pnlSplit.Controls.Add(Me.pnlButtons)
        Me.pnlSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSplit.Location = New System.Drawing.Point(0, 150)
        Me.pnlSplit.Name = "pnlSplit"
        Me.pnlSplit.Size = New System.Drawing.Size(567, 404)
        Me.pnlSplit.TabIndex = 2
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.Silver
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 159)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(567, 5)
        Me.Splitter2.TabIndex = 8
        Me.Splitter2.TabStop = False
        '
        'pnlSplitGrid
        '
        Me.pnlSplitGrid.Controls.Add(Me.fgSplit)
        Me.pnlSplitGrid.Controls.Add(Me.pnlSplitHeader)
        Me.pnlSplitGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSplitGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlSplitGrid.Name = "pnlSplitGrid"
        Me.pnlSplitGrid.Size = New System.Drawing.Size(567, 159)
        Me.pnlSplitGrid.TabIndex = 7
        '
        'fgSplit
        '
        Me.fgSplit.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSplit.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgSplit.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSplit.BackColor = System.Drawing.Color.AliceBlue
        Me.fgSplit.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgSplit.ColumnInfo = resources.GetString("fgSplit.ColumnInfo")
        Me.fgSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSplit.ExtendLastCol = True
        Me.fgSplit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgSplit.Location = New System.Drawing.Point(0, 23)
        Me.fgSplit.Name = "fgSplit"
        Me.fgSplit.Rows.Count = 3
        Me.fgSplit.Rows.DefaultSize = 19
        Me.fgSplit.Rows.MinSize = 20
        Me.fgSplit.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgSplit.Size = New System.Drawing.Size(567, 136)
        Me.fgSplit.StyleInfo = resources.GetString("fgSplit.StyleInfo")
        Me.fgSplit.TabIndex = 6
        Me.fgSplit.Tree.Column = 0
        Me.fgSplit.Tree.Style = CType(15, C1.Win.C1FlexGrid.TreeStyleFlags)
        '
        'pnlSplitHeader
        '
        Me.pnlSplitHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlSplitHeader.Controls.Add(Me.Label1)
        Me.pnlSplitHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSplitHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlSplitHeader.Name = "pnlSplitHeader"
        Me.pnlSplitHeader.Size = New System.Drawing.Size(567, 23)
        Me.pnlSplitHeader.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Splits"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 371)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(567, 33)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(405, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(486, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 145)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(567, 5)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fg)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(567, 145)
        Me.pnlGrid.TabIndex = 0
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
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(567, 145)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        Me.fg.Tree.Column = 0
        Me.fg.Tree.Style = CType(15, C1.Win.C1FlexGrid.TreeStyleFlags)
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(567, 25)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAdd.Image = My.Resources.Resources.Add_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add Split"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDelete.Image = My.Resources.Resources.Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Split"
        '
        'frmSplitCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(567, 579)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tsMain)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Name = "frmSplitCheck"
        Me.Text = "Split Check"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSplit.ResumeLayout(False)
        Me.pnlSplitGrid.ResumeLayout(False)
        CType(Me.fgSplit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSplitHeader.ResumeLayout(False)
        Me.pnlSplitHeader.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSplit As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlSplitGrid As System.Windows.Forms.Panel
    Friend WithEvents fgSplit As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlSplitHeader As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
