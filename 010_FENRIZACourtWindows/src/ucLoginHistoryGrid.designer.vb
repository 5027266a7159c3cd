<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucLoginHistoryGrid
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucLoginHistoryGrid))
        Me.fgLoginHistory = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgLoginHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgLoginHistory
        '
        Me.fgLoginHistory.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgLoginHistory.AllowEditing = False
        Me.fgLoginHistory.AutoGenerateColumns = False
        Me.fgLoginHistory.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgLoginHistory.ColumnInfo = resources.GetString("fgLoginHistory.ColumnInfo")
        Me.fgLoginHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgLoginHistory.ExtendLastCol = True
        Me.fgLoginHistory.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgLoginHistory.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgLoginHistory.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgLoginHistory.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgLoginHistory.Location = New System.Drawing.Point(0, 0)
        Me.fgLoginHistory.Name = "fgLoginHistory"
        Me.fgLoginHistory.Rows.Count = 1
        Me.fgLoginHistory.Rows.DefaultSize = 17
        Me.fgLoginHistory.Rows.MinSize = 21
        Me.fgLoginHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fgLoginHistory.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.fgLoginHistory.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgLoginHistory.Size = New System.Drawing.Size(621, 292)
        Me.fgLoginHistory.StyleInfo = resources.GetString("fgLoginHistory.StyleInfo")
        Me.fgLoginHistory.TabIndex = 5
        '
        'ucLoginHistoryGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fgLoginHistory)
        Me.Name = "ucLoginHistoryGrid"
        Me.Size = New System.Drawing.Size(621, 292)
        CType(Me.fgLoginHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgLoginHistory As C1.Win.C1FlexGrid.C1FlexGrid
End Class
