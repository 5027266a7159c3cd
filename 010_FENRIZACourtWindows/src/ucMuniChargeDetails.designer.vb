<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMuniChargeDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMuniChargeDetails))
        Me.qa2 = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.qa1 = New FENRIZA.Court.CourtControls.PTGQAGrid()
        CType(Me.qa2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qa1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'qa2
        '
        Me.qa2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qa2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qa2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qa2.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qa2.ColumnInfo = "2,1,0,0,0,95,Columns:0{Width:36;Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.qa2.ExtendLastCol = True
        Me.qa2.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qa2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qa2.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa2.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa2.Location = New System.Drawing.Point(408, 0)
        Me.qa2.Name = "qa2"
        Me.qa2.Rows.Count = 2
        Me.qa2.Rows.DefaultSize = 17
        Me.qa2.Rows.MinSize = 21
        Me.qa2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qa2.ShowCellLabels = True
        Me.qa2.ShowSort = False
        Me.qa2.Size = New System.Drawing.Size(373, 384)
        Me.qa2.StyleInfo = resources.GetString("qa2.StyleInfo")
        Me.qa2.TabIndex = 4
        Me.qa2.TemplateID = 0
        Me.qa2.TemplateKey = ""
        '
        'qa1
        '
        Me.qa1.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qa1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qa1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qa1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qa1.ColumnInfo = "2,1,0,0,0,95,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.qa1.ExtendLastCol = True
        Me.qa1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qa1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qa1.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa1.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa1.Location = New System.Drawing.Point(0, 0)
        Me.qa1.Name = "qa1"
        Me.qa1.Rows.Count = 2
        Me.qa1.Rows.DefaultSize = 17
        Me.qa1.Rows.MinSize = 21
        Me.qa1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qa1.ShowCellLabels = True
        Me.qa1.ShowSort = False
        Me.qa1.Size = New System.Drawing.Size(373, 384)
        Me.qa1.StyleInfo = resources.GetString("qa1.StyleInfo")
        Me.qa1.TabIndex = 3
        Me.qa1.TemplateID = 0
        Me.qa1.TemplateKey = ""
        '
        'ucMuniChargeDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.qa2)
        Me.Controls.Add(Me.qa1)
        MyBase.Name = "ucMuniChargeDetails"
        Me.Size = New System.Drawing.Size(823, 387)
        CType(Me.qa2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qa1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents qa2 As CourtControls.PTGQAGrid
    Friend WithEvents qa1 As CourtControls.PTGQAGrid

End Class
