<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucLookup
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.pnlSearchControls = New System.Windows.Forms.Panel
        Me.pnlSearchButtons = New System.Windows.Forms.Panel
        Me.btnSearch = New System.Windows.Forms.Button
        Me.spltSearchFormToButton = New System.Windows.Forms.Splitter
        Me.sptSearchSplit = New System.Windows.Forms.Splitter
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.ug = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.splFiltertoGrid = New System.Windows.Forms.Splitter
        Me.tvwCategoryFilter = New System.Windows.Forms.TreeView
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsslCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlSearch.SuspendLayout()
        Me.pnlSearchButtons.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.ug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.pnlSearchControls)
        Me.pnlSearch.Controls.Add(Me.pnlSearchButtons)
        Me.pnlSearch.Controls.Add(Me.spltSearchFormToButton)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(626, 30)
        Me.pnlSearch.TabIndex = 0
        '
        'pnlSearchControls
        '
        Me.pnlSearchControls.AutoScroll = True
        Me.pnlSearchControls.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSearchControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSearchControls.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchControls.Name = "pnlSearchControls"
        Me.pnlSearchControls.Size = New System.Drawing.Size(540, 30)
        Me.pnlSearchControls.TabIndex = 0
        '
        'pnlSearchButtons
        '
        Me.pnlSearchButtons.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSearchButtons.Controls.Add(Me.btnSearch)
        Me.pnlSearchButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSearchButtons.Location = New System.Drawing.Point(540, 0)
        Me.pnlSearchButtons.Name = "pnlSearchButtons"
        Me.pnlSearchButtons.Size = New System.Drawing.Size(83, 30)
        Me.pnlSearchButtons.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(5, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.TabStop = False
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'spltSearchFormToButton
        '
        Me.spltSearchFormToButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.spltSearchFormToButton.Location = New System.Drawing.Point(623, 0)
        Me.spltSearchFormToButton.Name = "spltSearchFormToButton"
        Me.spltSearchFormToButton.Size = New System.Drawing.Size(3, 30)
        Me.spltSearchFormToButton.TabIndex = 1
        Me.spltSearchFormToButton.TabStop = False
        '
        'sptSearchSplit
        '
        Me.sptSearchSplit.Dock = System.Windows.Forms.DockStyle.Top
        Me.sptSearchSplit.Location = New System.Drawing.Point(0, 30)
        Me.sptSearchSplit.Name = "sptSearchSplit"
        Me.sptSearchSplit.Size = New System.Drawing.Size(626, 3)
        Me.sptSearchSplit.TabIndex = 1
        Me.sptSearchSplit.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.ug)
        Me.pnlBottom.Controls.Add(Me.splFiltertoGrid)
        Me.pnlBottom.Controls.Add(Me.tvwCategoryFilter)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 33)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(626, 377)
        Me.pnlBottom.TabIndex = 1
        '
        'ug
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.ug.DisplayLayout.Appearance = Appearance1
        Me.ug.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.ug.DisplayLayout.MaxColScrollRegions = 1
        Me.ug.DisplayLayout.MaxRowScrollRegions = 1
        Me.ug.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ug.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ug.DisplayLayout.Override.AllowMultiCellOperations = CType((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Copy Or Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders), Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)
        Me.ug.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[True]
        Me.ug.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ug.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ug.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ug.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Arial"
        Appearance3.FontData.SizeInPoints = 10.0!
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ug.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug.DisplayLayout.Override.RowSelectorAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ug.DisplayLayout.Override.SelectedRowAppearance = Appearance5
        Me.ug.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ug.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ug.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ug.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ug.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ug.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ug.Location = New System.Drawing.Point(155, 0)
        Me.ug.Name = "ug"
        Me.ug.Size = New System.Drawing.Size(471, 377)
        Me.ug.TabIndex = 11
        '
        'splFiltertoGrid
        '
        Me.splFiltertoGrid.Location = New System.Drawing.Point(152, 0)
        Me.splFiltertoGrid.Name = "splFiltertoGrid"
        Me.splFiltertoGrid.Size = New System.Drawing.Size(3, 377)
        Me.splFiltertoGrid.TabIndex = 10
        Me.splFiltertoGrid.TabStop = False
        '
        'tvwCategoryFilter
        '
        Me.tvwCategoryFilter.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvwCategoryFilter.Location = New System.Drawing.Point(0, 0)
        Me.tvwCategoryFilter.Name = "tvwCategoryFilter"
        Me.tvwCategoryFilter.Size = New System.Drawing.Size(152, 377)
        Me.tvwCategoryFilter.TabIndex = 9
        Me.tvwCategoryFilter.Visible = False
        '
        'statusStrip1
        '
        Me.statusStrip1.BackColor = System.Drawing.Color.AliceBlue
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslCount})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 410)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(626, 22)
        Me.statusStrip1.TabIndex = 0
        Me.statusStrip1.Text = "StatusStrip1"
        '
        'tsslCount
        '
        Me.tsslCount.Name = "tsslCount"
        Me.tsslCount.Size = New System.Drawing.Size(0, 17)
        '
        'ucLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.sptSearchSplit)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.statusStrip1)
        Me.Name = "ucLookup"
        Me.Size = New System.Drawing.Size(626, 432)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearchButtons.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.ug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents sptSearchSplit As System.Windows.Forms.Splitter
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlSearchButtons As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents spltSearchFormToButton As System.Windows.Forms.Splitter
    Friend WithEvents ug As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents splFiltertoGrid As System.Windows.Forms.Splitter
    Friend WithEvents tvwCategoryFilter As System.Windows.Forms.TreeView
    Friend WithEvents pnlSearchControls As System.Windows.Forms.Panel
    Friend WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslCount As System.Windows.Forms.ToolStripStatusLabel

End Class
