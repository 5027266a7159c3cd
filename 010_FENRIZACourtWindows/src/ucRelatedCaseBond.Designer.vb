<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRelatedCaseBond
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRelatedCaseBond))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.fgRelatedCaseBonds = New C1.Win.C1FlexGrid.C1FlexGrid()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.utmMain = New System.Windows.Forms.ToolStrip()
    Me.btnAddRelatedCaseBond = New System.Windows.Forms.ToolStripButton()
    Me.btnRemoveRelatedCaseBond = New System.Windows.Forms.ToolStripButton()
    Me.Panel1.SuspendLayout()
    CType(Me.fgRelatedCaseBonds, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.utmMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.fgRelatedCaseBonds)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(0, 26)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(621, 346)
    Me.Panel1.TabIndex = 0
    '
    'fgRelatedCaseBonds
    '
    Me.fgRelatedCaseBonds.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
    Me.fgRelatedCaseBonds.AllowEditing = False
    Me.fgRelatedCaseBonds.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
    Me.fgRelatedCaseBonds.ColumnInfo = "3,1,0,0,0,85,Columns:0{Width:1;Name:""RelatedCaseBondID"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:167;Name:""CaseNumber"";Caption:""Case " & _
        "Number"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:170;Name:""Charge"";Caption:""Charge"";}" & Global.Microsoft.VisualBasic.ChrW(9)
    Me.fgRelatedCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
    Me.fgRelatedCaseBonds.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
    Me.fgRelatedCaseBonds.ExtendLastCol = True
    Me.fgRelatedCaseBonds.Location = New System.Drawing.Point(0, 0)
    Me.fgRelatedCaseBonds.Name = "fgRelatedCaseBonds"
    Me.fgRelatedCaseBonds.Rows.Count = 1
    Me.fgRelatedCaseBonds.Rows.DefaultSize = 17
    Me.fgRelatedCaseBonds.Rows.MinSize = 20
    Me.fgRelatedCaseBonds.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
    Me.fgRelatedCaseBonds.Size = New System.Drawing.Size(621, 346)
    Me.fgRelatedCaseBonds.StyleInfo = resources.GetString("fgRelatedCaseBonds.StyleInfo")
    Me.fgRelatedCaseBonds.TabIndex = 2
    '
    'Panel2
    '
    Me.Panel2.Controls.Add(Me.utmMain)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel2.Location = New System.Drawing.Point(0, 0)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(621, 26)
    Me.Panel2.TabIndex = 3
    '
    'utmMain
    '
    Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddRelatedCaseBond, Me.btnRemoveRelatedCaseBond})
    Me.utmMain.Location = New System.Drawing.Point(0, 0)
    Me.utmMain.Name = "utmMain"
    Me.utmMain.Size = New System.Drawing.Size(621, 25)
    Me.utmMain.TabIndex = 6
    '
    'btnAddRelatedCaseBond
    '
    Me.btnAddRelatedCaseBond.AccessibleName = "U"
    Me.btnAddRelatedCaseBond.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnAddRelatedCaseBond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.btnAddRelatedCaseBond.Image = My.Resources.Resources.Add_16
    Me.btnAddRelatedCaseBond.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnAddRelatedCaseBond.Name = "btnAddRelatedCaseBond"
    Me.btnAddRelatedCaseBond.Size = New System.Drawing.Size(23, 22)
    Me.btnAddRelatedCaseBond.Text = "Add Related Case"
    '
    'btnRemoveRelatedCaseBond
    '
    Me.btnRemoveRelatedCaseBond.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnRemoveRelatedCaseBond.Image = My.Resources.Resources.Delete_16
    Me.btnRemoveRelatedCaseBond.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnRemoveRelatedCaseBond.Name = "btnRemoveRelatedCaseBond"
    Me.btnRemoveRelatedCaseBond.Size = New System.Drawing.Size(23, 22)
    Me.btnRemoveRelatedCaseBond.Text = "Remove Related Case"
    '
    'ucRelatedCaseBond
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.Panel2)
    Me.Name = "ucRelatedCaseBond"
    Me.Size = New System.Drawing.Size(621, 372)
    Me.Panel1.ResumeLayout(False)
    CType(Me.fgRelatedCaseBonds, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.utmMain.ResumeLayout(False)
    Me.utmMain.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents fgRelatedCaseBonds As C1.Win.C1FlexGrid.C1FlexGrid
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
  Friend WithEvents btnAddRelatedCaseBond As System.Windows.Forms.ToolStripButton
  Friend WithEvents btnRemoveRelatedCaseBond As System.Windows.Forms.ToolStripButton

End Class
