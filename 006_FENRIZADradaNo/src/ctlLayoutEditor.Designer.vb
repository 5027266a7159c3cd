<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLayoutEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.LayoutColumnChooser = New Infragistics.Win.UltraWinGrid.UltraGridColumnChooser
        Me.LayoutGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.SplitterBetweenGridandColumnProperties = New System.Windows.Forms.Splitter
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.Splitter1 = New System.Windows.Forms.Splitter
        CType(Me.LayoutGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutColumnChooser
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.LayoutColumnChooser.DisplayLayout.Appearance = Appearance1
        Me.LayoutColumnChooser.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.LayoutColumnChooser.DisplayLayout.MaxColScrollRegions = 1
        Me.LayoutColumnChooser.DisplayLayout.MaxRowScrollRegions = 1
        Me.LayoutColumnChooser.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.LayoutColumnChooser.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        Me.LayoutColumnChooser.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None
        Me.LayoutColumnChooser.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None
        Me.LayoutColumnChooser.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.LayoutColumnChooser.DisplayLayout.Override.CellPadding = 2
        Me.LayoutColumnChooser.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never
        Me.LayoutColumnChooser.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        Me.LayoutColumnChooser.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.LayoutColumnChooser.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.LayoutColumnChooser.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
        Me.LayoutColumnChooser.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.LayoutColumnChooser.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.LayoutColumnChooser.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.LayoutColumnChooser.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.LayoutColumnChooser.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.LayoutColumnChooser.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.LayoutColumnChooser.Dock = System.Windows.Forms.DockStyle.Left
        Me.LayoutColumnChooser.Location = New System.Drawing.Point(0, 0)
        Me.LayoutColumnChooser.Name = "LayoutColumnChooser"
        Me.LayoutColumnChooser.Size = New System.Drawing.Size(163, 497)
        Me.LayoutColumnChooser.SourceGrid = Me.LayoutGrid
        Me.LayoutColumnChooser.TabIndex = 100
        Me.LayoutColumnChooser.Text = "UltraGridColumnChooser1"
        '
        'LayoutGrid
        '
        Appearance.BackColor = System.Drawing.Color.White
        Me.LayoutGrid.DisplayLayout.Appearance = Appearance
        Me.LayoutGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.LayoutGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.LayoutGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.LayoutGrid.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.[True]
        Me.LayoutGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutGrid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutGrid.Location = New System.Drawing.Point(166, 0)
        Me.LayoutGrid.Name = "LayoutGrid"
        Me.LayoutGrid.Size = New System.Drawing.Size(355, 497)
        Me.LayoutGrid.TabIndex = 105
        '
        'SplitterBetweenGridandColumnProperties
        '
        Me.SplitterBetweenGridandColumnProperties.Location = New System.Drawing.Point(163, 0)
        Me.SplitterBetweenGridandColumnProperties.Name = "SplitterBetweenGridandColumnProperties"
        Me.SplitterBetweenGridandColumnProperties.Size = New System.Drawing.Size(3, 497)
        Me.SplitterBetweenGridandColumnProperties.TabIndex = 102
        Me.SplitterBetweenGridandColumnProperties.TabStop = False
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PropertyGrid1.Location = New System.Drawing.Point(525, 0)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(213, 497)
        Me.PropertyGrid1.TabIndex = 103
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(521, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 497)
        Me.Splitter1.TabIndex = 104
        Me.Splitter1.TabStop = False
        '
        'ctlLayoutEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutGrid)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Controls.Add(Me.SplitterBetweenGridandColumnProperties)
        Me.Controls.Add(Me.LayoutColumnChooser)
        Me.Name = "ctlLayoutEditor"
        Me.Size = New System.Drawing.Size(738, 497)
        CType(Me.LayoutGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutColumnChooser As Infragistics.Win.UltraWinGrid.UltraGridColumnChooser
    Friend WithEvents SplitterBetweenGridandColumnProperties As System.Windows.Forms.Splitter
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Protected WithEvents LayoutGrid As Infragistics.Win.UltraWinGrid.UltraGrid

End Class
