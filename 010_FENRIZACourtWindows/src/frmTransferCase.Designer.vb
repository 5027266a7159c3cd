<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferCase
    Inherits DradaNo.FENRIZAForm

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
        Dim Item1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Case Information", 0)
        Dim Item2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Parties", 0)
        Dim Item3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Charges", 0)
        Dim Item4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Dockets", 0)
        Dim Item5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Bonds", 0)
        Dim Item6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Warrants", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransferCase))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.cboCourtType = New System.Windows.Forms.ComboBox
        Me.cboJudge = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lvTransfer = New System.Windows.Forms.ListView
        Me.colItem = New System.Windows.Forms.ColumnHeader
        Me.images = New System.Windows.Forms.ImageList(Me.components)
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.chkCharges = New System.Windows.Forms.CheckBox
        Me.ugbCharges2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.chkDockets = New System.Windows.Forms.CheckBox
        Me.ugbDockets2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.lblCaseType = New System.Windows.Forms.Label
        Me.cboCaseType = New System.Windows.Forms.ComboBox
        Me.SuppressAutoDocketsCheckBox = New System.Windows.Forms.CheckBox
        Me.lblBranch = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbCharges2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbDockets2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDockets2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboCourtType
        '
        Me.cboCourtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourtType.FormattingEnabled = True
        Me.cboCourtType.Location = New System.Drawing.Point(80, 4)
        Me.cboCourtType.Name = "cboCourtType"
        Me.cboCourtType.Size = New System.Drawing.Size(123, 21)
        Me.cboCourtType.TabIndex = 0
        '
        'cboJudge
        '
        Me.cboJudge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJudge.FormattingEnabled = True
        Me.cboJudge.Location = New System.Drawing.Point(399, 4)
        Me.cboJudge.Name = "cboJudge"
        Me.cboJudge.Size = New System.Drawing.Size(195, 21)
        Me.cboJudge.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Court Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(354, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Judge:"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(438, 531)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(519, 531)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lvTransfer
        '
        Me.lvTransfer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem})
        Me.lvTransfer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvTransfer.GridLines = True
        Me.lvTransfer.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Item1.StateImageIndex = 0
        Me.lvTransfer.Items.AddRange(New System.Windows.Forms.ListViewItem() {Item1, Item2, Item3, Item4, Item5, Item6})
        Me.lvTransfer.LargeImageList = Me.images
        Me.lvTransfer.Location = New System.Drawing.Point(3, 22)
        Me.lvTransfer.MultiSelect = False
        Me.lvTransfer.Name = "lvTransfer"
        Me.lvTransfer.Size = New System.Drawing.Size(355, 123)
        Me.lvTransfer.SmallImageList = Me.images
        Me.lvTransfer.TabIndex = 6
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
        'fgCharges
        '
        Me.fgCharges.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCharges.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.Enabled = False
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.DefaultSize = 17
        Me.fgCharges.Size = New System.Drawing.Size(580, 138)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 9
        '
        'chkCharges
        '
        Me.chkCharges.AutoSize = True
        Me.chkCharges.Checked = True
        Me.chkCharges.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCharges.Location = New System.Drawing.Point(15, 4)
        Me.chkCharges.Name = "chkCharges"
        Me.chkCharges.Size = New System.Drawing.Size(15, 14)
        Me.chkCharges.TabIndex = 10
        Me.chkCharges.UseVisualStyleBackColor = True
        '
        'ugbCharges2
        '
        Me.ugbCharges2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbCharges2.Controls.Add(Me.Panel1)
        Me.ugbCharges2.Controls.Add(Me.chkCharges)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbCharges2.HeaderAppearance = Appearance1
        Me.ugbCharges2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.CustomSolid
        Me.ugbCharges2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopLeft
        Me.ugbCharges2.Location = New System.Drawing.Point(12, 50)
        Me.ugbCharges2.Name = "ugbCharges2"
        Me.ugbCharges2.Size = New System.Drawing.Size(586, 162)
        Me.ugbCharges2.TabIndex = 3
        Me.ugbCharges2.Text = "        Charges"
        Me.ugbCharges2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgCharges)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(580, 138)
        Me.Panel1.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.Panel2)
        Me.UltraGroupBox1.Controls.Add(Me.chkDockets)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance2
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.CustomSolid
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopLeft
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 218)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(586, 162)
        Me.UltraGroupBox1.TabIndex = 4
        Me.UltraGroupBox1.Text = "        Dockets"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgDockets)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(580, 138)
        Me.Panel2.TabIndex = 0
        '
        'fgDockets
        '
        Me.fgDockets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDockets.AutoGenerateColumns = False
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.Enabled = False
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Location = New System.Drawing.Point(0, 0)
        Me.fgDockets.Name = "fgDockets"
        Me.fgDockets.Rows.DefaultSize = 17
        Me.fgDockets.Size = New System.Drawing.Size(580, 138)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 9
        '
        'chkDockets
        '
        Me.chkDockets.AutoSize = True
        Me.chkDockets.Checked = True
        Me.chkDockets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDockets.Location = New System.Drawing.Point(15, 4)
        Me.chkDockets.Name = "chkDockets"
        Me.chkDockets.Size = New System.Drawing.Size(15, 14)
        Me.chkDockets.TabIndex = 10
        Me.chkDockets.UseVisualStyleBackColor = True
        '
        'ugbDockets2
        '
        Me.ugbDockets2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbDockets2.Controls.Add(Me.pb)
        Me.ugbDockets2.Controls.Add(Me.lvTransfer)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Appearance3.Image = My.Resources.Resources.Configuration_16
        Me.ugbDockets2.HeaderAppearance = Appearance3
        Me.ugbDockets2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.CustomSolid
        Me.ugbDockets2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopLeft
        Me.ugbDockets2.Location = New System.Drawing.Point(12, 386)
        Me.ugbDockets2.Name = "ugbDockets2"
        Me.ugbDockets2.Size = New System.Drawing.Size(361, 165)
        Me.ugbDockets2.TabIndex = 5
        Me.ugbDockets2.Text = "Progress"
        Me.ugbDockets2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.White
        Me.pb.Dock = System.Windows.Forms.DockStyle.Top
        Me.pb.ForeColor = System.Drawing.Color.LawnGreen
        Me.pb.Location = New System.Drawing.Point(3, 145)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(355, 18)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 8
        Me.pb.Value = 50
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Location = New System.Drawing.Point(209, 7)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(61, 13)
        Me.lblCaseType.TabIndex = 38
        Me.lblCaseType.Text = "Case Type:"
        Me.lblCaseType.Visible = False
        '
        'cboCaseType
        '
        Me.cboCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseType.FormattingEnabled = True
        Me.cboCaseType.Location = New System.Drawing.Point(276, 4)
        Me.cboCaseType.Name = "cboCaseType"
        Me.cboCaseType.Size = New System.Drawing.Size(72, 21)
        Me.cboCaseType.TabIndex = 1
        Me.cboCaseType.Visible = False
        '
        'SuppressAutoDocketsCheckBox
        '
        Me.SuppressAutoDocketsCheckBox.AutoSize = True
        Me.SuppressAutoDocketsCheckBox.Location = New System.Drawing.Point(456, 508)
        Me.SuppressAutoDocketsCheckBox.Name = "SuppressAutoDocketsCheckBox"
        Me.SuppressAutoDocketsCheckBox.Size = New System.Drawing.Size(138, 17)
        Me.SuppressAutoDocketsCheckBox.TabIndex = 39
        Me.SuppressAutoDocketsCheckBox.Text = "Suppress Auto-Dockets"
        Me.SuppressAutoDocketsCheckBox.UseVisualStyleBackColor = True
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(33, 30)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(41, 13)
        Me.lblBranch.TabIndex = 40
        Me.lblBranch.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(80, 27)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 21)
        Me.cboBranch.TabIndex = 41
        '
        'frmTransferCase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(610, 563)
        Me.Controls.Add(Me.cboBranch)
        Me.Controls.Add(Me.lblBranch)
        Me.Controls.Add(Me.SuppressAutoDocketsCheckBox)
        Me.Controls.Add(Me.lblCaseType)
        Me.Controls.Add(Me.cboCaseType)
        Me.Controls.Add(Me.ugbDockets2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.ugbCharges2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboJudge)
        Me.Controls.Add(Me.cboCourtType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTransferCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transfer Case"
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbCharges2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges2.ResumeLayout(False)
        Me.ugbCharges2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbDockets2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDockets2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCourtType As System.Windows.Forms.ComboBox
    Friend WithEvents cboJudge As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lvTransfer As System.Windows.Forms.ListView
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents images As System.Windows.Forms.ImageList
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkCharges As System.Windows.Forms.CheckBox
    Friend WithEvents ugbCharges2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkDockets As System.Windows.Forms.CheckBox
    Friend WithEvents ugbDockets2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents cboCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents SuppressAutoDocketsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
End Class
