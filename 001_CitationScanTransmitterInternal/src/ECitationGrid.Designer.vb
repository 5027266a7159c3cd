<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ECitationGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ECitationGrid))
        Me.cg = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.cg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cg
        '
        Me.cg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.cg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.cg.ColumnInfo = resources.GetString("cg.ColumnInfo")
        Me.cg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cg.ExtendLastCol = True
        Me.cg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.cg.Location = New System.Drawing.Point(0, 0)
        Me.cg.Name = "cg"
        Me.cg.Rows.Count = 10
        Me.cg.Rows.DefaultSize = 17
        Me.cg.Rows.MinSize = 18
        Me.cg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.cg.Size = New System.Drawing.Size(637, 385)
        Me.cg.StyleInfo = resources.GetString("cg.StyleInfo")
        Me.cg.TabIndex = 0
        '
        'ECitationGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cg)
        Me.Name = "ECitationGrid"
        Me.Size = New System.Drawing.Size(637, 385)
        CType(Me.cg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cg As C1.Win.C1FlexGrid.C1FlexGrid

End Class
