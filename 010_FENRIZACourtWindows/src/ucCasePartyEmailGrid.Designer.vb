<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartyEmailGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartyEmailGrid))
        Me.fgEmail = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgEmail
        '
        Me.fgEmail.AllowAddNew = True
        Me.fgEmail.AllowDelete = True
        Me.fgEmail.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgEmail.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgEmail.ColumnInfo = resources.GetString("fgEmail.ColumnInfo")
        Me.fgEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEmail.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgEmail.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgEmail.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgEmail.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgEmail.Location = New System.Drawing.Point(0, 0)
        Me.fgEmail.Name = "fgEmail"
        Me.fgEmail.Rows.Count = 1
        Me.fgEmail.Rows.DefaultSize = 19
        Me.fgEmail.Rows.MinSize = 21
        Me.fgEmail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgEmail.ShowCursor = True
        Me.fgEmail.Size = New System.Drawing.Size(668, 150)
        Me.fgEmail.StyleInfo = resources.GetString("fgEmail.StyleInfo")
        Me.fgEmail.TabIndex = 4
        '
        'ucCasePartyEmailGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.fgEmail)
        Me.Name = "ucCasePartyEmailGrid"
        Me.Size = New System.Drawing.Size(668, 150)
        CType(Me.fgEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgEmail As C1.Win.C1FlexGrid.C1FlexGrid
End Class
