<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucQuerySearch
    Inherits System.Windows.Forms.UserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucQuerySearch))
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SearchProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ultSearchWindow = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgQueries = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.splTopBottom = New System.Windows.Forms.Splitter()
        Me.ultSearchFields = New Infragistics.Win.Misc.UltraGroupBox()
        Me.QAQueryGrid = New FENRIZA.Court.CourtControls.FENRIZAQueryQA()
        Me.statusStrip1.SuspendLayout()
        CType(Me.ultSearchWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ultSearchWindow.SuspendLayout()
        CType(Me.fgQueries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ultSearchFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ultSearchFields.SuspendLayout()
        CType(Me.QAQueryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.SearchProgressBar1})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 498)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(723, 22)
        Me.statusStrip1.TabIndex = 0
        Me.statusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(606, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Select a Query"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SearchProgressBar1
        '
        Me.SearchProgressBar1.Name = "SearchProgressBar1"
        Me.SearchProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ultSearchWindow
        '
        Me.ultSearchWindow.Controls.Add(Me.fgQueries)
        Me.ultSearchWindow.Dock = System.Windows.Forms.DockStyle.Left
        Me.ultSearchWindow.Location = New System.Drawing.Point(0, 0)
        Me.ultSearchWindow.Name = "ultSearchWindow"
        Me.ultSearchWindow.Size = New System.Drawing.Size(262, 498)
        Me.ultSearchWindow.TabIndex = 1
        Me.ultSearchWindow.Text = "Select &Query"
        '
        'fgQueries
        '
        Me.fgQueries.AllowEditing = False
        Me.fgQueries.AutoGenerateColumns = False
        Me.fgQueries.ColumnInfo = "2,1,0,0,0,85,Columns:0{Width:24;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Query Name"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fgQueries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgQueries.ExtendLastCol = True
        Me.fgQueries.Location = New System.Drawing.Point(3, 16)
        Me.fgQueries.Name = "fgQueries"
        Me.fgQueries.Rows.DefaultSize = 17
        Me.fgQueries.Size = New System.Drawing.Size(256, 479)
        Me.fgQueries.TabIndex = 0
        '
        'splTopBottom
        '
        Me.splTopBottom.Location = New System.Drawing.Point(262, 0)
        Me.splTopBottom.Name = "splTopBottom"
        Me.splTopBottom.Size = New System.Drawing.Size(3, 498)
        Me.splTopBottom.TabIndex = 2
        Me.splTopBottom.TabStop = False
        '
        'ultSearchFields
        '
        Me.ultSearchFields.Controls.Add(Me.QAQueryGrid)
        Me.ultSearchFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ultSearchFields.Location = New System.Drawing.Point(265, 0)
        Me.ultSearchFields.Name = "ultSearchFields"
        Me.ultSearchFields.Size = New System.Drawing.Size(458, 498)
        Me.ultSearchFields.TabIndex = 3
        Me.ultSearchFields.Text = "Search Fields:"
        '
        'QAQueryGrid
        '
        Me.QAQueryGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.QAQueryGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.QAQueryGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.QAQueryGrid.ColumnInfo = "2,1,0,0,0,85,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.QAQueryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QAQueryGrid.ExtendLastCol = True
        Me.QAQueryGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.QAQueryGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.QAQueryGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.QAQueryGrid.Location = New System.Drawing.Point(3, 16)
        Me.QAQueryGrid.Name = "QAQueryGrid"
        Me.QAQueryGrid.Query = Nothing
        Me.QAQueryGrid.Rows.Count = 2
        Me.QAQueryGrid.Rows.DefaultSize = 17
        Me.QAQueryGrid.Rows.MinSize = 21
        Me.QAQueryGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.QAQueryGrid.ShowCellLabels = True
        Me.QAQueryGrid.ShowSort = False
        Me.QAQueryGrid.Size = New System.Drawing.Size(452, 479)
        Me.QAQueryGrid.StyleInfo = resources.GetString("QAQueryGrid.StyleInfo")
        Me.QAQueryGrid.TabIndex = 0
        '
        'ucQuerySearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ultSearchFields)
        Me.Controls.Add(Me.splTopBottom)
        Me.Controls.Add(Me.ultSearchWindow)
        Me.Controls.Add(Me.statusStrip1)
        Me.Name = "ucQuerySearch"
        Me.Size = New System.Drawing.Size(723, 520)
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        CType(Me.ultSearchWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ultSearchWindow.ResumeLayout(False)
        CType(Me.fgQueries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ultSearchFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ultSearchFields.ResumeLayout(False)
        CType(Me.QAQueryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SearchProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ultSearchWindow As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgQueries As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents splTopBottom As System.Windows.Forms.Splitter
    Friend WithEvents ultSearchFields As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents QAQueryGrid As FENRIZA.Court.CourtControls.FENRIZAQueryQA

End Class
