<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCitationQAGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCitationQAGrid))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.QAGrid = New FENRIZA.Court.CourtControls.PTGQAGrid
        Me.pnlBase.SuspendLayout()
        CType(Me.QAGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(383, 28)
        Me.pnlTop.TabIndex = 0
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.QAGrid)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(383, 271)
        Me.pnlBase.TabIndex = 1
        '
        'QAGrid
        '
        Me.QAGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.QAGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.QAGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.QAGrid.ColumnInfo = "2,1,0,0,0,85,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.QAGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QAGrid.ExtendLastCol = True
        Me.QAGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.QAGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
        Me.QAGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.QAGrid.Location = New System.Drawing.Point(0, 28)
        Me.QAGrid.Name = "QAGrid"
        Me.QAGrid.Rows.Count = 2
        Me.QAGrid.Rows.DefaultSize = 17
        Me.QAGrid.Rows.MinSize = 21
        Me.QAGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.QAGrid.ShowCellLabels = True
        Me.QAGrid.ShowSort = False
        Me.QAGrid.Size = New System.Drawing.Size(383, 243)
        Me.QAGrid.StyleInfo = resources.GetString("QAGrid.StyleInfo")
        Me.QAGrid.TabIndex = 1
        Me.QAGrid.TemplateID = 0
        Me.QAGrid.TemplateKey = ""
        '
        'ucCitationQAGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCitationQAGrid"
        Me.Size = New System.Drawing.Size(383, 271)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.QAGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents QAGrid As FENRIZA.Court.CourtControls.PTGQAGrid

End Class
