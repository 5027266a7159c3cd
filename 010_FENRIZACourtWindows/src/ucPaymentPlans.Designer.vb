<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPaymentPlans
    Inherits DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Me.DisposeMyStuff()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPaymentPlans))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.scPaymentPlanUber = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.scPaymentPlanMain = New System.Windows.Forms.SplitContainer()
        Me.ugbCaseFees = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgCaseFee = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ugbParties2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlCases = New System.Windows.Forms.Panel()
        Me.lvCases = New System.Windows.Forms.ListView()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.mnuOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnSendToCollections = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUndoSendToCollections = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnChangeResponsibleParty = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddRemoveFees = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.pnlMain.SuspendLayout()
        CType(Me.scPaymentPlanUber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scPaymentPlanUber.Panel1.SuspendLayout()
        Me.scPaymentPlanUber.Panel2.SuspendLayout()
        Me.scPaymentPlanUber.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scPaymentPlanMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scPaymentPlanMain.Panel1.SuspendLayout()
        Me.scPaymentPlanMain.SuspendLayout()
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseFees.SuspendLayout()
        CType(Me.fgCaseFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbParties2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParties2.SuspendLayout()
        Me.pnlCases.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.scPaymentPlanUber)
        Me.pnlMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 25)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(728, 460)
        Me.pnlMain.TabIndex = 0
        '
        'scPaymentPlanUber
        '
        Me.scPaymentPlanUber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scPaymentPlanUber.Location = New System.Drawing.Point(0, 0)
        Me.scPaymentPlanUber.Name = "scPaymentPlanUber"
        Me.scPaymentPlanUber.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPaymentPlanUber.Panel1
        '
        Me.scPaymentPlanUber.Panel1.Controls.Add(Me.fg)
        '
        'scPaymentPlanUber.Panel2
        '
        Me.scPaymentPlanUber.Panel2.Controls.Add(Me.scPaymentPlanMain)
        Me.scPaymentPlanUber.Size = New System.Drawing.Size(728, 460)
        Me.scPaymentPlanUber.SplitterDistance = 68
        Me.scPaymentPlanUber.TabIndex = 1
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.Size = New System.Drawing.Size(728, 68)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'scPaymentPlanMain
        '
        Me.scPaymentPlanMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scPaymentPlanMain.Location = New System.Drawing.Point(0, 0)
        Me.scPaymentPlanMain.Name = "scPaymentPlanMain"
        '
        'scPaymentPlanMain.Panel1
        '
        Me.scPaymentPlanMain.Panel1.Controls.Add(Me.ugbCaseFees)
        Me.scPaymentPlanMain.Panel1.Controls.Add(Me.Splitter1)
        Me.scPaymentPlanMain.Panel1.Controls.Add(Me.ugbParties2)
        Me.scPaymentPlanMain.Panel1.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.scPaymentPlanMain.Size = New System.Drawing.Size(728, 388)
        Me.scPaymentPlanMain.SplitterDistance = 240
        Me.scPaymentPlanMain.SplitterWidth = 2
        Me.scPaymentPlanMain.TabIndex = 0
        '
        'ugbCaseFees
        '
        Me.ugbCaseFees.Controls.Add(Me.fgCaseFee)
        Me.ugbCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbCaseFees.HeaderAppearance = Appearance1
        Me.ugbCaseFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbCaseFees.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCaseFees.Location = New System.Drawing.Point(4, 203)
        Me.ugbCaseFees.Name = "ugbCaseFees"
        Me.ugbCaseFees.Size = New System.Drawing.Size(236, 185)
        Me.ugbCaseFees.TabIndex = 42
        Me.ugbCaseFees.Text = "CaseFees for Case# XXXXXXXX"
        Me.ugbCaseFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgCaseFee
        '
        Me.fgCaseFee.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCaseFee.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCaseFee.AutoResize = True
        Me.fgCaseFee.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseFee.ColumnInfo = resources.GetString("fgCaseFee.ColumnInfo")
        Me.fgCaseFee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseFee.ExtendLastCol = True
        Me.fgCaseFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseFee.Location = New System.Drawing.Point(3, 21)
        Me.fgCaseFee.Name = "fgCaseFee"
        Me.fgCaseFee.Rows.Count = 4
        Me.fgCaseFee.Rows.DefaultSize = 19
        Me.fgCaseFee.Rows.MinSize = 20
        Me.fgCaseFee.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseFee.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgCaseFee.Size = New System.Drawing.Size(230, 161)
        Me.fgCaseFee.StyleInfo = resources.GetString("fgCaseFee.StyleInfo")
        Me.fgCaseFee.TabIndex = 43
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(4, 200)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(236, 3)
        Me.Splitter1.TabIndex = 37
        Me.Splitter1.TabStop = False
        '
        'ugbParties2
        '
        Me.ugbParties2.Controls.Add(Me.pnlCases)
        Me.ugbParties2.Dock = System.Windows.Forms.DockStyle.Top
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Appearance2.Image = My.Resources.Resources.Folder_16
        Me.ugbParties2.HeaderAppearance = Appearance2
        Me.ugbParties2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbParties2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbParties2.Location = New System.Drawing.Point(4, 4)
        Me.ugbParties2.Name = "ugbParties2"
        Me.ugbParties2.Size = New System.Drawing.Size(236, 196)
        Me.ugbParties2.TabIndex = 36
        Me.ugbParties2.Text = "Cases"
        Me.ugbParties2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlCases
        '
        Me.pnlCases.Controls.Add(Me.lvCases)
        Me.pnlCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCases.Location = New System.Drawing.Point(3, 22)
        Me.pnlCases.Name = "pnlCases"
        Me.pnlCases.Size = New System.Drawing.Size(230, 171)
        Me.pnlCases.TabIndex = 0
        '
        'lvCases
        '
        Me.lvCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCases.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCases.FullRowSelect = True
        Me.lvCases.Location = New System.Drawing.Point(0, 0)
        Me.lvCases.MultiSelect = False
        Me.lvCases.Name = "lvCases"
        Me.lvCases.Size = New System.Drawing.Size(230, 171)
        Me.lvCases.TabIndex = 0
        Me.lvCases.UseCompatibleStateImageBehavior = False
        Me.lvCases.View = System.Windows.Forms.View.List
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.ToolStripDropDownButton1, Me.mnuPrint})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(728, 25)
        Me.utmMain.TabIndex = 5
        Me.utmMain.Text = "ToolStrip1"
        '
        'mnuOptions
        '
        Me.mnuOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSendToCollections, Me.btnUndoSendToCollections, Me.btnChangeResponsibleParty, Me.btnAddRemoveFees, Me.btnAddCase})
        Me.mnuOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(62, 22)
        Me.mnuOptions.Text = "Options"
        '
        'btnSendToCollections
        '
        Me.btnSendToCollections.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendToCollections.Name = "btnSendToCollections"
        Me.btnSendToCollections.Size = New System.Drawing.Size(211, 22)
        Me.btnSendToCollections.Text = "Send To Collections"
        Me.btnSendToCollections.ToolTipText = "Send To Collections"
        '
        'btnUndoSendToCollections
        '
        Me.btnUndoSendToCollections.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnUndoSendToCollections.Name = "btnUndoSendToCollections"
        Me.btnUndoSendToCollections.Size = New System.Drawing.Size(211, 22)
        Me.btnUndoSendToCollections.Text = "Recall From Collections"
        Me.btnUndoSendToCollections.ToolTipText = "Recall From Collections"
        '
        'btnChangeResponsibleParty
        '
        Me.btnChangeResponsibleParty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnChangeResponsibleParty.Name = "btnChangeResponsibleParty"
        Me.btnChangeResponsibleParty.Size = New System.Drawing.Size(211, 22)
        Me.btnChangeResponsibleParty.Text = "Change Responsible Party"
        Me.btnChangeResponsibleParty.ToolTipText = "Change Responsible Party"
        '
        'btnAddRemoveFees
        '
        Me.btnAddRemoveFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddRemoveFees.Name = "btnAddRemoveFees"
        Me.btnAddRemoveFees.Size = New System.Drawing.Size(211, 22)
        Me.btnAddRemoveFees.Text = "Add/Remove Fees"
        Me.btnAddRemoveFees.ToolTipText = "Add/Remove Fees"
        '
        'btnAddCase
        '
        Me.btnAddCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddCase.Name = "btnAddCase"
        Me.btnAddCase.Size = New System.Drawing.Size(211, 22)
        Me.btnAddCase.Text = "Add Case"
        Me.btnAddCase.ToolTipText = "Add Case"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(6, 25)
        '
        'mnuPrint
        '
        Me.mnuPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(45, 22)
        Me.mnuPrint.Text = "Print"
        '
        'ucPaymentPlans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucPaymentPlans"
        Me.Size = New System.Drawing.Size(728, 485)
        Me.pnlMain.ResumeLayout(False)
        Me.scPaymentPlanUber.Panel1.ResumeLayout(False)
        Me.scPaymentPlanUber.Panel2.ResumeLayout(False)
        CType(Me.scPaymentPlanUber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scPaymentPlanUber.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scPaymentPlanMain.Panel1.ResumeLayout(False)
        CType(Me.scPaymentPlanMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scPaymentPlanMain.ResumeLayout(False)
        CType(Me.ugbCaseFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseFees.ResumeLayout(False)
        CType(Me.fgCaseFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbParties2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParties2.ResumeLayout(False)
        Me.pnlCases.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents scPaymentPlanMain As System.Windows.Forms.SplitContainer
    Private WithEvents ugbParties2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlCases As System.Windows.Forms.Panel
    Private WithEvents ugbCaseFees As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lvCases As System.Windows.Forms.ListView
    Friend WithEvents scPaymentPlanUber As System.Windows.Forms.SplitContainer
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnSendToCollections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUndoSendToCollections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnChangeResponsibleParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddRemoveFees As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents fgCaseFee As C1.Win.C1FlexGrid.C1FlexGrid

End Class
