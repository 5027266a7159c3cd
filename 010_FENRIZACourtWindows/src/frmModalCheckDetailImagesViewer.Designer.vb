Partial Class frmModalCheckDetailImagesViewer
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModalCheckDetailImagesViewer))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.fgDocsGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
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
        Me.SplitContainer1.Size = New System.Drawing.Size(955, 696)
        Me.SplitContainer1.SplitterDistance = 239
        Me.SplitContainer1.TabIndex = 6
        '
        'fgDocsGrid
        '
        Me.fgDocsGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDocsGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDocsGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.[None]
        Me.fgDocsGrid.ColumnInfo = resources.GetString("fgDocsGrid.ColumnInfo")
        Me.fgDocsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDocsGrid.ExtendLastCol = True
        Me.fgDocsGrid.Location = New System.Drawing.Point(0, 0)
        Me.fgDocsGrid.Name = "fgDocsGrid"
        Me.fgDocsGrid.Rows.Count = 5
        Me.fgDocsGrid.Rows.DefaultSize = 17
        Me.fgDocsGrid.Rows.MinSize = 20
        Me.fgDocsGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDocsGrid.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgDocsGrid.Size = New System.Drawing.Size(239, 696)
        Me.fgDocsGrid.StyleInfo = resources.GetString("fgDocsGrid.StyleInfo")
        Me.fgDocsGrid.TabIndex = 7
        '
        'frmModalCheckDetailImagesViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(955, 696)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmModalCheckDetailImagesViewer"
        Me.Text = "Check Detail Images Viewer"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fgDocsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents fgDocsGrid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
