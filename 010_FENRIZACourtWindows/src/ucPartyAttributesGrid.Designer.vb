<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyAttributesGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartyAttributesGrid))
        Me.fgPartyAttributes = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgPartyAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgPartyAttributes
        '
        Me.fgPartyAttributes.AllowAddNew = True
        Me.fgPartyAttributes.AllowDelete = True
        Me.fgPartyAttributes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPartyAttributes.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPartyAttributes.ColumnInfo = "1,1,0,0,0,85,Columns:0{Width:28;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgPartyAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPartyAttributes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgPartyAttributes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgPartyAttributes.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgPartyAttributes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgPartyAttributes.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgPartyAttributes.Location = New System.Drawing.Point(0, 0)
        Me.fgPartyAttributes.Name = "fgPartyAttributes"
        Me.fgPartyAttributes.Rows.Count = 1
        Me.fgPartyAttributes.Rows.DefaultSize = 19
        Me.fgPartyAttributes.Rows.MinSize = 21
        Me.fgPartyAttributes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgPartyAttributes.ShowCursor = True
        Me.fgPartyAttributes.Size = New System.Drawing.Size(634, 150)
        Me.fgPartyAttributes.StyleInfo = resources.GetString("fgPartyAttributes.StyleInfo")
        Me.fgPartyAttributes.TabIndex = 4
        '
        'ucPartyAttributesGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fgPartyAttributes)
        Me.Name = "ucPartyAttributesGrid"
        Me.Size = New System.Drawing.Size(634, 150)
        CType(Me.fgPartyAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgPartyAttributes As C1.Win.C1FlexGrid.C1FlexGrid

End Class
