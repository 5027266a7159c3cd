<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsolidateMultipleCase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"  ", "07010176CFMA", "STATE OF FLORIDA vs. SPEARS, BRITNEY"}, -1)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Parties", 0)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Charges", 0)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Dockets", 0)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Bonds", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsolidateMultipleCase))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ugbFromCases = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lv = New System.Windows.Forms.ListView
        Me.colColor = New System.Windows.Forms.ColumnHeader
        Me.colCaseNumber = New System.Windows.Forms.ColumnHeader
        Me.colCaseStyle = New System.Windows.Forms.ColumnHeader
        Me.ugbProgress = New Infragistics.Win.Misc.UltraGroupBox
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.lvTransfer = New System.Windows.Forms.ListView
        Me.colItem = New System.Windows.Forms.ColumnHeader
        Me.images = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCaseNumberValue = New System.Windows.Forms.Label
        Me.lblCaseNumber = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblTargetCaseStyle = New System.Windows.Forms.Label
        Me.lblTargetCaseNumber = New System.Windows.Forms.Label
        Me.frmConsolidateMultipleCase_Fill_Panel = New System.Windows.Forms.Panel
        Me.chkDisableAutoDockets = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.ugbFromCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbFromCases.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ugbProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbProgress.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.frmConsolidateMultipleCase_Fill_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ugbFromCases)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ugbProgress)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraGroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(756, 186)
        Me.SplitContainer1.SplitterDistance = 433
        Me.SplitContainer1.TabIndex = 0
        '
        'ugbFromCases
        '
        Me.ugbFromCases.Controls.Add(Me.Panel1)
        Me.ugbFromCases.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.Image = My.Resources.Resources.Folder_16
        Me.ugbFromCases.HeaderAppearance = Appearance1
        Me.ugbFromCases.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbFromCases.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.InBorder
        Me.ugbFromCases.Location = New System.Drawing.Point(0, 0)
        Me.ugbFromCases.Name = "ugbFromCases"
        Me.ugbFromCases.Size = New System.Drawing.Size(433, 186)
        Me.ugbFromCases.TabIndex = 38
        Me.ugbFromCases.Text = "Cases To Consolidate"
        Me.ugbFromCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(427, 161)
        Me.Panel1.TabIndex = 0
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colColor, Me.colCaseNumber, Me.colCaseStyle})
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.GridLines = True
        Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.lv.Location = New System.Drawing.Point(0, 0)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(427, 161)
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'colColor
        '
        Me.colColor.Text = " "
        Me.colColor.Width = 10
        '
        'colCaseNumber
        '
        Me.colCaseNumber.Width = 120
        '
        'colCaseStyle
        '
        Me.colCaseStyle.Width = 290
        '
        'ugbProgress
        '
        Me.ugbProgress.Controls.Add(Me.pb)
        Me.ugbProgress.Controls.Add(Me.lvTransfer)
        Me.ugbProgress.Controls.Add(Me.lblCaseNumberValue)
        Me.ugbProgress.Controls.Add(Me.lblCaseNumber)
        Me.ugbProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Appearance2.Image = My.Resources.Resources.Configuration_16
        Me.ugbProgress.HeaderAppearance = Appearance2
        Me.ugbProgress.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbProgress.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.InBorder
        Me.ugbProgress.Location = New System.Drawing.Point(0, 68)
        Me.ugbProgress.Name = "ugbProgress"
        Me.ugbProgress.Size = New System.Drawing.Size(319, 118)
        Me.ugbProgress.TabIndex = 37
        Me.ugbProgress.Text = "Progress"
        Me.ugbProgress.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        Me.ugbProgress.Visible = False
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.White
        Me.pb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb.ForeColor = System.Drawing.Color.LawnGreen
        Me.pb.Location = New System.Drawing.Point(3, 97)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(313, 18)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 8
        Me.pb.Value = 50
        '
        'lvTransfer
        '
        Me.lvTransfer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem})
        Me.lvTransfer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTransfer.GridLines = True
        Me.lvTransfer.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvTransfer.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5})
        Me.lvTransfer.LargeImageList = Me.images
        Me.lvTransfer.Location = New System.Drawing.Point(3, 22)
        Me.lvTransfer.MultiSelect = False
        Me.lvTransfer.Name = "lvTransfer"
        Me.lvTransfer.Size = New System.Drawing.Size(313, 93)
        Me.lvTransfer.SmallImageList = Me.images
        Me.lvTransfer.TabIndex = 11
        Me.lvTransfer.UseCompatibleStateImageBehavior = False
        Me.lvTransfer.View = System.Windows.Forms.View.Details
        '
        'colItem
        '
        Me.colItem.Text = "Item"
        Me.colItem.Width = 255
        '
        'images
        '
        Me.images.ImageStream = CType(resources.GetObject("images.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.images.TransparentColor = System.Drawing.Color.Transparent
        Me.images.Images.SetKeyName(0, "waiting.ico")
        Me.images.Images.SetKeyName(1, "transfer.ico")
        Me.images.Images.SetKeyName(2, "complete.ico")
        '
        'lblCaseNumberValue
        '
        Me.lblCaseNumberValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaseNumberValue.AutoSize = True
        Me.lblCaseNumberValue.BackColor = System.Drawing.Color.Transparent
        Me.lblCaseNumberValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumberValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCaseNumberValue.Location = New System.Drawing.Point(228, 4)
        Me.lblCaseNumberValue.Name = "lblCaseNumberValue"
        Me.lblCaseNumberValue.Size = New System.Drawing.Size(83, 13)
        Me.lblCaseNumberValue.TabIndex = 10
        Me.lblCaseNumberValue.Text = "07010176CFMA"
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCaseNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCaseNumber.Location = New System.Drawing.Point(180, 4)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(46, 13)
        Me.lblCaseNumber.TabIndex = 9
        Me.lblCaseNumber.Text = "Case #"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Panel2)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Appearance3.Image = My.Resources.Resources.Folder_16
        Me.UltraGroupBox1.HeaderAppearance = Appearance3
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.InBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(319, 68)
        Me.UltraGroupBox1.TabIndex = 39
        Me.UltraGroupBox1.Text = "Target Case"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblTargetCaseStyle)
        Me.Panel2.Controls.Add(Me.lblTargetCaseNumber)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(313, 43)
        Me.Panel2.TabIndex = 0
        '
        'lblTargetCaseStyle
        '
        Me.lblTargetCaseStyle.AutoEllipsis = True
        Me.lblTargetCaseStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetCaseStyle.Location = New System.Drawing.Point(8, 24)
        Me.lblTargetCaseStyle.Name = "lblTargetCaseStyle"
        Me.lblTargetCaseStyle.Size = New System.Drawing.Size(265, 13)
        Me.lblTargetCaseStyle.TabIndex = 1
        Me.lblTargetCaseStyle.Text = "Label1"
        '
        'lblTargetCaseNumber
        '
        Me.lblTargetCaseNumber.AutoSize = True
        Me.lblTargetCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetCaseNumber.Location = New System.Drawing.Point(8, 6)
        Me.lblTargetCaseNumber.Name = "lblTargetCaseNumber"
        Me.lblTargetCaseNumber.Size = New System.Drawing.Size(45, 13)
        Me.lblTargetCaseNumber.TabIndex = 0
        Me.lblTargetCaseNumber.Text = "Label1"
        '
        'frmConsolidateMultipleCase_Fill_Panel
        '
        Me.frmConsolidateMultipleCase_Fill_Panel.Controls.Add(Me.chkDisableAutoDockets)
        Me.frmConsolidateMultipleCase_Fill_Panel.Controls.Add(Me.btnCancel)
        Me.frmConsolidateMultipleCase_Fill_Panel.Controls.Add(Me.btnOk)
        Me.frmConsolidateMultipleCase_Fill_Panel.Controls.Add(Me.SplitContainer1)
        Me.frmConsolidateMultipleCase_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmConsolidateMultipleCase_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmConsolidateMultipleCase_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.frmConsolidateMultipleCase_Fill_Panel.Name = "frmConsolidateMultipleCase_Fill_Panel"
        Me.frmConsolidateMultipleCase_Fill_Panel.Padding = New System.Windows.Forms.Padding(4)
        Me.frmConsolidateMultipleCase_Fill_Panel.Size = New System.Drawing.Size(764, 234)
        Me.frmConsolidateMultipleCase_Fill_Panel.TabIndex = 0
        '
        'chkDisableAutoDockets
        '
        Me.chkDisableAutoDockets.AutoSize = True
        Me.chkDisableAutoDockets.Location = New System.Drawing.Point(369, 203)
        Me.chkDisableAutoDockets.Name = "chkDisableAutoDockets"
        Me.chkDisableAutoDockets.Size = New System.Drawing.Size(135, 17)
        Me.chkDisableAutoDockets.TabIndex = 3
        Me.chkDisableAutoDockets.Text = "Disable AutoDocketing"
        Me.chkDisableAutoDockets.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(677, 199)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(592, 199)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmConsolidateMultipleCase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(764, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.frmConsolidateMultipleCase_Fill_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmConsolidateMultipleCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Consolidate Multiple Cases"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.ugbFromCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbFromCases.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.ugbProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbProgress.ResumeLayout(False)
        Me.ugbProgress.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.frmConsolidateMultipleCase_Fill_Panel.ResumeLayout(False)
        Me.frmConsolidateMultipleCase_Fill_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents images As System.Windows.Forms.ImageList
    Friend WithEvents ugbFromCases As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ugbProgress As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblCaseNumberValue As System.Windows.Forms.Label
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents frmConsolidateMultipleCase_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lvTransfer As System.Windows.Forms.ListView
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents colCaseNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCaseStyle As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTargetCaseStyle As System.Windows.Forms.Label
    Friend WithEvents lblTargetCaseNumber As System.Windows.Forms.Label
    Friend WithEvents colColor As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkDisableAutoDockets As System.Windows.Forms.CheckBox

End Class
