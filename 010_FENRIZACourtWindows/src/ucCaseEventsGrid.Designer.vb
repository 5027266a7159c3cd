<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseEventsGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseEventsGrid))
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.fgCaseEvents = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAddSpecialEvent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Print = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEditParticipants = New System.Windows.Forms.ToolStripButton()
        Me.btnRecorder = New System.Windows.Forms.ToolStripButton()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgCaseEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.lblLine)
        Me.pnlGrid.Controls.Add(Me.fgCaseEvents)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 25)
        Me.pnlGrid.Name = "pnlGrid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlGrid, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlGrid, "")
        Me.pnlGrid.Size = New System.Drawing.Size(775, 116)
        Me.pnlGrid.TabIndex = 0
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Name = "lblLine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLine, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLine, "")
        Me.lblLine.Size = New System.Drawing.Size(775, 1)
        Me.lblLine.TabIndex = 1
        '
        'fgCaseEvents
        '
        Me.fgCaseEvents.AutoGenerateColumns = False
        Me.fgCaseEvents.AutoResize = True
        Me.fgCaseEvents.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseEvents.ColumnInfo = resources.GetString("fgCaseEvents.ColumnInfo")
        Me.fgCaseEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseEvents.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgCaseEvents.ExtendLastCol = True
        Me.fgCaseEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseEvents.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseEvents.Name = "fgCaseEvents"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCaseEvents, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCaseEvents, "")
        Me.fgCaseEvents.Rows.Count = 2
        Me.fgCaseEvents.Rows.DefaultSize = 19
        Me.fgCaseEvents.Rows.MinSize = 20
        Me.fgCaseEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseEvents.Size = New System.Drawing.Size(775, 116)
        Me.fgCaseEvents.StyleInfo = resources.GetString("fgCaseEvents.StyleInfo")
        Me.fgCaseEvents.TabIndex = 0
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.ToolStripSeparator1, Me.btnAddSpecialEvent, Me.ToolStripSeparator2, Me.Print, Me.ToolStripSeparator3, Me.btnEditParticipants, Me.btnRecorder})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmMain, Nothing)
        Me.utmMain.Size = New System.Drawing.Size(775, 25)
        Me.utmMain.TabIndex = 1
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleName = "btnAdd"
        Me.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.Image = My.Resources.Resources.Calendar_Events_Add_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add"
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleName = "btnDelete"
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = My.Resources.Resources.Calendar_Events_Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddSpecialEvent
        '
        Me.btnAddSpecialEvent.AccessibleName = "btnAddSpecialEvent"
        Me.btnAddSpecialEvent.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAddSpecialEvent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddSpecialEvent.Image = My.Resources.Resources.Calendar2EventsConfiguration_16
        Me.btnAddSpecialEvent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddSpecialEvent.Name = "btnAddSpecialEvent"
        Me.btnAddSpecialEvent.Size = New System.Drawing.Size(23, 22)
        Me.btnAddSpecialEvent.Text = "Add Special Event"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'Print
        '
        Me.Print.AccessibleName = "Print"
        Me.Print.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Print.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(45, 22)
        Me.Print.Text = "Print"
        Me.Print.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnEditParticipants
        '
        Me.btnEditParticipants.AccessibleName = "btnEditParticipants"
        Me.btnEditParticipants.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnEditParticipants.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditParticipants.Image = My.Resources.Resources.User_Group_Business_16
        Me.btnEditParticipants.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditParticipants.Name = "btnEditParticipants"
        Me.btnEditParticipants.Size = New System.Drawing.Size(23, 22)
        Me.btnEditParticipants.Text = "Edit Participants"
        '
        'btnRecorder
        '
        Me.btnRecorder.AccessibleName = "btnRecorder"
        Me.btnRecorder.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRecorder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRecorder.Image = My.Resources.Resources.Actions_media_record_icon
        Me.btnRecorder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRecorder.Name = "btnRecorder"
        Me.btnRecorder.Size = New System.Drawing.Size(23, 22)
        Me.btnRecorder.Text = "Recorder"
        '
        'ucCaseEventsGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCaseEventsGrid"
        Me.Size = New System.Drawing.Size(775, 141)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgCaseEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents fgCaseEvents As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAddSpecialEvent As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Print As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEditParticipants As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRecorder As System.Windows.Forms.ToolStripButton
End Class
