<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseAdditionalFields
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseAdditionalFields))
        Me.qaGrid = New FENRIZA.Court.CourtControls.PTGQAGrid
        CType(Me.qaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'qaGrid
        '
        Me.qaGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qaGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qaGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qaGrid.ColumnInfo = "2,1,0,0,0,95,Columns:0{Width:208;Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Capt" & _
            "ion:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.qaGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.qaGrid.ExtendLastCol = True
        Me.qaGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qaGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qaGrid.InitiallyShowReadOnlyFieldsAsEditable = True
        Me.qaGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.qaGrid.Location = New System.Drawing.Point(0, 0)
        Me.qaGrid.Name = "qaGrid"
        Me.qaGrid.Rows.Count = 2
        Me.qaGrid.Rows.DefaultSize = 17
        Me.qaGrid.Rows.MinSize = 21
        Me.qaGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qaGrid.ShowCellLabels = True
        Me.qaGrid.ShowFixedRow = True
        Me.qaGrid.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.qaGrid.Size = New System.Drawing.Size(441, 462)
        Me.qaGrid.StyleInfo = resources.GetString("qaGrid.StyleInfo")
        Me.qaGrid.TabIndex = 0
        Me.qaGrid.TemplateID = 0
        Me.qaGrid.TemplateKey = ""
        '
        'ucCaseAdditionalFields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.qaGrid)
        Me.Name = "ucCaseAdditionalFields"
        Me.Size = New System.Drawing.Size(441, 462)
        CType(Me.qaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents qaGrid As CourtControls.PTGQAGrid

End Class
