<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNotes))
        Me.ucNotes_Fill_Panel = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlNote = New System.Windows.Forms.Panel()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnShareNote = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddAttachment = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnAddCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnViewAttachments = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPortrait = New System.Windows.Forms.ToolStripButton()
        Me.btnLandscape = New System.Windows.Forms.ToolStripButton()
        Me.ucNotes_Fill_Panel.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ucNotes_Fill_Panel
        '
        Me.ucNotes_Fill_Panel.Controls.Add(Me.SplitContainer1)
        Me.ucNotes_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucNotes_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucNotes_Fill_Panel.Location = New System.Drawing.Point(0, 49)
        Me.ucNotes_Fill_Panel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ucNotes_Fill_Panel.Name = "ucNotes_Fill_Panel"
        Me.ucNotes_Fill_Panel.Size = New System.Drawing.Size(1350, 824)
        Me.ucNotes_Fill_Panel.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.fg)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlNote)
        Me.SplitContainer1.Size = New System.Drawing.Size(1350, 824)
        Me.SplitContainer1.SplitterDistance = 631
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowFiltering = True
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 22
        Me.fg.Rows.MaxSize = 54
        Me.fg.Rows.MinSize = 18
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(631, 824)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 2
        '
        'pnlNote
        '
        Me.pnlNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNote.Location = New System.Drawing.Point(0, 0)
        Me.pnlNote.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlNote.Name = "pnlNote"
        Me.pnlNote.Size = New System.Drawing.Size(714, 824)
        Me.pnlNote.TabIndex = 0
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnShareNote, Me.ToolStripSeparator2, Me.mnuAddAttachment, Me.btnViewAttachments, Me.ToolStripSeparator1, Me.btnPortrait, Me.btnLandscape})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(1350, 39)
        Me.utmMain.TabIndex = 5
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAdd.Image = My.Resources.Resources.Push_Pin_and_Note_Add16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(98, 36)
        Me.btnAdd.Text = "Add Note"
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDelete.Image = My.Resources.Resources.Push_Pin_and_Note_Delete16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(114, 36)
        Me.btnDelete.Text = "Delete Note"
        '
        'btnShareNote
        '
        Me.btnShareNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnShareNote.Image = My.Resources.Resources.Portfolio_Up_16
        Me.btnShareNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShareNote.Name = "btnShareNote"
        Me.btnShareNote.Size = New System.Drawing.Size(107, 36)
        Me.btnShareNote.Text = "Share Note"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'mnuAddAttachment
        '
        Me.mnuAddAttachment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddCopy, Me.btnAddFile})
        Me.mnuAddAttachment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuAddAttachment.Image = My.Resources.Resources.Documents_16
        Me.mnuAddAttachment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAddAttachment.Name = "mnuAddAttachment"
        Me.mnuAddAttachment.Size = New System.Drawing.Size(152, 36)
        Me.mnuAddAttachment.Text = "Add Attachment"
        '
        'btnAddCopy
        '
        Me.btnAddCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAddCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddCopy.Name = "btnAddCopy"
        Me.btnAddCopy.Size = New System.Drawing.Size(234, 26)
        Me.btnAddCopy.Text = "Add Copied Image"
        Me.btnAddCopy.ToolTipText = "Add Copied Image From Dockets Tab"
        '
        'btnAddFile
        '
        Me.btnAddFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAddFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddFile.Name = "btnAddFile"
        Me.btnAddFile.Size = New System.Drawing.Size(234, 26)
        Me.btnAddFile.Text = "Add from File System"
        Me.btnAddFile.ToolTipText = "Add File System Image"
        '
        'btnViewAttachments
        '
        Me.btnViewAttachments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnViewAttachments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnViewAttachments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnViewAttachments.Name = "btnViewAttachments"
        Me.btnViewAttachments.Size = New System.Drawing.Size(132, 36)
        Me.btnViewAttachments.Text = "View Attachments"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btnPortrait
        '
        Me.btnPortrait.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPortrait.Image = My.Resources.Resources.Window_Split_Vertical16
        Me.btnPortrait.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPortrait.Name = "btnPortrait"
        Me.btnPortrait.Size = New System.Drawing.Size(152, 36)
        Me.btnPortrait.Text = "Vertical Split View"
        '
        'btnLandscape
        '
        Me.btnLandscape.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnLandscape.Image = My.Resources.Resources.Window_Split_Horizontal16
        Me.btnLandscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLandscape.Name = "btnLandscape"
        Me.btnLandscape.Size = New System.Drawing.Size(173, 36)
        Me.btnLandscape.Text = "Horizontal Split View"
        '
        'ucNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ucNotes_Fill_Panel)
        Me.Controls.Add(Me.utmMain)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucNotes"
        Me.Size = New System.Drawing.Size(1080, 698)
        Me.ucNotes_Fill_Panel.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ucNotes_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlNote As System.Windows.Forms.Panel
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPortrait As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLandscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuAddAttachment As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnAddCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewAttachments As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShareNote As System.Windows.Forms.ToolStripButton

End Class
