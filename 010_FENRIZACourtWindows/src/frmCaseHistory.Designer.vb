<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseHistory
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaseHistory))
        Me.fgHistory = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgHistory
        '
        Me.fgHistory.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgHistory.AllowEditing = False
        Me.fgHistory.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgHistory.AutoResize = True
        Me.fgHistory.ColumnInfo = "4,0,0,0,0,85,Columns:"
        Me.fgHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgHistory.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgHistory.ExtendLastCol = True
        Me.fgHistory.Location = New System.Drawing.Point(0, 0)
        Me.fgHistory.Name = "fgHistory"
        Me.fgHistory.Rows.Count = 2
        Me.fgHistory.Rows.DefaultSize = 17
        Me.fgHistory.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgHistory.Size = New System.Drawing.Size(551, 303)
        Me.fgHistory.StyleInfo = resources.GetString("fgHistory.StyleInfo")
        Me.fgHistory.TabIndex = 0
        '
        'frmCaseHistory
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(551, 303)
        Me.Controls.Add(Me.fgHistory)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCaseHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Case History"
        CType(Me.fgHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgHistory As C1.Win.C1FlexGrid.C1FlexGrid
End Class
