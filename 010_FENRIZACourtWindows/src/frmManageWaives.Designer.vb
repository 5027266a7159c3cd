<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageWaives
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageWaives))
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.pnlBasePanel1 = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ugbWaiveMultiple = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlInsuranceInformation = New System.Windows.Forms.Panel()
        Me.radWaiveAll = New System.Windows.Forms.RadioButton()
        Me.radApplyAll = New System.Windows.Forms.RadioButton()
        Me.radSelectFees = New System.Windows.Forms.RadioButton()
        Me.cboMultipleWaiveReason = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWaiveAmount = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.radMultiple = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.radSingle = New System.Windows.Forms.RadioButton()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlBasePanel2 = New System.Windows.Forms.Panel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnCommit = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblReplacePaymentPlanWithThisText = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.pnlBasePanel1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ugbWaiveMultiple, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbWaiveMultiple.SuspendLayout()
        Me.pnlInsuranceInformation.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.scMain)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1156, 545)
        Me.pnlBase.TabIndex = 0
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMain.Panel1.Controls.Add(Me.pnlBasePanel1)
        Me.scMain.Panel1.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMain.Panel2.Controls.Add(Me.pnlBasePanel2)
        Me.scMain.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.scMain.Size = New System.Drawing.Size(1156, 509)
        Me.scMain.SplitterDistance = 222
        Me.scMain.TabIndex = 1
        '
        'pnlBasePanel1
        '
        Me.pnlBasePanel1.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBasePanel1.Controls.Add(Me.fg)
        Me.pnlBasePanel1.Controls.Add(Me.pnlTop)
        Me.pnlBasePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBasePanel1.Location = New System.Drawing.Point(0, 1)
        Me.pnlBasePanel1.Name = "pnlBasePanel1"
        Me.pnlBasePanel1.Size = New System.Drawing.Size(1156, 220)
        Me.pnlBasePanel1.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 78)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(1156, 142)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.Panel1)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1156, 78)
        Me.pnlTop.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ugbWaiveMultiple)
        Me.Panel1.Controls.Add(Me.pnlInfo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1156, 78)
        Me.Panel1.TabIndex = 12
        '
        'ugbWaiveMultiple
        '
        Me.ugbWaiveMultiple.Controls.Add(Me.pnlInsuranceInformation)
        Me.ugbWaiveMultiple.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.FontData.Name = "Tahoma"
        Me.ugbWaiveMultiple.HeaderAppearance = Appearance16
        Me.ugbWaiveMultiple.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbWaiveMultiple.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbWaiveMultiple.Location = New System.Drawing.Point(337, 0)
        Me.ugbWaiveMultiple.Name = "ugbWaiveMultiple"
        Me.ugbWaiveMultiple.Size = New System.Drawing.Size(819, 78)
        Me.ugbWaiveMultiple.TabIndex = 5
        Me.ugbWaiveMultiple.Text = "Waive Multiple Fees"
        Me.ugbWaiveMultiple.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlInsuranceInformation
        '
        Me.pnlInsuranceInformation.Controls.Add(Me.radWaiveAll)
        Me.pnlInsuranceInformation.Controls.Add(Me.radApplyAll)
        Me.pnlInsuranceInformation.Controls.Add(Me.radSelectFees)
        Me.pnlInsuranceInformation.Controls.Add(Me.cboMultipleWaiveReason)
        Me.pnlInsuranceInformation.Controls.Add(Me.Label2)
        Me.pnlInsuranceInformation.Controls.Add(Me.txtWaiveAmount)
        Me.pnlInsuranceInformation.Controls.Add(Me.Label1)
        Me.pnlInsuranceInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInsuranceInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlInsuranceInformation.Name = "pnlInsuranceInformation"
        Me.pnlInsuranceInformation.Size = New System.Drawing.Size(813, 54)
        Me.pnlInsuranceInformation.TabIndex = 6
        '
        'radWaiveAll
        '
        Me.radWaiveAll.AutoSize = True
        Me.radWaiveAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.radWaiveAll.Location = New System.Drawing.Point(185, 30)
        Me.radWaiveAll.Name = "radWaiveAll"
        Me.radWaiveAll.Size = New System.Drawing.Size(70, 17)
        Me.radWaiveAll.TabIndex = 13
        Me.radWaiveAll.TabStop = True
        Me.radWaiveAll.Text = "Waive All"
        Me.radWaiveAll.UseVisualStyleBackColor = True
        '
        'radApplyAll
        '
        Me.radApplyAll.AutoSize = True
        Me.radApplyAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.radApplyAll.Location = New System.Drawing.Point(15, 9)
        Me.radApplyAll.Name = "radApplyAll"
        Me.radApplyAll.Size = New System.Drawing.Size(249, 17)
        Me.radApplyAll.TabIndex = 11
        Me.radApplyAll.TabStop = True
        Me.radApplyAll.Text = "Apply across all fees (using fee payment priority)"
        Me.radApplyAll.UseVisualStyleBackColor = True
        '
        'radSelectFees
        '
        Me.radSelectFees.AutoSize = True
        Me.radSelectFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.radSelectFees.Location = New System.Drawing.Point(15, 30)
        Me.radSelectFees.Name = "radSelectFees"
        Me.radSelectFees.Size = New System.Drawing.Size(121, 17)
        Me.radSelectFees.TabIndex = 12
        Me.radSelectFees.TabStop = True
        Me.radSelectFees.Text = "Select fees to waive"
        Me.radSelectFees.UseVisualStyleBackColor = True
        '
        'cboMultipleWaiveReason
        '
        Me.cboMultipleWaiveReason.FormattingEnabled = True
        Me.cboMultipleWaiveReason.Location = New System.Drawing.Point(450, 29)
        Me.cboMultipleWaiveReason.Name = "cboMultipleWaiveReason"
        Me.cboMultipleWaiveReason.Size = New System.Drawing.Size(154, 21)
        Me.cboMultipleWaiveReason.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(357, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Waive Reason"
        '
        'txtWaiveAmount
        '
        Me.txtWaiveAmount.Location = New System.Drawing.Point(450, 8)
        Me.txtWaiveAmount.Name = "txtWaiveAmount"
        Me.txtWaiveAmount.Size = New System.Drawing.Size(154, 20)
        Me.txtWaiveAmount.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(358, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Waive Amount"
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.radMultiple)
        Me.pnlInfo.Controls.Add(Me.Label4)
        Me.pnlInfo.Controls.Add(Me.radSingle)
        Me.pnlInfo.Controls.Add(Me.lblCaseNumber)
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(337, 78)
        Me.pnlInfo.TabIndex = 11
        '
        'radMultiple
        '
        Me.radMultiple.AutoSize = True
        Me.radMultiple.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.radMultiple.Location = New System.Drawing.Point(16, 48)
        Me.radMultiple.Name = "radMultiple"
        Me.radMultiple.Size = New System.Drawing.Size(95, 17)
        Me.radMultiple.TabIndex = 10
        Me.radMultiple.TabStop = True
        Me.radMultiple.Text = "Multiple Waive"
        Me.radMultiple.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Case #"
        '
        'radSingle
        '
        Me.radSingle.AutoSize = True
        Me.radSingle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.radSingle.Location = New System.Drawing.Point(16, 29)
        Me.radSingle.Name = "radSingle"
        Me.radSingle.Size = New System.Drawing.Size(88, 17)
        Me.radSingle.TabIndex = 9
        Me.radSingle.TabStop = True
        Me.radSingle.Text = "Single Waive"
        Me.radSingle.UseVisualStyleBackColor = True
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCaseNumber.Location = New System.Drawing.Point(98, 6)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(112, 20)
        Me.lblCaseNumber.TabIndex = 7
        Me.lblCaseNumber.Text = "09001392CF"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(13, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Case #"
        '
        'pnlBasePanel2
        '
        Me.pnlBasePanel2.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBasePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBasePanel2.Location = New System.Drawing.Point(0, 1)
        Me.pnlBasePanel2.Name = "pnlBasePanel2"
        Me.pnlBasePanel2.Size = New System.Drawing.Size(1156, 281)
        Me.pnlBasePanel2.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnCommit)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 509)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(1156, 36)
        Me.pnlButtons.TabIndex = 0
        '
        'btnCommit
        '
        Me.btnCommit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCommit.Location = New System.Drawing.Point(867, 6)
        Me.btnCommit.Name = "btnCommit"
        Me.btnCommit.Size = New System.Drawing.Size(102, 23)
        Me.btnCommit.TabIndex = 2
        Me.btnCommit.Text = "Commit Changes"
        Me.btnCommit.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(984, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(1074, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblReplacePaymentPlanWithThisText
        '
        Me.lblReplacePaymentPlanWithThisText.AutoSize = True
        Me.lblReplacePaymentPlanWithThisText.Location = New System.Drawing.Point(61, 34)
        Me.lblReplacePaymentPlanWithThisText.Name = "lblReplacePaymentPlanWithThisText"
        Me.lblReplacePaymentPlanWithThisText.Size = New System.Drawing.Size(72, 13)
        Me.lblReplacePaymentPlanWithThisText.TabIndex = 1
        Me.lblReplacePaymentPlanWithThisText.Text = "Payment Plan"
        '
        'frmManageWaives
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1158, 547)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.lblReplacePaymentPlanWithThisText)
        Me.Name = "frmManageWaives"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Manage Waives"
        Me.pnlBase.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.pnlBasePanel1.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ugbWaiveMultiple, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbWaiveMultiple.ResumeLayout(False)
        Me.pnlInsuranceInformation.ResumeLayout(False)
        Me.pnlInsuranceInformation.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCommit As System.Windows.Forms.Button
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlBasePanel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlBasePanel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents txtWaiveAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ugbWaiveMultiple As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlInsuranceInformation As System.Windows.Forms.Panel
    Friend WithEvents cboMultipleWaiveReason As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radSelectFees As System.Windows.Forms.RadioButton
    Friend WithEvents radApplyAll As System.Windows.Forms.RadioButton
    Friend WithEvents radMultiple As System.Windows.Forms.RadioButton
    Friend WithEvents radSingle As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents radWaiveAll As System.Windows.Forms.RadioButton
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents lblReplacePaymentPlanWithThisText As System.Windows.Forms.Label
End Class
