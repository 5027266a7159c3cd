<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProcessActionGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProcessActionGrid))
        Me.ucProcessActionGrid_Fill_Panel = New System.Windows.Forms.Panel()
        Me.fgProcessAction = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.Add = New System.Windows.Forms.ToolStripButton()
        Me.Edit = New System.Windows.Forms.ToolStripButton()
        Me.Delete = New System.Windows.Forms.ToolStripButton()
        Me.assignPetition = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ucProcessActionGrid_Fill_Panel.SuspendLayout()
        CType(Me.fgProcessAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ucProcessActionGrid_Fill_Panel
        '
        Me.ucProcessActionGrid_Fill_Panel.Controls.Add(Me.fgProcessAction)
        Me.ucProcessActionGrid_Fill_Panel.Controls.Add(Me.utmMain)
        Me.ucProcessActionGrid_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucProcessActionGrid_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucProcessActionGrid_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.ucProcessActionGrid_Fill_Panel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ucProcessActionGrid_Fill_Panel.Name = "ucProcessActionGrid_Fill_Panel"
        Me.ucProcessActionGrid_Fill_Panel.Size = New System.Drawing.Size(961, 197)
        Me.ucProcessActionGrid_Fill_Panel.TabIndex = 0
        '
        'fgProcessAction
        '
        Me.fgProcessAction.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgProcessAction.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgProcessAction.ColumnInfo = resources.GetString("fgProcessAction.ColumnInfo")
        Me.fgProcessAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgProcessAction.ExtendLastCol = True
        Me.fgProcessAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgProcessAction.Location = New System.Drawing.Point(0, 27)
        Me.fgProcessAction.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fgProcessAction.Name = "fgProcessAction"
        Me.fgProcessAction.Rows.Count = 5
        Me.fgProcessAction.Rows.DefaultSize = 22
        Me.fgProcessAction.Rows.MinSize = 20
        Me.fgProcessAction.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgProcessAction.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgProcessAction.Size = New System.Drawing.Size(961, 170)
        Me.fgProcessAction.StyleInfo = resources.GetString("fgProcessAction.StyleInfo")
        Me.fgProcessAction.TabIndex = 3
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add, Me.Edit, Me.Delete, Me.assignPetition, Me.ToolStripSeparator1, Me.PrintMenu})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(961, 27)
        Me.utmMain.TabIndex = 4
        Me.utmMain.Text = "ToolStrip1"
        '
        'Add
        '
        Me.Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Add.Image = My.Resources.Resources.Add_16
        Me.Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(29, 24)
        Me.Add.Text = "Add"
        '
        'Edit
        '
        Me.Edit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Edit.Image = My.Resources.Resources.Edit_16
        Me.Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Edit.Name = "Edit"
        Me.Edit.Size = New System.Drawing.Size(29, 24)
        Me.Edit.Text = "Edit"
        '
        'Delete
        '
        Me.Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Delete.Image = My.Resources.Resources.Delete_16
        Me.Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(29, 24)
        Me.Delete.Text = "Delete"
        '
        'assignPetition
        '
        Me.assignPetition.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.assignPetition.Image = My.Resources.Resources.Portfolio_Check_16
        Me.assignPetition.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.assignPetition.Name = "assignPetition"
        Me.assignPetition.Size = New System.Drawing.Size(29, 24)
        Me.assignPetition.Text = "Assign Petition(s)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'PrintMenu
        '
        Me.PrintMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Print})
        Me.PrintMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.PrintMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintMenu.Name = "PrintMenu"
        Me.PrintMenu.Size = New System.Drawing.Size(53, 24)
        Me.PrintMenu.Text = "Print"
        '
        'Print
        '
        Me.Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Print.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(129, 26)
        Me.Print.Text = "Other"
        Me.Print.ToolTipText = "Reports"
        '
        'ucProcessActionGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ucProcessActionGrid_Fill_Panel)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucProcessActionGrid"
        Me.Size = New System.Drawing.Size(961, 197)
        Me.ucProcessActionGrid_Fill_Panel.ResumeLayout(False)
        Me.ucProcessActionGrid_Fill_Panel.PerformLayout()
        CType(Me.fgProcessAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucProcessActionGrid_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents fgProcessAction As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents assignPetition As System.Windows.Forms.ToolStripButton
End Class
