<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEditCaseChargeSequence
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
        Me.components = New System.ComponentModel.Container
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.fgChargePosition = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ttpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlButtons.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgChargePosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnMoveDown)
        Me.pnlButtons.Controls.Add(Me.btnMoveUp)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButtons.Location = New System.Drawing.Point(524, 0)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(91, 388)
        Me.pnlButtons.TabIndex = 1
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Location = New System.Drawing.Point(9, 72)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(75, 25)
        Me.btnMoveDown.TabIndex = 1
        Me.btnMoveDown.Text = "Move &Down"
        Me.ttpTips.SetToolTip(Me.btnMoveDown, "Move Selected Count Down (Ctrl+Down Arrow)")
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(9, 30)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveUp.TabIndex = 0
        Me.btnMoveUp.Text = "Move &Up"
        Me.ttpTips.SetToolTip(Me.btnMoveUp, "Move Count Up (Ctrl+Up Arrow)")
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fgChargePosition)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(524, 388)
        Me.pnlGrid.TabIndex = 2
        '
        'fgChargePosition
        '
        Me.fgChargePosition.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgChargePosition.AllowEditing = False
        Me.fgChargePosition.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgChargePosition.AutoGenerateColumns = False
        Me.fgChargePosition.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.fgChargePosition.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgChargePosition.ColumnInfo = "4,1,0,0,0,85,Columns:0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:41;Name:""TempChargeCount"";Caption:""Count"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:27;Name:""I" & _
            "nitialSequenceNumber"";Caption:""Seq."";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Name:""SummaryText"";Caption:""Statute"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgChargePosition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgChargePosition.ExtendLastCol = True
        Me.fgChargePosition.Location = New System.Drawing.Point(0, 0)
        Me.fgChargePosition.Name = "fgChargePosition"
        Me.fgChargePosition.Rows.DefaultSize = 17
        Me.fgChargePosition.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.fgChargePosition.Size = New System.Drawing.Size(524, 388)
        Me.fgChargePosition.TabIndex = 1
        '
        'ucEditCaseChargeSequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "ucEditCaseChargeSequence"
        Me.Size = New System.Drawing.Size(615, 388)
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgChargePosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents ttpTips As System.Windows.Forms.ToolTip
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents fgChargePosition As C1.Win.C1FlexGrid.C1FlexGrid
End Class
