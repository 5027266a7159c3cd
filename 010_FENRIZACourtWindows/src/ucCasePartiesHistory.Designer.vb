<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCasePartiesHistory
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartiesHistory))
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.PartiesC1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.PartyCasesBusyIndicator = New FENRIZABusyIndicator()
        Me.PartyCasesUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
        Me.PartyCasesC1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.MainGridPagingTrackerControl = New FENRIZA.Court.CourtControls.GridPagingTrackerControl()
        Me.PartySplitContainer = New System.Windows.Forms.SplitContainer()
        Me.TransactionsC1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout
        CType(Me.PartiesC1FlexGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PartyCasesBusyIndicator.SuspendLayout
        CType(Me.PartyCasesUltraGroupBox,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PartyCasesUltraGroupBox.SuspendLayout
        CType(Me.PartyCasesC1FlexGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PartySplitContainer.Panel1.SuspendLayout()
        Me.PartySplitContainer.Panel2.SuspendLayout()
        Me.PartySplitContainer.SuspendLayout
        CType(Me.TransactionsC1FlexGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.PartiesC1FlexGrid)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.PartyCasesBusyIndicator)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1031, 551)
        Me.MainSplitContainer.SplitterDistance = 216
        Me.MainSplitContainer.TabIndex = 0
        '
        'PartiesC1FlexGrid
        '
        Me.PartiesC1FlexGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.PartiesC1FlexGrid.AllowEditing = false
        Me.PartiesC1FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.PartiesC1FlexGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.PartiesC1FlexGrid.AutoGenerateColumns = false
        Me.PartiesC1FlexGrid.BackColor = System.Drawing.Color.AliceBlue
        Me.PartiesC1FlexGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.PartiesC1FlexGrid.ColumnInfo = resources.GetString("PartiesC1FlexGrid.ColumnInfo")
        Me.PartiesC1FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartiesC1FlexGrid.ExtendLastCol = true
        Me.PartiesC1FlexGrid.Location = New System.Drawing.Point(0, 0)
        Me.PartiesC1FlexGrid.Name = "PartiesC1FlexGrid"
        Me.PartiesC1FlexGrid.Rows.Count = 1
        Me.PartiesC1FlexGrid.Rows.DefaultSize = 19
        Me.PartiesC1FlexGrid.Rows.MinSize = 1
        Me.PartiesC1FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.PartiesC1FlexGrid.Size = New System.Drawing.Size(212, 547)
        Me.PartiesC1FlexGrid.StyleInfo = resources.GetString("PartiesC1FlexGrid.StyleInfo")
        Me.PartiesC1FlexGrid.TabIndex = 0
        '
        'PartyCasesBusyIndicator
        '
        Me.PartyCasesBusyIndicator.BackColor = System.Drawing.Color.AliceBlue
        Me.PartyCasesBusyIndicator.Controls.Add(Me.PartyCasesUltraGroupBox)
        Me.PartyCasesBusyIndicator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartyCasesBusyIndicator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PartyCasesBusyIndicator.ForeColor = System.Drawing.Color.Black
        Me.PartyCasesBusyIndicator.IsBusy = false
        Me.PartyCasesBusyIndicator.Location = New System.Drawing.Point(0, 0)
        Me.PartyCasesBusyIndicator.Name = "PartyCasesBusyIndicator"
        Me.PartyCasesBusyIndicator.Size = New System.Drawing.Size(807, 547)
        Me.PartyCasesBusyIndicator.TabIndex = 0
        '
        'PartyCasesUltraGroupBox
        '
        Me.PartyCasesUltraGroupBox.Controls.Add(Me.PartySplitContainer)
        Me.PartyCasesUltraGroupBox.Controls.Add(Me.MainGridPagingTrackerControl)
        Me.PartyCasesUltraGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartyCasesUltraGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.PartyCasesUltraGroupBox.Name = "PartyCasesUltraGroupBox"
        Me.PartyCasesUltraGroupBox.Size = New System.Drawing.Size(807, 547)
        Me.PartyCasesUltraGroupBox.TabIndex = 1
        Me.PartyCasesUltraGroupBox.Text = "Party Cases"
        '
        'PartyCasesC1FlexGrid
        '
        Me.PartyCasesC1FlexGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.PartyCasesC1FlexGrid.AllowEditing = false
        Me.PartyCasesC1FlexGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.PartyCasesC1FlexGrid.AutoResize = true
        Me.PartyCasesC1FlexGrid.BackColor = System.Drawing.Color.AliceBlue
        Me.PartyCasesC1FlexGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.PartyCasesC1FlexGrid.ColumnInfo = "1,0,0,0,0,95,Columns:"
        Me.PartyCasesC1FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartyCasesC1FlexGrid.ExtendLastCol = true
        Me.PartyCasesC1FlexGrid.Location = New System.Drawing.Point(0, 0)
        Me.PartyCasesC1FlexGrid.Name = "PartyCasesC1FlexGrid"
        Me.PartyCasesC1FlexGrid.Rows.Count = 1
        Me.PartyCasesC1FlexGrid.Rows.DefaultSize = 19
        Me.PartyCasesC1FlexGrid.Rows.MinSize = 1
        Me.PartyCasesC1FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.PartyCasesC1FlexGrid.Size = New System.Drawing.Size(797, 344)
        Me.PartyCasesC1FlexGrid.StyleInfo = resources.GetString("PartyCasesC1FlexGrid.StyleInfo")
        Me.PartyCasesC1FlexGrid.TabIndex = 0
        '
        'MainGridPagingTrackerControl
        '
        Me.MainGridPagingTrackerControl.AutoSize = true
        Me.MainGridPagingTrackerControl.CurrentPage = 1
        Me.MainGridPagingTrackerControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainGridPagingTrackerControl.Location = New System.Drawing.Point(3, 16)
        Me.MainGridPagingTrackerControl.MaximumSize = New System.Drawing.Size(0, 30)
        Me.MainGridPagingTrackerControl.MaxItemsPerPage = 100
        Me.MainGridPagingTrackerControl.MaxPages = 1
        Me.MainGridPagingTrackerControl.MinimumSize = New System.Drawing.Size(790, 30)
        Me.MainGridPagingTrackerControl.Name = "MainGridPagingTrackerControl"
        Me.MainGridPagingTrackerControl.Size = New System.Drawing.Size(801, 30)
        Me.MainGridPagingTrackerControl.TabIndex = 1
        Me.MainGridPagingTrackerControl.TotalItems = 1
        '
        'PartySplitContainer
        '
        Me.PartySplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PartySplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartySplitContainer.Location = New System.Drawing.Point(3, 46)
        Me.PartySplitContainer.Name = "PartySplitContainer"
        Me.PartySplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'PartySplitContainer.Panel1
        '
        Me.PartySplitContainer.Panel1.Controls.Add(Me.PartyCasesC1FlexGrid)
        '
        'PartySplitContainer.Panel2
        '
        Me.PartySplitContainer.Panel2.Controls.Add(Me.TransactionsC1FlexGrid)
        Me.PartySplitContainer.Size = New System.Drawing.Size(801, 498)
        Me.PartySplitContainer.SplitterDistance = 348
        Me.PartySplitContainer.TabIndex = 2
        '
        'TransactionsC1FlexGrid
        '
        Me.TransactionsC1FlexGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.TransactionsC1FlexGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.TransactionsC1FlexGrid.AutoResize = true
        Me.TransactionsC1FlexGrid.ColumnInfo = resources.GetString("TransactionsC1FlexGrid.ColumnInfo")
        Me.TransactionsC1FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TransactionsC1FlexGrid.ExtendLastCol = true
        Me.TransactionsC1FlexGrid.Location = New System.Drawing.Point(0, 0)
        Me.TransactionsC1FlexGrid.Name = "TransactionsC1FlexGrid"
        Me.TransactionsC1FlexGrid.Rows.Count = 2
        Me.TransactionsC1FlexGrid.Rows.DefaultSize = 19
        Me.TransactionsC1FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.TransactionsC1FlexGrid.Size = New System.Drawing.Size(797, 142)
        Me.TransactionsC1FlexGrid.StyleInfo = resources.GetString("TransactionsC1FlexGrid.StyleInfo")
        Me.TransactionsC1FlexGrid.TabIndex = 0
        '
        'ucCasePartiesHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Name = "ucCasePartiesHistory"
        Me.Size = New System.Drawing.Size(1031, 551)
        Me.MainSplitContainer.Panel1.ResumeLayout(false)
        Me.MainSplitContainer.Panel2.ResumeLayout(false)
        Me.MainSplitContainer.ResumeLayout(false)
        CType(Me.PartiesC1FlexGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.PartyCasesBusyIndicator.ResumeLayout(false)
        Me.PartyCasesBusyIndicator.PerformLayout
        CType(Me.PartyCasesUltraGroupBox,System.ComponentModel.ISupportInitialize).EndInit
        Me.PartyCasesUltraGroupBox.ResumeLayout(false)
        Me.PartyCasesUltraGroupBox.PerformLayout
        CType(Me.PartyCasesC1FlexGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.PartySplitContainer.Panel1.ResumeLayout(false)
        Me.PartySplitContainer.Panel2.ResumeLayout(false)
        Me.PartySplitContainer.ResumeLayout(false)
        CType(Me.TransactionsC1FlexGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents PartiesC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PartyCasesUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents PartyCasesC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PartyCasesBusyIndicator As FENRIZABusyIndicator
    Friend WithEvents MainGridPagingTrackerControl As FENRIZA.Court.CourtControls.GridPagingTrackerControl
    Friend WithEvents PartySplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents TransactionsC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
