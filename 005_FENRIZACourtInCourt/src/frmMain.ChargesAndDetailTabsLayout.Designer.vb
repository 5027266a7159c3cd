Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()

        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Plea"
        '
        'pnlCourtFinalPleaEnteredDate
        '
        Me.pnlCourtFinalPleaEnteredDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlCourtFinalPleaEnteredDate.Controls.Add(Me.Panel22)
        Me.pnlCourtFinalPleaEnteredDate.Location = New System.Drawing.Point(138, 23)
        Me.pnlCourtFinalPleaEnteredDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlCourtFinalPleaEnteredDate.Name = "pnlCourtFinalPleaEnteredDate"
        Me.pnlCourtFinalPleaEnteredDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlCourtFinalPleaEnteredDate.TabIndex = 199
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.Silver
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.btnCourtFinalPleaEnteredDate)
        Me.Panel22.Controls.Add(Me.dtpCourtFinalPleaEnteredDate)
        Me.Panel22.Controls.Add(Me.Panel23)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(0, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(142, 43)
        Me.Panel22.TabIndex = 0
        '
        'btnCourtFinalPleaEnteredDate
        '
        Me.btnCourtFinalPleaEnteredDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCourtFinalPleaEnteredDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCourtFinalPleaEnteredDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCourtFinalPleaEnteredDate.ForeColor = System.Drawing.Color.Black
        Me.btnCourtFinalPleaEnteredDate.GlowColor = System.Drawing.Color.White
        Me.btnCourtFinalPleaEnteredDate.Image = My.Resources.Resources.Calendar_32
        Me.btnCourtFinalPleaEnteredDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCourtFinalPleaEnteredDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCourtFinalPleaEnteredDate.Location = New System.Drawing.Point(88, 0)
        Me.btnCourtFinalPleaEnteredDate.Name = "btnCourtFinalPleaEnteredDate"
        Me.btnCourtFinalPleaEnteredDate.Size = New System.Drawing.Size(49, 41)
        Me.btnCourtFinalPleaEnteredDate.TabIndex = 141
        Me.btnCourtFinalPleaEnteredDate.Tag = ""
        '
        'dtpCourtFinalPleaEnteredDate
        '
        Me.dtpCourtFinalPleaEnteredDate.Location = New System.Drawing.Point(125, 12)
        Me.dtpCourtFinalPleaEnteredDate.Name = "dtpCourtFinalPleaEnteredDate"
        Me.dtpCourtFinalPleaEnteredDate.Size = New System.Drawing.Size(10, 23)
        Me.dtpCourtFinalPleaEnteredDate.TabIndex = 142
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel23.BackColor = System.Drawing.SystemColors.Window
        Me.Panel23.Controls.Add(Me.txtCourtFinalPleaEnteredDate)
        Me.Panel23.Location = New System.Drawing.Point(3, 6)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(82, 29)
        Me.Panel23.TabIndex = 3
        '
        'txtCourtFinalPleaEnteredDate
        '
        Me.txtCourtFinalPleaEnteredDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCourtFinalPleaEnteredDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCourtFinalPleaEnteredDate.Location = New System.Drawing.Point(1, 3)
        Me.txtCourtFinalPleaEnteredDate.Name = "txtCourtFinalPleaEnteredDate"
        Me.txtCourtFinalPleaEnteredDate.Size = New System.Drawing.Size(78, 24)
        Me.txtCourtFinalPleaEnteredDate.TabIndex = 5
        Me.txtCourtFinalPleaEnteredDate.Text = "10/24/1966"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnChargeStatus)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(142, 88)
        Me.Panel2.TabIndex = 0
        '
        'btnChargeStatus
        '
        Me.btnChargeStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnChargeStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnChargeStatus.ForeColor = System.Drawing.Color.Black
        Me.btnChargeStatus.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnChargeStatus.Location = New System.Drawing.Point(6, 23)
        Me.btnChargeStatus.Name = "btnChargeStatus"
        Me.btnChargeStatus.Size = New System.Drawing.Size(128, 54)
        Me.btnChargeStatus.TabIndex = 1
        Me.btnChargeStatus.Tag = "False"
        Me.btnChargeStatus.Text = "STATUS"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Charge Status"
        '
        'UltraSplitter1
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = Appearance1
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = Appearance2
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 129)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 129
        Me.UltraSplitter1.Size = New System.Drawing.Size(1083, 10)
        Me.UltraSplitter1.TabIndex = 204
        '
        'ChargesPanel
        '
        Me.ChargesPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.ChargesPanel.Controls.Add(Me.cboCourtChargeDegree)
        Me.ChargesPanel.Controls.Add(Me.cboCourtChargeLevel)
        Me.ChargesPanel.Controls.Add(Me.ChargesGrid)
        Me.ChargesPanel.Controls.Add(Me.Panel15)
        Me.ChargesPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChargesPanel.Location = New System.Drawing.Point(0, 0)
        Me.ChargesPanel.Name = "ChargesPanel"
        Me.ChargesPanel.Size = New System.Drawing.Size(1083, 129)
        Me.ChargesPanel.TabIndex = 1
        '
        'cboCourtChargeDegree
        '
        Me.cboCourtChargeDegree.FormattingEnabled = True
        Me.cboCourtChargeDegree.Location = New System.Drawing.Point(8, 52)
        Me.cboCourtChargeDegree.Name = "cboCourtChargeDegree"
        Me.cboCourtChargeDegree.Size = New System.Drawing.Size(121, 23)
        Me.cboCourtChargeDegree.TabIndex = 14
        '
        'cboCourtChargeLevel
        '
        Me.cboCourtChargeLevel.FormattingEnabled = True
        Me.cboCourtChargeLevel.Location = New System.Drawing.Point(8, 52)
        Me.cboCourtChargeLevel.Name = "cboCourtChargeLevel"
        Me.cboCourtChargeLevel.Size = New System.Drawing.Size(121, 23)
        Me.cboCourtChargeLevel.TabIndex = 13
        '
        'ChargesGrid
        '
        Me.ChargesGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.ChargesGrid.AutoGenerateColumns = False
        Me.ChargesGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.ChargesGrid.ColumnInfo = resources.GetString("ChargesGrid.ColumnInfo")
        Me.ChargesGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChargesGrid.ExtendLastCol = True
        Me.ChargesGrid.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ChargesGrid.Location = New System.Drawing.Point(0, 44)
        Me.ChargesGrid.Name = "ChargesGrid"
        Me.ChargesGrid.Rows.Count = 13
        Me.ChargesGrid.Rows.DefaultSize = 20
        Me.ChargesGrid.Rows.MinSize = 30
        Me.ChargesGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.ChargesGrid.Size = New System.Drawing.Size(1083, 85)
        Me.ChargesGrid.StyleInfo = resources.GetString("ChargesGrid.StyleInfo")
        Me.ChargesGrid.TabIndex = 11
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.flpChargeButtons)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(1083, 44)
        Me.Panel15.TabIndex = 12
        '
        'flpChargeButtons
        '
        Me.flpChargeButtons.AutoScroll = True
        Me.flpChargeButtons.BackColor = System.Drawing.Color.Gainsboro
        Me.flpChargeButtons.Controls.Add(Me.CopySentencingButton)
        Me.flpChargeButtons.Controls.Add(Me.PasteSentencingButton)
        Me.flpChargeButtons.Controls.Add(Me.btnApplyCourtTypeTemplate)
        Me.flpChargeButtons.Controls.Add(Me.btnApplyAllTemplate)
        Me.flpChargeButtons.Controls.Add(Me.btnRecommendation)
        Me.flpChargeButtons.Controls.Add(Me.btnAddCharge)
        Me.flpChargeButtons.Controls.Add(Me.chkOverrideNewCharge)
        Me.flpChargeButtons.Controls.Add(Me.btnManageSentencing)
        Me.flpChargeButtons.Controls.Add(Me.btnAddBond)
        Me.flpChargeButtons.Controls.Add(Me.btnEditBond)
        Me.flpChargeButtons.Controls.Add(Me.btnCaseHistory)
        Me.flpChargeButtons.Controls.Add(Me.btnCaseNotes)
        Me.flpChargeButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpChargeButtons.Location = New System.Drawing.Point(0, 0)
        Me.flpChargeButtons.Name = "flpChargeButtons"
        Me.flpChargeButtons.Size = New System.Drawing.Size(1083, 44)
        Me.flpChargeButtons.TabIndex = 0
        '
        'CopySentencingButton
        '
        Me.CopySentencingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.CopySentencingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CopySentencingButton.ForeColor = System.Drawing.Color.Black
        Me.CopySentencingButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.CopySentencingButton.Location = New System.Drawing.Point(3, 3)
        Me.CopySentencingButton.Name = "CopySentencingButton"
        Me.CopySentencingButton.Size = New System.Drawing.Size(74, 38)
        Me.CopySentencingButton.TabIndex = 223
        Me.CopySentencingButton.Tag = "False"
        Me.CopySentencingButton.Text = "COPY"
        '
        'PasteSentencingButton
        '
        Me.PasteSentencingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.PasteSentencingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.PasteSentencingButton.ForeColor = System.Drawing.Color.Black
        Me.PasteSentencingButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.PasteSentencingButton.Location = New System.Drawing.Point(83, 3)
        Me.PasteSentencingButton.Name = "PasteSentencingButton"
        Me.PasteSentencingButton.Size = New System.Drawing.Size(74, 38)
        Me.PasteSentencingButton.TabIndex = 224
        Me.PasteSentencingButton.Tag = "False"
        Me.PasteSentencingButton.Text = "PASTE"
        '
        'btnApplyCourtTypeTemplate
        '
        Me.btnApplyCourtTypeTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnApplyCourtTypeTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnApplyCourtTypeTemplate.ForeColor = System.Drawing.Color.Black
        Me.btnApplyCourtTypeTemplate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnApplyCourtTypeTemplate.Location = New System.Drawing.Point(163, 3)
        Me.btnApplyCourtTypeTemplate.Name = "btnApplyCourtTypeTemplate"
        Me.btnApplyCourtTypeTemplate.Size = New System.Drawing.Size(136, 38)
        Me.btnApplyCourtTypeTemplate.TabIndex = 225
        Me.btnApplyCourtTypeTemplate.Tag = "False"
        Me.btnApplyCourtTypeTemplate.Text = "{0} TEMPLATES"
        '
        'btnApplyAllTemplate
        '
        Me.btnApplyAllTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnApplyAllTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnApplyAllTemplate.ForeColor = System.Drawing.Color.Black
        Me.btnApplyAllTemplate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnApplyAllTemplate.Location = New System.Drawing.Point(305, 3)
        Me.btnApplyAllTemplate.Name = "btnApplyAllTemplate"
        Me.btnApplyAllTemplate.Size = New System.Drawing.Size(136, 38)
        Me.btnApplyAllTemplate.TabIndex = 227
        Me.btnApplyAllTemplate.Tag = "False"
        Me.btnApplyAllTemplate.Text = "ALL TEMPLATES"
        '
        'btnRecommendation
        '
        Me.btnRecommendation.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRecommendation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnRecommendation.ForeColor = System.Drawing.Color.Black
        Me.btnRecommendation.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRecommendation.Location = New System.Drawing.Point(447, 3)
        Me.btnRecommendation.Name = "btnRecommendation"
        Me.btnRecommendation.Size = New System.Drawing.Size(133, 38)
        Me.btnRecommendation.TabIndex = 226
        Me.btnRecommendation.Tag = "False"
        Me.btnRecommendation.Text = "RECOMMENDATION"
        '
        'btnAddCharge
        '
        Me.btnAddCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAddCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnAddCharge.ForeColor = System.Drawing.Color.Black
        Me.btnAddCharge.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAddCharge.Location = New System.Drawing.Point(586, 3)
        Me.btnAddCharge.Name = "btnAddCharge"
        Me.btnAddCharge.Size = New System.Drawing.Size(110, 38)
        Me.btnAddCharge.TabIndex = 228
        Me.btnAddCharge.Tag = ""
        Me.btnAddCharge.Text = "ADD CHARGE"
        '
        'chkOverrideNewCharge
        '
        Me.chkOverrideNewCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverrideNewCharge.Location = New System.Drawing.Point(702, 3)
        Me.chkOverrideNewCharge.Name = "chkOverrideNewCharge"
        Me.chkOverrideNewCharge.Size = New System.Drawing.Size(103, 38)
        Me.chkOverrideNewCharge.TabIndex = 229
        Me.chkOverrideNewCharge.Text = "Override Filter Statutes"
        Me.chkOverrideNewCharge.UseVisualStyleBackColor = True
        '
        'btnManageSentencing
        '
        Me.btnManageSentencing.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnManageSentencing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnManageSentencing.ForeColor = System.Drawing.Color.Black
        Me.btnManageSentencing.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnManageSentencing.Location = New System.Drawing.Point(811, 3)
        Me.btnManageSentencing.Name = "btnManageSentencing"
        Me.btnManageSentencing.Size = New System.Drawing.Size(110, 38)
        Me.btnManageSentencing.TabIndex = 230
        Me.btnManageSentencing.Tag = ""
        Me.btnManageSentencing.Text = "MANAGE SENTENCING"
        '
        'btnAddBond
        '
        Me.btnAddBond.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAddBond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnAddBond.ForeColor = System.Drawing.Color.Black
        Me.btnAddBond.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAddBond.Location = New System.Drawing.Point(927, 3)
        Me.btnAddBond.Name = "btnAddBond"
        Me.btnAddBond.Size = New System.Drawing.Size(110, 38)
        Me.btnAddBond.TabIndex = 231
        Me.btnAddBond.Tag = ""
        Me.btnAddBond.Text = "ADD BOND"
        '
        'btnEditBond
        '
        Me.btnEditBond.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnEditBond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnEditBond.ForeColor = System.Drawing.Color.Black
        Me.btnEditBond.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnEditBond.Location = New System.Drawing.Point(3, 47)
        Me.btnEditBond.Name = "btnEditBond"
        Me.btnEditBond.Size = New System.Drawing.Size(110, 38)
        Me.btnEditBond.TabIndex = 232
        Me.btnEditBond.Tag = ""
        Me.btnEditBond.Text = "EDIT BOND"
        '
        'btnCaseHistory
        '
        Me.btnCaseHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCaseHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnCaseHistory.ForeColor = System.Drawing.Color.Black
        Me.btnCaseHistory.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCaseHistory.Location = New System.Drawing.Point(119, 47)
        Me.btnCaseHistory.Name = "btnCaseHistory"
        Me.btnCaseHistory.Size = New System.Drawing.Size(110, 38)
        Me.btnCaseHistory.TabIndex = 233
        Me.btnCaseHistory.Tag = ""
        Me.btnCaseHistory.Text = "CASE HISTORY"
        '
        'btnCaseNotes
        '
        Me.btnCaseNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCaseNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnCaseNotes.ForeColor = System.Drawing.Color.Black
        Me.btnCaseNotes.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCaseNotes.Location = New System.Drawing.Point(235, 47)
        Me.btnCaseNotes.Name = "btnCaseNotes"
        Me.btnCaseNotes.Size = New System.Drawing.Size(110, 38)
        Me.btnCaseNotes.TabIndex = 234
        Me.btnCaseNotes.Tag = ""
        Me.btnCaseNotes.Text = "CASE NOTES"
        '
        'UltraTabPageControl13
        '
        Me.UltraTabPageControl13.Controls.Add(Me.pnlCaseFees)
        Me.UltraTabPageControl13.Controls.Add(Me.pnlFeesToolBar)
        Me.UltraTabPageControl13.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        Me.UltraTabPageControl13.Size = New System.Drawing.Size(1085, 899)
        '
        'pnlCaseFees
        '
        Me.pnlCaseFees.AutoScroll = True
        Me.pnlCaseFees.AutoScrollMinSize = New System.Drawing.Size(1083, 763)
        Me.pnlCaseFees.BackColor = System.Drawing.Color.Transparent
        Me.pnlCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlCaseFees.Location = New System.Drawing.Point(0, 120)
        Me.pnlCaseFees.Name = "pnlCaseFees"
        Me.pnlCaseFees.Size = New System.Drawing.Size(1085, 779)
        Me.pnlCaseFees.TabIndex = 1
        '
        'pnlFeesToolBar
        '
        Me.pnlFeesToolBar.BackColor = System.Drawing.Color.Transparent
        Me.pnlFeesToolBar.Controls.Add(Me.btnFilterByCharge)
        Me.pnlFeesToolBar.Controls.Add(Me.btnAddLien)
        Me.pnlFeesToolBar.Controls.Add(Me.lblQuickDockets)
        Me.pnlFeesToolBar.Controls.Add(Me.DocketButton5)
        Me.pnlFeesToolBar.Controls.Add(Me.DocketButton4)
        Me.pnlFeesToolBar.Controls.Add(Me.DocketButton3)
        Me.pnlFeesToolBar.Controls.Add(Me.DocketButton2)
        Me.pnlFeesToolBar.Controls.Add(Me.DocketButton1)
        Me.pnlFeesToolBar.Controls.Add(Me.ManageLiensButton)
        Me.pnlFeesToolBar.Controls.Add(Me.WaiveFeesButton)
        Me.pnlFeesToolBar.Controls.Add(Me.cmdAssessAllFees)
        Me.pnlFeesToolBar.Controls.Add(Me.cmdAddFeeGroup)
        Me.pnlFeesToolBar.Controls.Add(Me.cmdAddFee)
        Me.pnlFeesToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFeesToolBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlFeesToolBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlFeesToolBar.Name = "pnlFeesToolBar"
        Me.pnlFeesToolBar.Size = New System.Drawing.Size(1085, 120)
        Me.pnlFeesToolBar.TabIndex = 0
        '
        'btnFilterByCharge
        '
        Me.btnFilterByCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnFilterByCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnFilterByCharge.ForeColor = System.Drawing.Color.Black
        Me.btnFilterByCharge.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnFilterByCharge.Location = New System.Drawing.Point(846, 10)
        Me.btnFilterByCharge.Name = "btnFilterByCharge"
        Me.btnFilterByCharge.Size = New System.Drawing.Size(134, 40)
        Me.btnFilterByCharge.TabIndex = 226
        Me.btnFilterByCharge.Tag = "False"
        Me.btnFilterByCharge.Text = "FILTER: ALL"
        '
        'btnAddLien
        '
        Me.btnAddLien.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAddLien.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnAddLien.ForeColor = System.Drawing.Color.Black
        Me.btnAddLien.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAddLien.Location = New System.Drawing.Point(706, 10)
        Me.btnAddLien.Name = "btnAddLien"
        Me.btnAddLien.Size = New System.Drawing.Size(134, 40)
        Me.btnAddLien.TabIndex = 225
        Me.btnAddLien.Tag = "False"
        Me.btnAddLien.Text = "ADD LIEN"
        '
        'lblQuickDockets
        '
        Me.lblQuickDockets.AutoSize = True
        Me.lblQuickDockets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickDockets.Location = New System.Drawing.Point(5, 53)
        Me.lblQuickDockets.Name = "lblQuickDockets"
        Me.lblQuickDockets.Size = New System.Drawing.Size(694, 16)
        Me.lblQuickDockets.TabIndex = 224
        Me.lblQuickDockets.Text = "Quick Docket Codes --------------------------------------------------------------------------------------------------------------------------------------------"
        '
        'DocketButton5
        '
        Me.DocketButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DocketButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DocketButton5.ForeColor = System.Drawing.Color.Black
        Me.DocketButton5.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DocketButton5.Location = New System.Drawing.Point(566, 71)
        Me.DocketButton5.Name = "DocketButton5"
        Me.DocketButton5.Size = New System.Drawing.Size(134, 40)
        Me.DocketButton5.TabIndex = 223
        Me.DocketButton5.Tag = "False"
        Me.DocketButton5.Text = "DOCKET CODE  5"
        '
        'DocketButton4
        '
        Me.DocketButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DocketButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DocketButton4.ForeColor = System.Drawing.Color.Black
        Me.DocketButton4.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DocketButton4.Location = New System.Drawing.Point(426, 71)
        Me.DocketButton4.Name = "DocketButton4"
        Me.DocketButton4.Size = New System.Drawing.Size(134, 40)
        Me.DocketButton4.TabIndex = 222
        Me.DocketButton4.Tag = "False"
        Me.DocketButton4.Text = "DOCKET CODE  4"
        '
        'DocketButton3
        '
        Me.DocketButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DocketButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DocketButton3.ForeColor = System.Drawing.Color.Black
        Me.DocketButton3.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DocketButton3.Location = New System.Drawing.Point(285, 71)
        Me.DocketButton3.Name = "DocketButton3"
        Me.DocketButton3.Size = New System.Drawing.Size(134, 40)
        Me.DocketButton3.TabIndex = 221
        Me.DocketButton3.Tag = "False"
        Me.DocketButton3.Text = "DOCKET CODE  3"
        '
        'DocketButton2
        '
        Me.DocketButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DocketButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DocketButton2.ForeColor = System.Drawing.Color.Black
        Me.DocketButton2.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DocketButton2.Location = New System.Drawing.Point(145, 71)
        Me.DocketButton2.Name = "DocketButton2"
        Me.DocketButton2.Size = New System.Drawing.Size(134, 40)
        Me.DocketButton2.TabIndex = 220
        Me.DocketButton2.Tag = "False"
        Me.DocketButton2.Text = "DOCKET CODE  2"
        '
        'DocketButton1
        '
        Me.DocketButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DocketButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DocketButton1.ForeColor = System.Drawing.Color.Black
        Me.DocketButton1.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DocketButton1.Location = New System.Drawing.Point(5, 71)
        Me.DocketButton1.Name = "DocketButton1"
        Me.DocketButton1.Size = New System.Drawing.Size(134, 40)
        Me.DocketButton1.TabIndex = 219
        Me.DocketButton1.Tag = "False"
        Me.DocketButton1.Text = "DOCKET CODE  1"
        '
        'ManageLiensButton
        '
        Me.ManageLiensButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ManageLiensButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ManageLiensButton.ForeColor = System.Drawing.Color.Black
        Me.ManageLiensButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.ManageLiensButton.Location = New System.Drawing.Point(566, 10)
        Me.ManageLiensButton.Name = "ManageLiensButton"
        Me.ManageLiensButton.Size = New System.Drawing.Size(134, 40)
        Me.ManageLiensButton.TabIndex = 218
        Me.ManageLiensButton.Tag = "False"
        Me.ManageLiensButton.Text = "MANAGE LIENS"
        '
        'WaiveFeesButton
        '
        Me.WaiveFeesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.WaiveFeesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.WaiveFeesButton.ForeColor = System.Drawing.Color.Black
        Me.WaiveFeesButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.WaiveFeesButton.Location = New System.Drawing.Point(426, 10)
        Me.WaiveFeesButton.Name = "WaiveFeesButton"
        Me.WaiveFeesButton.Size = New System.Drawing.Size(134, 40)
        Me.WaiveFeesButton.TabIndex = 217
        Me.WaiveFeesButton.Tag = "False"
        Me.WaiveFeesButton.Text = "WAIVE FEES"
        '
        'cmdAssessAllFees
        '
        Me.cmdAssessAllFees.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdAssessAllFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdAssessAllFees.ForeColor = System.Drawing.Color.Black
        Me.cmdAssessAllFees.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdAssessAllFees.Location = New System.Drawing.Point(285, 10)
        Me.cmdAssessAllFees.Name = "cmdAssessAllFees"
        Me.cmdAssessAllFees.Size = New System.Drawing.Size(134, 40)
        Me.cmdAssessAllFees.TabIndex = 215
        Me.cmdAssessAllFees.Tag = "False"
        Me.cmdAssessAllFees.Text = "ASSESS ALL FEES"
        '
        'cmdAddFeeGroup
        '
        Me.cmdAddFeeGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdAddFeeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdAddFeeGroup.ForeColor = System.Drawing.Color.Black
        Me.cmdAddFeeGroup.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdAddFeeGroup.Location = New System.Drawing.Point(145, 10)
        Me.cmdAddFeeGroup.Name = "cmdAddFeeGroup"
        Me.cmdAddFeeGroup.Size = New System.Drawing.Size(134, 40)
        Me.cmdAddFeeGroup.TabIndex = 214
        Me.cmdAddFeeGroup.Tag = "False"
        Me.cmdAddFeeGroup.Text = "ADD FEE GROUP"
        '
        'cmdAddFee
        '
        Me.cmdAddFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdAddFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdAddFee.ForeColor = System.Drawing.Color.Black
        Me.cmdAddFee.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdAddFee.Location = New System.Drawing.Point(5, 10)
        Me.cmdAddFee.Name = "cmdAddFee"
        Me.cmdAddFee.Size = New System.Drawing.Size(134, 40)
        Me.cmdAddFee.TabIndex = 213
        Me.cmdAddFee.Tag = "False"
        Me.cmdAddFee.Text = "ADD FEE"
        '
        'UltraTabPageControl14
        '
        Me.UltraTabPageControl14.Controls.Add(Me.pnlForms)
        Me.UltraTabPageControl14.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl14.Name = "UltraTabPageControl14"
        Me.UltraTabPageControl14.Size = New System.Drawing.Size(1085, 899)
        '
        'pnlForms
        '
        Me.pnlForms.BackColor = System.Drawing.Color.Transparent
        Me.pnlForms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlForms.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.pnlForms.Location = New System.Drawing.Point(0, 0)
        Me.pnlForms.Name = "pnlForms"
        Me.pnlForms.Size = New System.Drawing.Size(1085, 899)
        Me.pnlForms.TabIndex = 0
        '
        'UltraTabPageControl16
        '
        Me.UltraTabPageControl16.Controls.Add(Me.Panel4)
        Me.UltraTabPageControl16.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl16.Name = "UltraTabPageControl16"
        Me.UltraTabPageControl16.Size = New System.Drawing.Size(1085, 899)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.Controls.Add(Me.LookupPanel1)
        Me.Panel4.Controls.Add(Me.LookupPanel2)
        Me.Panel4.Controls.Add(Me.LookupPanel3)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1085, 899)
        Me.Panel4.TabIndex = 2
        '
        'LookupPanel1
        '
        Me.LookupPanel1.AllowMultiple = False
        Me.LookupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel1.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.ButtonsAndText
        Me.LookupPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LookupPanel1.Location = New System.Drawing.Point(6, 566)
        Me.LookupPanel1.LookupGroup = "CourtChargeStatus"
        Me.LookupPanel1.Name = "LookupPanel1"
        Me.LookupPanel1.OtherButtonText = "OTHER"
        Me.LookupPanel1.OtherSelected = False
        Me.LookupPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.LookupPanel1.SelectedItem = Nothing
        Me.LookupPanel1.ShowBorder = True
        Me.LookupPanel1.Size = New System.Drawing.Size(139, 87)
        Me.LookupPanel1.TabIndex = 204
        Me.LookupPanel1.Title = "Charge Status"
        Me.LookupPanel1.Value = ""
        '
        'LookupPanel2
        '
        Me.LookupPanel2.AllowMultiple = False
        Me.LookupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel2.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.ButtonsAndText
        Me.LookupPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LookupPanel2.Location = New System.Drawing.Point(5, 284)
        Me.LookupPanel2.LookupGroup = "CourtActionTaken"
        Me.LookupPanel2.Name = "LookupPanel2"
        Me.LookupPanel2.OtherButtonText = "OTHER"
        Me.LookupPanel2.OtherSelected = False
        Me.LookupPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.LookupPanel2.SelectedItem = Nothing
        Me.LookupPanel2.ShowBorder = True
        Me.LookupPanel2.Size = New System.Drawing.Size(139, 273)
        Me.LookupPanel2.TabIndex = 203
        Me.LookupPanel2.Title = "Disposition"
        Me.LookupPanel2.Value = ""
        '
        'LookupPanel3
        '
        Me.LookupPanel3.AllowMultiple = False
        Me.LookupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel3.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.ButtonsAndText
        Me.LookupPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LookupPanel3.Location = New System.Drawing.Point(-95, 68)
        Me.LookupPanel3.LookupGroup = "CourtFinalPlea"
        Me.LookupPanel3.Name = "LookupPanel3"
        Me.LookupPanel3.OtherButtonText = "OTHER"
        Me.LookupPanel3.OtherSelected = False
        Me.LookupPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.LookupPanel3.SelectedItem = Nothing
        Me.LookupPanel3.ShowBorder = True
        Me.LookupPanel3.Size = New System.Drawing.Size(139, 271)
        Me.LookupPanel3.TabIndex = 202
        Me.LookupPanel3.Title = "Plea"
        Me.LookupPanel3.Value = ""
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Location = New System.Drawing.Point(150, 7)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel5.Size = New System.Drawing.Size(847, 646)
        Me.Panel5.TabIndex = 201
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(1, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(845, 644)
        Me.Panel6.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(845, 16)
        Me.Label2.TabIndex = 197
        Me.Label2.Text = "Sentencing"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.DocketsPanel)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(1085, 899)
        '
        'DocketsPanel
        '
        Me.DocketsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocketsPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DocketsPanel.Location = New System.Drawing.Point(0, 0)
        Me.DocketsPanel.Name = "DocketsPanel"
        Me.DocketsPanel.Size = New System.Drawing.Size(1085, 899)
        Me.DocketsPanel.TabIndex = 0
        '
        'UltraTabPageControl28
        '
        Me.UltraTabPageControl28.Controls.Add(Me.MotionsPanel)
        Me.UltraTabPageControl28.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl28.Name = "UltraTabPageControl28"
        Me.UltraTabPageControl28.Size = New System.Drawing.Size(1085, 899)
        '
        'MotionsPanel
        '
        Me.MotionsPanel.AutoScroll = True
        Me.MotionsPanel.AutoScrollMinSize = New System.Drawing.Size(1083, 700)
        Me.MotionsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotionsPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MotionsPanel.Location = New System.Drawing.Point(0, 0)
        Me.MotionsPanel.Name = "MotionsPanel"
        Me.MotionsPanel.Size = New System.Drawing.Size(1085, 899)
        Me.MotionsPanel.TabIndex = 0
        '
        'UltraTabPageControl31
        '
        Me.UltraTabPageControl31.Controls.Add(Me.CompliancesPanel)
        Me.UltraTabPageControl31.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl31.Name = "UltraTabPageControl31"
        Me.UltraTabPageControl31.Size = New System.Drawing.Size(1085, 899)
        '
        'CompliancesPanel
        '
        Me.CompliancesPanel.AutoScroll = True
        Me.CompliancesPanel.AutoScrollMinSize = New System.Drawing.Size(1083, 700)
        Me.CompliancesPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompliancesPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.CompliancesPanel.Location = New System.Drawing.Point(0, 0)
        Me.CompliancesPanel.Name = "CompliancesPanel"
        Me.CompliancesPanel.Size = New System.Drawing.Size(1085, 899)
        Me.CompliancesPanel.TabIndex = 0
        '
        'UltraTabPageControl32
        '
        Me.UltraTabPageControl32.Controls.Add(Me.ProsecutorPhasePanel)
        Me.UltraTabPageControl32.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl32.Name = "UltraTabPageControl32"
        Me.UltraTabPageControl32.Size = New System.Drawing.Size(1085, 899)
        '
        'ProsecutorPhasePanel
        '
        Me.ProsecutorPhasePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProsecutorPhasePanel.Location = New System.Drawing.Point(0, 0)
        Me.ProsecutorPhasePanel.Name = "ProsecutorPhasePanel"
        Me.ProsecutorPhasePanel.Size = New System.Drawing.Size(1085, 899)
        Me.ProsecutorPhasePanel.TabIndex = 0
        '
        'UltraTabPageControl33
        '
        Me.UltraTabPageControl33.Controls.Add(Me.PanelEvents)
        Me.UltraTabPageControl33.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl33.Name = "UltraTabPageControl33"
        Me.UltraTabPageControl33.Size = New System.Drawing.Size(1085, 899)
        '
        'PanelEvents
        '
        Me.PanelEvents.AutoScroll = True
        Me.PanelEvents.AutoScrollMinSize = New System.Drawing.Size(1083, 700)
        Me.PanelEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEvents.Location = New System.Drawing.Point(0, 0)
        Me.PanelEvents.Name = "PanelEvents"
        Me.PanelEvents.Size = New System.Drawing.Size(1085, 899)
        Me.PanelEvents.TabIndex = 0
        '
        'UltraTabPageControl34
        '
        Me.UltraTabPageControl34.Controls.Add(Me.PanelProcessActions)
        Me.UltraTabPageControl34.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl34.Name = "UltraTabPageControl34"
        Me.UltraTabPageControl34.Size = New System.Drawing.Size(1085, 899)
        '
        'PanelProcessActions
        '
        Me.PanelProcessActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelProcessActions.Location = New System.Drawing.Point(0, 0)
        Me.PanelProcessActions.Name = "PanelProcessActions"
        Me.PanelProcessActions.Size = New System.Drawing.Size(1085, 899)
        Me.PanelProcessActions.TabIndex = 0
        '
        'UltraTabPageControl35
        '
        Me.UltraTabPageControl35.Controls.Add(Me.PanelCourtAppearance)
        Me.UltraTabPageControl35.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl35.Name = "UltraTabPageControl35"
        Me.UltraTabPageControl35.Size = New System.Drawing.Size(1085, 899)
        '
        'PanelCourtAppearance
        '
        Me.PanelCourtAppearance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCourtAppearance.Location = New System.Drawing.Point(0, 0)
        Me.PanelCourtAppearance.Name = "PanelCourtAppearance"
        Me.PanelCourtAppearance.Size = New System.Drawing.Size(1085, 899)
        Me.PanelCourtAppearance.TabIndex = 1
        '
        'UltraTabPageControl37
        '
        Me.UltraTabPageControl37.Controls.Add(Me.pnlSummary)
        Me.UltraTabPageControl37.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl37.Name = "UltraTabPageControl37"
        Me.UltraTabPageControl37.Size = New System.Drawing.Size(1085, 899)
        '
        'pnlSummary
        '
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummary.Location = New System.Drawing.Point(0, 0)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(1085, 899)
        Me.pnlSummary.TabIndex = 0
        '
        'UltraTabPageControl38
        '
        Me.UltraTabPageControl38.Controls.Add(Me.pnlMuniSentencing)
        Me.UltraTabPageControl38.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl38.Name = "UltraTabPageControl38"
        Me.UltraTabPageControl38.Size = New System.Drawing.Size(1085, 899)
        '
        'pnlMuniSentencing
        '
        Me.pnlMuniSentencing.AutoScroll = True
        Me.pnlMuniSentencing.AutoScrollMinSize = New System.Drawing.Size(1200, 1000)
        Me.pnlMuniSentencing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMuniSentencing.Location = New System.Drawing.Point(0, 0)
        Me.pnlMuniSentencing.Name = "pnlMuniSentencing"
        Me.pnlMuniSentencing.Size = New System.Drawing.Size(1085, 899)
        Me.pnlMuniSentencing.TabIndex = 0
        '
        'UltraTabPageControl17
        '
        Me.UltraTabPageControl17.Location = New System.Drawing.Point(203, 1)
        Me.UltraTabPageControl17.Name = "UltraTabPageControl17"
        Me.UltraTabPageControl17.Size = New System.Drawing.Size(633, 622)
        '
        'UltraTabPageControl18
        '
        Me.UltraTabPageControl18.Controls.Add(Me.UcSentencingPanel2)
        Me.UltraTabPageControl18.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl18.Name = "UltraTabPageControl18"
        Me.UltraTabPageControl18.Size = New System.Drawing.Size(633, 622)
        '
        'UcSentencingPanel2
        '
        Me.UcSentencingPanel2.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel2.CodeLookupGroup = "ConfinementLengthCode"
        Me.UcSentencingPanel2.CodeTitle = "Length Code"
        Me.UcSentencingPanel2.CodeVisible = True
        Me.UcSentencingPanel2.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel2.ConditionsTitle = "XXX"
        Me.UcSentencingPanel2.ConditionsVisible = True
        Me.UcSentencingPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel2.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel2.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel2.Name = "UcSentencingPanel2"
        Me.UcSentencingPanel2.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel2.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel2.TabIndex = 205
        Me.UcSentencingPanel2.TypeLookupGroup = "ConfinementType"
        Me.UcSentencingPanel2.TypeTitle = "Confinement Type"
        Me.UcSentencingPanel2.TypeVisible = True
        '
        'UltraTabPageControl19
        '
        Me.UltraTabPageControl19.Controls.Add(Me.UcSentencingPanel3)
        Me.UltraTabPageControl19.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl19.Name = "UltraTabPageControl19"
        Me.UltraTabPageControl19.Size = New System.Drawing.Size(633, 622)
        '
        'UcSentencingPanel3
        '
        Me.UcSentencingPanel3.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel3.CodeLookupGroup = "ConfinementLengthCode"
        Me.UcSentencingPanel3.CodeTitle = "Length Code"
        Me.UcSentencingPanel3.CodeVisible = True
        Me.UcSentencingPanel3.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel3.ConditionsTitle = "XXX"
        Me.UcSentencingPanel3.ConditionsVisible = True
        Me.UcSentencingPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel3.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel3.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel3.Name = "UcSentencingPanel3"
        Me.UcSentencingPanel3.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel3.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel3.TabIndex = 206
        Me.UcSentencingPanel3.TypeLookupGroup = "ConfinementType"
        Me.UcSentencingPanel3.TypeTitle = "Confinement Type"
        Me.UcSentencingPanel3.TypeVisible = True
        '
        'UltraTabPageControl20
        '
        Me.UltraTabPageControl20.Controls.Add(Me.UcSentencingPanel4)
        Me.UltraTabPageControl20.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl20.Name = "UltraTabPageControl20"
        Me.UltraTabPageControl20.Size = New System.Drawing.Size(633, 622)
        '
        'UcSentencingPanel4
        '
        Me.UcSentencingPanel4.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel4.CodeLookupGroup = ""
        Me.UcSentencingPanel4.CodeTitle = ""
        Me.UcSentencingPanel4.CodeVisible = True
        Me.UcSentencingPanel4.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel4.ConditionsTitle = "XXX"
        Me.UcSentencingPanel4.ConditionsVisible = True
        Me.UcSentencingPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel4.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel4.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel4.Name = "UcSentencingPanel4"
        Me.UcSentencingPanel4.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel4.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel4.TabIndex = 207
        Me.UcSentencingPanel4.TypeLookupGroup = ""
        Me.UcSentencingPanel4.TypeTitle = ""
        Me.UcSentencingPanel4.TypeVisible = True
        '
        'UltraTabPageControl21
        '
        Me.UltraTabPageControl21.Controls.Add(Me.UcSentencingPanel5)
        Me.UltraTabPageControl21.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl21.Name = "UltraTabPageControl21"
        Me.UltraTabPageControl21.Size = New System.Drawing.Size(633, 622)
        '
        'UcSentencingPanel5
        '
        Me.UcSentencingPanel5.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel5.CodeLookupGroup = "CreditTimeServedCode"
        Me.UcSentencingPanel5.CodeTitle = "Length Code"
        Me.UcSentencingPanel5.CodeVisible = True
        Me.UcSentencingPanel5.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel5.ConditionsTitle = "XXX"
        Me.UcSentencingPanel5.ConditionsVisible = True
        Me.UcSentencingPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel5.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel5.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel5.Name = "UcSentencingPanel5"
        Me.UcSentencingPanel5.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel5.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel5.TabIndex = 208
        Me.UcSentencingPanel5.TypeLookupGroup = ""
        Me.UcSentencingPanel5.TypeTitle = ""
        Me.UcSentencingPanel5.TypeVisible = True
        '
        'UltraTabPageControl22
        '
        Me.UltraTabPageControl22.Controls.Add(Me.UcSentencingPanel6)
        Me.UltraTabPageControl22.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl22.Name = "UltraTabPageControl22"
        Me.UltraTabPageControl22.Size = New System.Drawing.Size(633, 622)
        '
        'UcSentencingPanel6
        '
        Me.UcSentencingPanel6.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel6.CodeLookupGroup = ""
        Me.UcSentencingPanel6.CodeTitle = ""
        Me.UcSentencingPanel6.CodeVisible = True
        Me.UcSentencingPanel6.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel6.ConditionsTitle = "XXX"
        Me.UcSentencingPanel6.ConditionsVisible = True
        Me.UcSentencingPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel6.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel6.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel6.Name = "UcSentencingPanel6"
        Me.UcSentencingPanel6.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel6.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel6.TabIndex = 209
        Me.UcSentencingPanel6.TypeLookupGroup = ""
        Me.UcSentencingPanel6.TypeTitle = ""
        Me.UcSentencingPanel6.TypeVisible = True
        '
        'UltraTabPageControl23
        '
        Me.UltraTabPageControl23.Controls.Add(Me.UcSentencingPanel7)
    End Sub

End Class
