Imports FENRIZA.DradaNo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNewCaseQAGrid
    Inherits FENRIZABaseSingleUC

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNewCaseQAGrid))
        Me.qaNewCase = New FENRIZA.Court.CourtControls.PTGQAGrid
        CType(Me.qaNewCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'qaNewCase
        '
        Me.qaNewCase.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qaNewCase.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qaNewCase.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qaNewCase.ColumnInfo = "2,1,0,0,0,95,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answe" & _
            "r"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.qaNewCase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.qaNewCase.ExtendLastCol = True
        Me.qaNewCase.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qaNewCase.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qaNewCase.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qaNewCase.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qaNewCase.Location = New System.Drawing.Point(0, 0)
        Me.qaNewCase.Name = "qaNewCase"
        Me.qaNewCase.Rows.Count = 2
        Me.qaNewCase.Rows.DefaultSize = 17
        Me.qaNewCase.Rows.MinSize = 21
        Me.qaNewCase.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qaNewCase.ShowCellLabels = True
        Me.qaNewCase.ShowSort = False
        Me.qaNewCase.Size = New System.Drawing.Size(290, 196)
        Me.qaNewCase.StyleInfo = resources.GetString("qaNewCase.StyleInfo")
        Me.qaNewCase.TabIndex = 0
        Me.qaNewCase.TemplateID = 0
        Me.qaNewCase.TemplateKey = ""
        '
        'ucNewCaseQAGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.qaNewCase)
        Me.Name = "ucNewCaseQAGrid"
        Me.Size = New System.Drawing.Size(290, 196)
        CType(Me.qaNewCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents qaNewCase As FENRIZA.Court.CourtControls.PTGQAGrid

End Class
