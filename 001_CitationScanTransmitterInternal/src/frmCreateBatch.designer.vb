<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateBatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateBatch))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.spMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.splitTopAgyAndOff = New System.Windows.Forms.SplitContainer()
        Me.pnlTopBase = New System.Windows.Forms.Panel()
        Me.ugbAgency = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgAgency = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlOfficer = New System.Windows.Forms.Panel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.fgOfficer = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlBottomBase = New System.Windows.Forms.Panel()
        Me.ugbBranch = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fgBranch = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.chkIgnoreCheckDigit = New System.Windows.Forms.CheckBox()
        Me.chkECitation = New System.Windows.Forms.CheckBox()
        Me.lblOfficer = New System.Windows.Forms.Label()
        Me.lblSelectOfficerLabel = New System.Windows.Forms.Label()
        Me.chkDuplex = New System.Windows.Forms.CheckBox()
        Me.chkValidate = New System.Windows.Forms.CheckBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.lblselectecdbranchlabel = New System.Windows.Forms.Label()
        Me.lblselectedagencylabel = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        CType(Me.spMainHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spMainHorizontal.Panel1.SuspendLayout()
        Me.spMainHorizontal.Panel2.SuspendLayout()
        Me.spMainHorizontal.SuspendLayout()
        CType(Me.splitTopAgyAndOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitTopAgyAndOff.Panel1.SuspendLayout()
        Me.splitTopAgyAndOff.Panel2.SuspendLayout()
        Me.splitTopAgyAndOff.SuspendLayout()
        Me.pnlTopBase.SuspendLayout()
        CType(Me.ugbAgency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAgency.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgAgency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOfficer.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.fgOfficer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottomBase.SuspendLayout()
        CType(Me.ugbBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBranch.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.spMainHorizontal)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(579, 544)
        Me.pnlBase.TabIndex = 0
        '
        'spMainHorizontal
        '
        Me.spMainHorizontal.BackColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.spMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMainHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.spMainHorizontal.Name = "spMainHorizontal"
        Me.spMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMainHorizontal.Panel1
        '
        Me.spMainHorizontal.Panel1.Controls.Add(Me.splitTopAgyAndOff)
        Me.spMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 0)
        '
        'spMainHorizontal.Panel2
        '
        Me.spMainHorizontal.Panel2.Controls.Add(Me.pnlBottomBase)
        Me.spMainHorizontal.Panel2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.spMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.spMainHorizontal.Size = New System.Drawing.Size(579, 448)
        Me.spMainHorizontal.SplitterDistance = 293
        Me.spMainHorizontal.SplitterWidth = 2
        Me.spMainHorizontal.TabIndex = 0
        '
        'splitTopAgyAndOff
        '
        Me.splitTopAgyAndOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitTopAgyAndOff.Location = New System.Drawing.Point(2, 2)
        Me.splitTopAgyAndOff.Name = "splitTopAgyAndOff"
        Me.splitTopAgyAndOff.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitTopAgyAndOff.Panel1
        '
        Me.splitTopAgyAndOff.Panel1.Controls.Add(Me.pnlTopBase)
        '
        'splitTopAgyAndOff.Panel2
        '
        Me.splitTopAgyAndOff.Panel2.Controls.Add(Me.pnlOfficer)
        Me.splitTopAgyAndOff.Size = New System.Drawing.Size(575, 291)
        Me.splitTopAgyAndOff.SplitterDistance = 141
        Me.splitTopAgyAndOff.TabIndex = 1
        '
        'pnlTopBase
        '
        Me.pnlTopBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlTopBase.Controls.Add(Me.ugbAgency)
        Me.pnlTopBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopBase.Name = "pnlTopBase"
        Me.pnlTopBase.Size = New System.Drawing.Size(575, 141)
        Me.pnlTopBase.TabIndex = 0
        '
        'ugbAgency
        '
        Me.ugbAgency.Controls.Add(Me.Panel1)
        Me.ugbAgency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbAgency.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbAgency.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAgency.Location = New System.Drawing.Point(0, 0)
        Me.ugbAgency.Name = "ugbAgency"
        Me.ugbAgency.Size = New System.Drawing.Size(575, 141)
        Me.ugbAgency.TabIndex = 6
        Me.ugbAgency.Text = "Select Agency"
        Me.ugbAgency.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Visual2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgAgency)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(569, 118)
        Me.Panel1.TabIndex = 1
        '
        'fgAgency
        '
        Me.fgAgency.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgAgency.AllowFiltering = True
        Me.fgAgency.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgAgency.ColumnInfo = resources.GetString("fgAgency.ColumnInfo")
        Me.fgAgency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgAgency.ExtendLastCol = True
        Me.fgAgency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgAgency.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgAgency.Location = New System.Drawing.Point(0, 0)
        Me.fgAgency.Name = "fgAgency"
        Me.fgAgency.Rows.Count = 5
        Me.fgAgency.Rows.DefaultSize = 19
        Me.fgAgency.Rows.MinSize = 18
        Me.fgAgency.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgAgency.Size = New System.Drawing.Size(569, 118)
        Me.fgAgency.StyleInfo = resources.GetString("fgAgency.StyleInfo")
        Me.fgAgency.TabIndex = 2
        '
        'pnlOfficer
        '
        Me.pnlOfficer.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlOfficer.Controls.Add(Me.UltraGroupBox1)
        Me.pnlOfficer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOfficer.Location = New System.Drawing.Point(0, 0)
        Me.pnlOfficer.Name = "pnlOfficer"
        Me.pnlOfficer.Size = New System.Drawing.Size(575, 146)
        Me.pnlOfficer.TabIndex = 2
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Panel4)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(575, 146)
        Me.UltraGroupBox1.TabIndex = 6
        Me.UltraGroupBox1.Text = "Select Officer"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Visual2003
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.fgOfficer)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 20)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(569, 123)
        Me.Panel4.TabIndex = 1
        '
        'fgOfficer
        '
        Me.fgOfficer.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgOfficer.AllowFiltering = True
        Me.fgOfficer.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgOfficer.ColumnInfo = resources.GetString("fgOfficer.ColumnInfo")
        Me.fgOfficer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgOfficer.ExtendLastCol = True
        Me.fgOfficer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgOfficer.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgOfficer.Location = New System.Drawing.Point(0, 0)
        Me.fgOfficer.Name = "fgOfficer"
        Me.fgOfficer.Rows.Count = 5
        Me.fgOfficer.Rows.DefaultSize = 19
        Me.fgOfficer.Rows.MinSize = 18
        Me.fgOfficer.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgOfficer.Size = New System.Drawing.Size(569, 123)
        Me.fgOfficer.StyleInfo = resources.GetString("fgOfficer.StyleInfo")
        Me.fgOfficer.TabIndex = 2
        '
        'pnlBottomBase
        '
        Me.pnlBottomBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottomBase.Controls.Add(Me.ugbBranch)
        Me.pnlBottomBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottomBase.Location = New System.Drawing.Point(2, 0)
        Me.pnlBottomBase.Name = "pnlBottomBase"
        Me.pnlBottomBase.Size = New System.Drawing.Size(575, 151)
        Me.pnlBottomBase.TabIndex = 0
        '
        'ugbBranch
        '
        Me.ugbBranch.Controls.Add(Me.Panel2)
        Me.ugbBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbBranch.HeaderAppearance = Appearance1
        Me.ugbBranch.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbBranch.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbBranch.Location = New System.Drawing.Point(0, 0)
        Me.ugbBranch.Name = "ugbBranch"
        Me.ugbBranch.Size = New System.Drawing.Size(575, 151)
        Me.ugbBranch.TabIndex = 7
        Me.ugbBranch.Text = "Select Branch"
        Me.ugbBranch.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Visual2003
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgBranch)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(569, 127)
        Me.Panel2.TabIndex = 1
        '
        'fgBranch
        '
        Me.fgBranch.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgBranch.AllowFiltering = True
        Me.fgBranch.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgBranch.ColumnInfo = resources.GetString("fgBranch.ColumnInfo")
        Me.fgBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgBranch.ExtendLastCol = True
        Me.fgBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgBranch.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgBranch.Location = New System.Drawing.Point(0, 0)
        Me.fgBranch.Name = "fgBranch"
        Me.fgBranch.Rows.Count = 5
        Me.fgBranch.Rows.DefaultSize = 19
        Me.fgBranch.Rows.MinSize = 18
        Me.fgBranch.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgBranch.Size = New System.Drawing.Size(569, 127)
        Me.fgBranch.StyleInfo = resources.GetString("fgBranch.StyleInfo")
        Me.fgBranch.TabIndex = 3
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.chkIgnoreCheckDigit)
        Me.pnlButtons.Controls.Add(Me.chkECitation)
        Me.pnlButtons.Controls.Add(Me.lblOfficer)
        Me.pnlButtons.Controls.Add(Me.lblSelectOfficerLabel)
        Me.pnlButtons.Controls.Add(Me.chkDuplex)
        Me.pnlButtons.Controls.Add(Me.chkValidate)
        Me.pnlButtons.Controls.Add(Me.lblBranch)
        Me.pnlButtons.Controls.Add(Me.lblAgency)
        Me.pnlButtons.Controls.Add(Me.lblselectecdbranchlabel)
        Me.pnlButtons.Controls.Add(Me.lblselectedagencylabel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 448)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(579, 96)
        Me.pnlButtons.TabIndex = 1
        '
        'chkIgnoreCheckDigit
        '
        Me.chkIgnoreCheckDigit.AutoSize = True
        Me.chkIgnoreCheckDigit.Location = New System.Drawing.Point(15, 30)
        Me.chkIgnoreCheckDigit.Name = "chkIgnoreCheckDigit"
        Me.chkIgnoreCheckDigit.Size = New System.Drawing.Size(114, 17)
        Me.chkIgnoreCheckDigit.TabIndex = 11
        Me.chkIgnoreCheckDigit.Text = "Ignore Check Digit"
        Me.chkIgnoreCheckDigit.UseVisualStyleBackColor = True
        '
        'chkECitation
        '
        Me.chkECitation.AutoSize = True
        Me.chkECitation.Location = New System.Drawing.Point(343, 12)
        Me.chkECitation.Name = "chkECitation"
        Me.chkECitation.Size = New System.Drawing.Size(71, 17)
        Me.chkECitation.TabIndex = 10
        Me.chkECitation.Text = "E-Citation"
        Me.chkECitation.UseVisualStyleBackColor = True
        '
        'lblOfficer
        '
        Me.lblOfficer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOfficer.AutoSize = True
        Me.lblOfficer.Location = New System.Drawing.Point(347, 78)
        Me.lblOfficer.Name = "lblOfficer"
        Me.lblOfficer.Size = New System.Drawing.Size(0, 13)
        Me.lblOfficer.TabIndex = 9
        '
        'lblSelectOfficerLabel
        '
        Me.lblSelectOfficerLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSelectOfficerLabel.AutoSize = True
        Me.lblSelectOfficerLabel.Location = New System.Drawing.Point(341, 60)
        Me.lblSelectOfficerLabel.Name = "lblSelectOfficerLabel"
        Me.lblSelectOfficerLabel.Size = New System.Drawing.Size(83, 13)
        Me.lblSelectOfficerLabel.TabIndex = 8
        Me.lblSelectOfficerLabel.Text = "Selected Officer"
        '
        'chkDuplex
        '
        Me.chkDuplex.AutoSize = True
        Me.chkDuplex.Location = New System.Drawing.Point(229, 12)
        Me.chkDuplex.Name = "chkDuplex"
        Me.chkDuplex.Size = New System.Drawing.Size(87, 17)
        Me.chkDuplex.TabIndex = 7
        Me.chkDuplex.Text = "Scan Duplex"
        Me.chkDuplex.UseVisualStyleBackColor = True
        '
        'chkValidate
        '
        Me.chkValidate.AutoSize = True
        Me.chkValidate.Checked = True
        Me.chkValidate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkValidate.Location = New System.Drawing.Point(15, 8)
        Me.chkValidate.Name = "chkValidate"
        Me.chkValidate.Size = New System.Drawing.Size(147, 17)
        Me.chkValidate.TabIndex = 6
        Me.chkValidate.Text = "Validate Citation Numbers"
        Me.chkValidate.UseVisualStyleBackColor = True
        '
        'lblBranch
        '
        Me.lblBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(226, 78)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(0, 13)
        Me.lblBranch.TabIndex = 5
        '
        'lblAgency
        '
        Me.lblAgency.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Location = New System.Drawing.Point(12, 78)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(0, 13)
        Me.lblAgency.TabIndex = 4
        '
        'lblselectecdbranchlabel
        '
        Me.lblselectecdbranchlabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblselectecdbranchlabel.AutoSize = True
        Me.lblselectecdbranchlabel.Location = New System.Drawing.Point(226, 60)
        Me.lblselectecdbranchlabel.Name = "lblselectecdbranchlabel"
        Me.lblselectecdbranchlabel.Size = New System.Drawing.Size(86, 13)
        Me.lblselectecdbranchlabel.TabIndex = 3
        Me.lblselectecdbranchlabel.Text = "Selected Branch"
        '
        'lblselectedagencylabel
        '
        Me.lblselectedagencylabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblselectedagencylabel.AutoSize = True
        Me.lblselectedagencylabel.Location = New System.Drawing.Point(12, 60)
        Me.lblselectedagencylabel.Name = "lblselectedagencylabel"
        Me.lblselectedagencylabel.Size = New System.Drawing.Size(88, 13)
        Me.lblselectedagencylabel.TabIndex = 2
        Me.lblselectedagencylabel.Text = "Selected Agency"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(418, 34)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(499, 34)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmCreateBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(579, 544)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmCreateBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Batch"
        Me.pnlBase.ResumeLayout(False)
        Me.spMainHorizontal.Panel1.ResumeLayout(False)
        Me.spMainHorizontal.Panel2.ResumeLayout(False)
        CType(Me.spMainHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMainHorizontal.ResumeLayout(False)
        Me.splitTopAgyAndOff.Panel1.ResumeLayout(False)
        Me.splitTopAgyAndOff.Panel2.ResumeLayout(False)
        CType(Me.splitTopAgyAndOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitTopAgyAndOff.ResumeLayout(False)
        Me.pnlTopBase.ResumeLayout(False)
        CType(Me.ugbAgency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAgency.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgAgency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOfficer.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.fgOfficer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottomBase.ResumeLayout(False)
        CType(Me.ugbBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBranch.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As Panel
    Friend WithEvents spMainHorizontal As SplitContainer
    Friend WithEvents pnlButtons As Panel
    Friend WithEvents pnlTopBase As Panel
    Friend WithEvents pnlBottomBase As Panel
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents ugbAgency As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ugbBranch As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents fgAgency As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgBranch As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblselectedagencylabel As Label
    Friend WithEvents lblBranch As Label
    Friend WithEvents lblAgency As Label
    Friend WithEvents lblselectecdbranchlabel As Label
    Friend WithEvents chkValidate As CheckBox
    Friend WithEvents chkDuplex As CheckBox
    Friend WithEvents splitTopAgyAndOff As SplitContainer
    Friend WithEvents pnlOfficer As Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents fgOfficer As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblSelectOfficerLabel As Label
    Friend WithEvents lblOfficer As Label
    Friend WithEvents chkECitation As CheckBox
    Friend WithEvents chkIgnoreCheckDigit As CheckBox
End Class
