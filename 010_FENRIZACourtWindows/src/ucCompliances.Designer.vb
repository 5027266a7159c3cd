<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCompliances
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCompliances))
        Me.fgCompliances = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.Add = New System.Windows.Forms.ToolStripButton()
        Me.Edit = New System.Windows.Forms.ToolStripButton()
        Me.Delete = New System.Windows.Forms.ToolStripButton()
        Me.ResendD6 = New System.Windows.Forms.ToolStripButton()
        Me.btnCalculate = New System.Windows.Forms.ToolStripButton()
        Me.Resort = New System.Windows.Forms.ToolStripButton()
        Me.cboCaseParties = New System.Windows.Forms.ComboBox()
        CType(Me.fgCompliances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgCompliances
        '
        Me.fgCompliances.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCompliances.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCompliances.ColumnInfo = resources.GetString("fgCompliances.ColumnInfo")
        Me.fgCompliances.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCompliances.ExtendLastCol = True
        Me.fgCompliances.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCompliances.Location = New System.Drawing.Point(0, 25)
        Me.fgCompliances.Name = "fgCompliances"
        Me.fgCompliances.Rows.Count = 5
        Me.fgCompliances.Rows.DefaultSize = 19
        Me.fgCompliances.Rows.MinSize = 20
        Me.fgCompliances.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCompliances.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgCompliances.Size = New System.Drawing.Size(758, 181)
        Me.fgCompliances.StyleInfo = resources.GetString("fgCompliances.StyleInfo")
        Me.fgCompliances.TabIndex = 2
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add, Me.Edit, Me.Delete, Me.ResendD6, Me.btnCalculate, Me.Resort})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(758, 25)
        Me.utmMain.TabIndex = 3
        Me.utmMain.Text = "ToolStrip1"
        '
        'Add
        '
        Me.Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Add.Image = My.Resources.Resources.Add_16
        Me.Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(23, 22)
        Me.Add.Text = "Add"
        Me.Add.ToolTipText = "Add"
        '
        'Edit
        '
        Me.Edit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Edit.Image = My.Resources.Resources.Edit_16
        Me.Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Edit.Name = "Edit"
        Me.Edit.Size = New System.Drawing.Size(23, 22)
        Me.Edit.Text = "Edit"
        '
        'Delete
        '
        Me.Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Delete.Image = My.Resources.Resources.Delete_16
        Me.Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(23, 22)
        Me.Delete.Text = "Delete"
        '
        'ResendD6
        '
        Me.ResendD6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ResendD6.Image = My.Resources.Resources.Symbol_Refresh_16
        Me.ResendD6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResendD6.Name = "ResendD6"
        Me.ResendD6.Size = New System.Drawing.Size(23, 22)
        Me.ResendD6.Text = "ResendD6"
        '
        'btnCalculate
        '
        Me.btnCalculate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCalculate.Image = My.Resources.Resources.Calendar_New_16
        Me.btnCalculate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(23, 22)
        Me.btnCalculate.Text = "Calculate Required By Date"
        Me.btnCalculate.ToolTipText = "Calculate Required By Date"
        '
        'Resort
        '
        Me.Resort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Resort.Image = My.Resources.Resources.ComplianceRefresh
        Me.Resort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Resort.Name = "Resort"
        Me.Resort.Size = New System.Drawing.Size(23, 22)
        Me.Resort.Text = "Resort"
        Me.Resort.ToolTipText = "Resort"
        '
        'cboCaseParties
        '
        Me.cboCaseParties.FormattingEnabled = True
        Me.cboCaseParties.Location = New System.Drawing.Point(17, 64)
        Me.cboCaseParties.Name = "cboCaseParties"
        Me.cboCaseParties.Size = New System.Drawing.Size(121, 21)
        Me.cboCaseParties.TabIndex = 4
        '
        'ucCompliances
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fgCompliances)
        Me.Controls.Add(Me.cboCaseParties)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCompliances"
        Me.Size = New System.Drawing.Size(758, 206)
        CType(Me.fgCompliances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgCompliances As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResendD6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCalculate As System.Windows.Forms.ToolStripButton
    Friend WithEvents Resort As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboCaseParties As System.Windows.Forms.ComboBox
End Class
