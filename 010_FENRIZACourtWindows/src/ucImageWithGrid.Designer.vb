<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucImageWithGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucImageWithGrid))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.fgDocsGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.fgDocsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.fgDocsGrid)
        Me.SplitContainer1.Size = New System.Drawing.Size(951, 677)
        Me.SplitContainer1.SplitterDistance = 237
        Me.SplitContainer1.TabIndex = 7
        '
        'fgDocsGrid
        '
        Me.fgDocsGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDocsGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDocsGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDocsGrid.BackColor = System.Drawing.Color.AliceBlue
        Me.fgDocsGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDocsGrid.ColumnInfo = resources.GetString("fgDocsGrid.ColumnInfo")
        Me.fgDocsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDocsGrid.ExtendLastCol = True
        Me.fgDocsGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgDocsGrid.Location = New System.Drawing.Point(0, 0)
        Me.fgDocsGrid.Name = "fgDocsGrid"
        Me.fgDocsGrid.Rows.Count = 1
        Me.fgDocsGrid.Rows.DefaultSize = 19
        Me.fgDocsGrid.Rows.MinSize = 20
        Me.fgDocsGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDocsGrid.Size = New System.Drawing.Size(237, 677)
        Me.fgDocsGrid.StyleInfo = resources.GetString("fgDocsGrid.StyleInfo")
        Me.fgDocsGrid.TabIndex = 8
        '
        'ucImageWithGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ucImageWithGrid"
        Me.Size = New System.Drawing.Size(951, 677)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fgDocsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents fgDocsGrid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
