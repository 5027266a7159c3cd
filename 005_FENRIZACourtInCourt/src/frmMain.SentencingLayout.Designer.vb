Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab13 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab16 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab17 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab18 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab19 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab20 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.lkpCountyOfSupervision.Name = "lkpCountyOfSupervision"
        Me.lkpCountyOfSupervision.SelectedItem = Nothing
        Me.lkpCountyOfSupervision.Size = New System.Drawing.Size(190, 86)
        Me.lkpCountyOfSupervision.TabIndex = 0
        Me.lkpCountyOfSupervision.Title = "County of Supervision"
        '
        'UltraTabPageControl15
        '
        Me.UltraTabPageControl15.Controls.Add(Me.pnlProvisionsNotes)
        Me.UltraTabPageControl15.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl15.Name = "UltraTabPageControl15"
        Me.UltraTabPageControl15.Size = New System.Drawing.Size(881, 562)
        '
        'pnlProvisionsNotes
        '
        Me.pnlProvisionsNotes.AutoScroll = True
        Me.pnlProvisionsNotes.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlProvisionsNotes.Controls.Add(Me.pnlSpecialProvisions)
        Me.pnlProvisionsNotes.Controls.Add(Me.pnlProvisions)
        Me.pnlProvisionsNotes.Controls.Add(Me.pnlSentencingNotesOtherBg)
        Me.pnlProvisionsNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProvisionsNotes.Font = New System.Drawing.Font("Candara", 10.0!)
        Me.pnlProvisionsNotes.Location = New System.Drawing.Point(0, 0)
        Me.pnlProvisionsNotes.Name = "pnlProvisionsNotes"
        Me.pnlProvisionsNotes.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlProvisionsNotes.Size = New System.Drawing.Size(881, 562)
        Me.pnlProvisionsNotes.TabIndex = 2
        '
        'pnlSpecialProvisions
        '
        Me.pnlSpecialProvisions.Controls.Add(Me.lkpSpecialProvisions)
        Me.pnlSpecialProvisions.Location = New System.Drawing.Point(190, 1)
        Me.pnlSpecialProvisions.Name = "pnlSpecialProvisions"
        Me.pnlSpecialProvisions.Size = New System.Drawing.Size(190, 217)
        Me.pnlSpecialProvisions.TabIndex = 212
        '
        'lkpSpecialProvisions
        '
        Me.lkpSpecialProvisions.AllowMultiple = True
        Me.lkpSpecialProvisions.BaseItem = Nothing
        Me.lkpSpecialProvisions.Code = ""
        Me.lkpSpecialProvisions.Dock = System.Windows.Forms.DockStyle.Top
        Me.lkpSpecialProvisions.FieldName = ""
        Me.lkpSpecialProvisions.Location = New System.Drawing.Point(0, 0)
        Me.lkpSpecialProvisions.LookupGroup = "SpecialSentenceProvision"
        Me.lkpSpecialProvisions.MultipleType = CourtControls.LookupPanel_Button.enumMultipleType.MarkAll
        Me.lkpSpecialProvisions.Name = "lkpSpecialProvisions"
        Me.lkpSpecialProvisions.SelectedItem = Nothing
        Me.lkpSpecialProvisions.Size = New System.Drawing.Size(190, 86)
        Me.lkpSpecialProvisions.TabIndex = 1
        Me.lkpSpecialProvisions.Title = "Special Provisions"
        '
        'pnlProvisions
        '
        Me.pnlProvisions.Controls.Add(Me.lkpProvisions)
        Me.pnlProvisions.Location = New System.Drawing.Point(0, 1)
        Me.pnlProvisions.Name = "pnlProvisions"
        Me.pnlProvisions.Size = New System.Drawing.Size(190, 217)
        Me.pnlProvisions.TabIndex = 211
        '
        'lkpProvisions
        '
        Me.lkpProvisions.AllowMultiple = True
        Me.lkpProvisions.BaseItem = Nothing
        Me.lkpProvisions.Code = ""
        Me.lkpProvisions.Dock = System.Windows.Forms.DockStyle.Top
        Me.lkpProvisions.FieldName = ""
        Me.lkpProvisions.Location = New System.Drawing.Point(0, 0)
        Me.lkpProvisions.LookupGroup = "SentenceProvision"
        Me.lkpProvisions.MultipleType = CourtControls.LookupPanel_Button.enumMultipleType.MarkNone
        Me.lkpProvisions.Name = "lkpProvisions"
        Me.lkpProvisions.SelectedItem = Nothing
        Me.lkpProvisions.Size = New System.Drawing.Size(190, 86)
        Me.lkpProvisions.TabIndex = 0
        Me.lkpProvisions.Title = "Provisions"
        '
        'pnlSentencingNotesOtherBg
        '
        Me.pnlSentencingNotesOtherBg.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlSentencingNotesOtherBg.Controls.Add(Me.pnlSentenceNotes)
        Me.pnlSentencingNotesOtherBg.Location = New System.Drawing.Point(386, 1)
        Me.pnlSentencingNotesOtherBg.Name = "pnlSentencingNotesOtherBg"
        Me.pnlSentencingNotesOtherBg.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlSentencingNotesOtherBg.Size = New System.Drawing.Size(370, 217)
        Me.pnlSentencingNotesOtherBg.TabIndex = 210
        '
        'pnlSentenceNotes
        '
        Me.pnlSentenceNotes.BackColor = System.Drawing.Color.Silver
        Me.pnlSentenceNotes.Controls.Add(Me.lblSentencingNotesOther)
        Me.pnlSentenceNotes.Controls.Add(Me.txtNotes)
        Me.pnlSentenceNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentenceNotes.Location = New System.Drawing.Point(1, 1)
        Me.pnlSentenceNotes.Name = "pnlSentenceNotes"
        Me.pnlSentenceNotes.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlSentenceNotes.Size = New System.Drawing.Size(368, 215)
        Me.pnlSentenceNotes.TabIndex = 208
        '
        'lblSentencingNotesOther
        '
        Me.lblSentencingNotesOther.AutoEllipsis = True
        Me.lblSentencingNotesOther.AutoSize = True
        Me.lblSentencingNotesOther.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSentencingNotesOther.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblSentencingNotesOther.Location = New System.Drawing.Point(1, 1)
        Me.lblSentencingNotesOther.Name = "lblSentencingNotesOther"
        Me.lblSentencingNotesOther.Size = New System.Drawing.Size(167, 16)
        Me.lblSentencingNotesOther.TabIndex = 0
        Me.lblSentencingNotesOther.Text = "Other Sentencing Notes"
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.Location = New System.Drawing.Point(9, 23)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(350, 183)
        Me.txtNotes.TabIndex = 208
        '
        'UltraTabPageControl36
        '
        Me.UltraTabPageControl36.Controls.Add(Me.pnlSentenceStatus)
        Me.UltraTabPageControl36.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl36.Name = "UltraTabPageControl36"
        Me.UltraTabPageControl36.Size = New System.Drawing.Size(881, 562)
        '
        'pnlSentenceStatus
        '
        Me.pnlSentenceStatus.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSentenceStatus.Controls.Add(Me.PanelSentenceStatus)
        Me.pnlSentenceStatus.Controls.Add(Me.txtChargeCount)
        Me.pnlSentenceStatus.Controls.Add(Me.lblChargeCount)
        Me.pnlSentenceStatus.Controls.Add(Me.txtCaseNumber)
        Me.pnlSentenceStatus.Controls.Add(Me.lblCaseNumber)
        Me.pnlSentenceStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentenceStatus.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentenceStatus.Name = "pnlSentenceStatus"
        Me.pnlSentenceStatus.Size = New System.Drawing.Size(881, 562)
        Me.pnlSentenceStatus.TabIndex = 0
        '
        'PanelSentenceStatus
        '
        Me.PanelSentenceStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSentenceStatus.Location = New System.Drawing.Point(0, 0)
        Me.PanelSentenceStatus.Name = "PanelSentenceStatus"
        Me.PanelSentenceStatus.Size = New System.Drawing.Size(881, 562)
        Me.PanelSentenceStatus.TabIndex = 212
        '
        'txtChargeCount
        '
        Me.txtChargeCount.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChargeCount.Location = New System.Drawing.Point(439, 582)
        Me.txtChargeCount.Name = "txtChargeCount"
        Me.txtChargeCount.Size = New System.Drawing.Size(205, 21)
        Me.txtChargeCount.TabIndex = 209
        Me.txtChargeCount.Visible = False
        '
        'lblChargeCount
        '
        Me.lblChargeCount.AutoSize = True
        Me.lblChargeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargeCount.Location = New System.Drawing.Point(315, 585)
        Me.lblChargeCount.Name = "lblChargeCount"
        Me.lblChargeCount.Size = New System.Drawing.Size(119, 17)
        Me.lblChargeCount.TabIndex = 208
        Me.lblChargeCount.Text = "CHARGE COUNT"
        Me.lblChargeCount.Visible = False
        '
        'txtCaseNumber
        '
        Me.txtCaseNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCaseNumber.Location = New System.Drawing.Point(439, 555)
        Me.txtCaseNumber.Name = "txtCaseNumber"
        Me.txtCaseNumber.Size = New System.Drawing.Size(205, 21)
        Me.txtCaseNumber.TabIndex = 207
        Me.txtCaseNumber.Visible = False
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(315, 555)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(107, 17)
        Me.lblCaseNumber.TabIndex = 206
        Me.lblCaseNumber.Text = "CASE NUMBER"
        Me.lblCaseNumber.Visible = False
        '
        'UltraTabPageControl39
        '
        Me.UltraTabPageControl39.Controls.Add(Me.pnlSentencingFees)
        Me.UltraTabPageControl39.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl39.Name = "UltraTabPageControl39"
        Me.UltraTabPageControl39.Size = New System.Drawing.Size(881, 562)
        '
        'pnlSentencingFees
        '
        Me.pnlSentencingFees.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSentencingFees.Controls.Add(Me.fgSentencingFees)
        Me.pnlSentencingFees.Controls.Add(Me.pnlSentencingFeesToolbar)
        Me.pnlSentencingFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentencingFees.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingFees.Name = "pnlSentencingFees"
        Me.pnlSentencingFees.Size = New System.Drawing.Size(881, 562)
        Me.pnlSentencingFees.TabIndex = 213
        '
        'fgSentencingFees
        '
        Me.fgSentencingFees.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSentencingFees.AutoGenerateColumns = False
        Me.fgSentencingFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgSentencingFees.ColumnInfo = resources.GetString("fgSentencingFees.ColumnInfo")
        Me.fgSentencingFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSentencingFees.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.fgSentencingFees.Location = New System.Drawing.Point(0, 79)
        Me.fgSentencingFees.Name = "fgSentencingFees"
        Me.fgSentencingFees.Rows.Count = 1
        Me.fgSentencingFees.Rows.DefaultSize = 20
        Me.fgSentencingFees.Rows.MinSize = 30
        Me.fgSentencingFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgSentencingFees.Size = New System.Drawing.Size(881, 483)
        Me.fgSentencingFees.StyleInfo = resources.GetString("fgSentencingFees.StyleInfo")
        Me.fgSentencingFees.TabIndex = 12
        '
        'pnlSentencingFeesToolbar
        '
        Me.pnlSentencingFeesToolbar.BackColor = System.Drawing.Color.Transparent
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.lblBalanceDueAmt)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.Label12)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.btnSentencingAddLien)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.btnSentencingManageLiens)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.btnSentencingWaiveFees)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.btnSentencingAssessAllFees)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.btnSentencingAddFeeGroup)
        Me.pnlSentencingFeesToolbar.Controls.Add(Me.btnSentencingAddFee)
        Me.pnlSentencingFeesToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSentencingFeesToolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlSentencingFeesToolbar.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingFeesToolbar.Name = "pnlSentencingFeesToolbar"
        Me.pnlSentencingFeesToolbar.Size = New System.Drawing.Size(881, 79)
        Me.pnlSentencingFeesToolbar.TabIndex = 1
        '
        'lblBalanceDueAmt
        '
        Me.lblBalanceDueAmt.AutoSize = True
        Me.lblBalanceDueAmt.BackColor = System.Drawing.Color.Gainsboro
        Me.lblBalanceDueAmt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceDueAmt.Location = New System.Drawing.Point(118, 7)
        Me.lblBalanceDueAmt.Name = "lblBalanceDueAmt"
        Me.lblBalanceDueAmt.Size = New System.Drawing.Size(76, 16)
        Me.lblBalanceDueAmt.TabIndex = 227
        Me.lblBalanceDueAmt.Text = "$1000.00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 16)
        Me.Label12.TabIndex = 226
        Me.Label12.Text = "Balance Due:"
        '
        'btnSentencingAddLien
        '
        Me.btnSentencingAddLien.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingAddLien.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSentencingAddLien.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingAddLien.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingAddLien.Location = New System.Drawing.Point(703, 29)
        Me.btnSentencingAddLien.Name = "btnSentencingAddLien"
        Me.btnSentencingAddLien.Size = New System.Drawing.Size(134, 40)
        Me.btnSentencingAddLien.TabIndex = 225
        Me.btnSentencingAddLien.Tag = "False"
        Me.btnSentencingAddLien.Text = "ADD LIEN"
        '
        'btnSentencingManageLiens
        '
        Me.btnSentencingManageLiens.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingManageLiens.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSentencingManageLiens.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingManageLiens.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingManageLiens.Location = New System.Drawing.Point(563, 29)
        Me.btnSentencingManageLiens.Name = "btnSentencingManageLiens"
        Me.btnSentencingManageLiens.Size = New System.Drawing.Size(134, 40)
        Me.btnSentencingManageLiens.TabIndex = 218
        Me.btnSentencingManageLiens.Tag = "False"
        Me.btnSentencingManageLiens.Text = "MANAGE LIENS"
        '
        'btnSentencingWaiveFees
        '
        Me.btnSentencingWaiveFees.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingWaiveFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSentencingWaiveFees.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingWaiveFees.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingWaiveFees.Location = New System.Drawing.Point(423, 28)
        Me.btnSentencingWaiveFees.Name = "btnSentencingWaiveFees"
        Me.btnSentencingWaiveFees.Size = New System.Drawing.Size(134, 40)
        Me.btnSentencingWaiveFees.TabIndex = 217
        Me.btnSentencingWaiveFees.Tag = "False"
        Me.btnSentencingWaiveFees.Text = "WAIVE FEES"
        '
        'btnSentencingAssessAllFees
        '
        Me.btnSentencingAssessAllFees.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingAssessAllFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSentencingAssessAllFees.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingAssessAllFees.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingAssessAllFees.Location = New System.Drawing.Point(283, 29)
        Me.btnSentencingAssessAllFees.Name = "btnSentencingAssessAllFees"
        Me.btnSentencingAssessAllFees.Size = New System.Drawing.Size(134, 40)
        Me.btnSentencingAssessAllFees.TabIndex = 215
        Me.btnSentencingAssessAllFees.Tag = "False"
        Me.btnSentencingAssessAllFees.Text = "ASSESS ALL FEES"
        '
        'btnSentencingAddFeeGroup
        '
        Me.btnSentencingAddFeeGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingAddFeeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSentencingAddFeeGroup.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingAddFeeGroup.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingAddFeeGroup.Location = New System.Drawing.Point(143, 29)
        Me.btnSentencingAddFeeGroup.Name = "btnSentencingAddFeeGroup"
        Me.btnSentencingAddFeeGroup.Size = New System.Drawing.Size(134, 40)
        Me.btnSentencingAddFeeGroup.TabIndex = 214
        Me.btnSentencingAddFeeGroup.Tag = "False"
        Me.btnSentencingAddFeeGroup.Text = "ADD FEE GROUP"
        '
        'btnSentencingAddFee
        '
        Me.btnSentencingAddFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingAddFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSentencingAddFee.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingAddFee.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingAddFee.Location = New System.Drawing.Point(3, 29)
        Me.btnSentencingAddFee.Name = "btnSentencingAddFee"
        Me.btnSentencingAddFee.Size = New System.Drawing.Size(134, 40)
        Me.btnSentencingAddFee.TabIndex = 213
        Me.btnSentencingAddFee.Tag = "False"
        Me.btnSentencingAddFee.Text = "ADD FEE"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.AutoScroll = True
        Me.UltraTabPageControl2.AutoScrollMinSize = New System.Drawing.Size(1083, 700)
        Me.UltraTabPageControl2.Controls.Add(Me.pnlSentLeft)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(1085, 899)
        '
        'pnlSentLeft
        '
        Me.pnlSentLeft.Controls.Add(Me.pnlSentencingMain)
        Me.pnlSentLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentLeft.Name = "pnlSentLeft"
        Me.pnlSentLeft.Size = New System.Drawing.Size(1085, 899)
        Me.pnlSentLeft.TabIndex = 4
        '
        'pnlSentencingMain
        '
        Me.pnlSentencingMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSentencingMain.Controls.Add(Me.pnlSentencingBg)
        Me.pnlSentencingMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentencingMain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSentencingMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingMain.Name = "pnlSentencingMain"
        Me.pnlSentencingMain.Size = New System.Drawing.Size(1085, 899)
        Me.pnlSentencingMain.TabIndex = 1
        '
        'pnlSentencingBg
        '
        Me.pnlSentencingBg.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSentencingBg.Controls.Add(Me.pnlSentencing)
        Me.pnlSentencingBg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentencingBg.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingBg.Name = "pnlSentencingBg"
        Me.pnlSentencingBg.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlSentencingBg.Size = New System.Drawing.Size(1085, 899)
        Me.pnlSentencingBg.TabIndex = 201
        '
        'pnlSentencing
        '
        Me.pnlSentencing.AutoScroll = True
        Me.pnlSentencing.AutoScrollMinSize = New System.Drawing.Size(843, 600)
        Me.pnlSentencing.AutoSize = True
        Me.pnlSentencing.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSentencing.Controls.Add(Me.utcSentencing)
        Me.pnlSentencing.Controls.Add(Me.Panel18)
        Me.pnlSentencing.Controls.Add(Me.UltraSplitter1)
        Me.pnlSentencing.Controls.Add(Me.ChargesPanel)
        Me.pnlSentencing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentencing.Location = New System.Drawing.Point(1, 1)
        Me.pnlSentencing.Name = "pnlSentencing"
        Me.pnlSentencing.Size = New System.Drawing.Size(1083, 897)
        Me.pnlSentencing.TabIndex = 0
        '
        'utcSentencing
        '
        Appearance7.BorderColor = System.Drawing.Color.Transparent
        Appearance7.BorderColor2 = System.Drawing.Color.Transparent
        Appearance7.ImageBackground = Global.FENRIZA.Court.InCourt.My.Resources.Resources.ButtonBackgroundSelectedRounded
        Appearance7.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 1)
        Appearance7.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.utcSentencing.ActiveTabAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.BackColor2 = System.Drawing.Color.Transparent
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BorderColor = System.Drawing.Color.Transparent
        Appearance8.BorderColor2 = System.Drawing.Color.Transparent
        Appearance8.FontData.BoldAsString = "False"
        Appearance8.FontData.Name = "Microsoft Sans Serif"
        Appearance8.FontData.SizeInPoints = 9.0!
        Appearance8.ForeColor = System.Drawing.Color.Black
        Appearance8.ImageBackground = Global.FENRIZA.Court.InCourt.My.Resources.Resources.ButtonBackgroundRounded1
        Appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.utcSentencing.Appearance = Appearance8
        Me.utcSentencing.Controls.Add(Me.tabShared)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl3)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl4)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl5)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl6)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl7)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl8)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl9)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl10)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl11)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl12)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl15)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl36)
        Me.utcSentencing.Controls.Add(Me.UltraTabPageControl39)
        Me.utcSentencing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcSentencing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.utcSentencing.ImageSize = New System.Drawing.Size(24, 24)
        Me.utcSentencing.InterTabSpacing = New Infragistics.Win.DefaultableInteger(1)
        Me.utcSentencing.Location = New System.Drawing.Point(0, 333)
        Me.utcSentencing.Margin = New System.Windows.Forms.Padding(1)
        Me.utcSentencing.Name = "utcSentencing"
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.BackColor2 = System.Drawing.Color.Transparent
        Appearance3.BackColorDisabled = System.Drawing.Color.Transparent
        Appearance3.BorderColor = System.Drawing.Color.Transparent
        Appearance3.BorderColor2 = System.Drawing.Color.Transparent
        Me.utcSentencing.ScrollButtonAppearance = Appearance3
        Me.utcSentencing.SharedControlsPage = Me.tabShared
        Me.utcSentencing.Size = New System.Drawing.Size(1083, 564)
        Me.utcSentencing.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio2005
        Appearance39.BorderColor = System.Drawing.Color.Transparent
        Appearance39.BorderColor2 = System.Drawing.Color.Transparent
        Me.utcSentencing.TabHeaderAreaAppearance = Appearance39
        Me.utcSentencing.TabIndex = 203
        Me.utcSentencing.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowOverlapped
        Me.utcSentencing.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        Me.utcSentencing.TabPadding = New System.Drawing.Size(0, 0)
        Appearance4.FontData.BoldAsString = "False"
        Appearance4.FontData.ItalicAsString = "False"
        UltraTab1.ActiveAppearance = Appearance4
        UltraTab1.Key = "PROBATION"
        UltraTab1.TabPage = Me.UltraTabPageControl3
        UltraTab1.Text = "PROBATION"
        UltraTab2.Key = "CONFINEMENT (MAX)"
        UltraTab2.TabPage = Me.UltraTabPageControl4
        UltraTab2.Text = "CONFINEMENT"
        UltraTab11.Key = "CONFINEMENT (MIN)"
        UltraTab11.TabPage = Me.UltraTabPageControl5
        UltraTab11.Text = "CONFINEMENT (MIN)"
        UltraTab12.Key = "SUSPENDED"
        UltraTab12.TabPage = Me.UltraTabPageControl6
        UltraTab12.Text = "SUSPENDED"
        UltraTab13.Key = "CREDIT TIME SERVED"
        UltraTab13.TabPage = Me.UltraTabPageControl7
        UltraTab13.Text = "CREDIT TIME SERVED"
        UltraTab14.Key = "DRUG TERM"
        UltraTab14.TabPage = Me.UltraTabPageControl8
        UltraTab14.Text = "DRUG TERM"
        UltraTab15.Key = "DL SUSPENSION"
        UltraTab15.TabPage = Me.UltraTabPageControl10
        UltraTab15.Text = "DL SUSPENSION"
        UltraTab16.Key = "DL RESTRICTION"
        UltraTab16.TabPage = Me.UltraTabPageControl11
        UltraTab16.Text = "DL RESTRICTION"
        UltraTab17.Key = "COMMUNITY CONTROL"
        UltraTab17.TabPage = Me.UltraTabPageControl9
        UltraTab17.Text = "COMMUNITY CONTROL"
        UltraTab18.Key = "COMMUNITY SERVICE"
        UltraTab18.TabPage = Me.UltraTabPageControl12
        UltraTab18.Text = "COMMUNITY SERVICE"
        UltraTab19.Key = "PROVISIONS"
        UltraTab19.TabPage = Me.UltraTabPageControl15
        UltraTab19.Text = "PROVISIONS / NOTES"
        UltraTab20.Key = "SENTENCE STATUS"
        UltraTab20.TabPage = Me.UltraTabPageControl36
        UltraTab20.Text = "SENTENCE STATUS"
        UltraTab21.Key = "COSTS AND FINES"
        UltraTab21.TabPage = Me.UltraTabPageControl39
        UltraTab21.Text = "COSTS AND FINES"
        Me.utcSentencing.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab11, UltraTab12, UltraTab13, UltraTab14, UltraTab15, UltraTab16, UltraTab17, UltraTab18, UltraTab19, UltraTab20, UltraTab21})
        Me.utcSentencing.TabSize = New System.Drawing.Size(0, 200)
        Me.utcSentencing.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        Me.utcSentencing.UseMnemonics = Infragistics.Win.DefaultableBoolean.[False]
        Me.utcSentencing.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'tabShared
        '
        Me.tabShared.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabShared.Name = "tabShared"
        Me.tabShared.Size = New System.Drawing.Size(881, 562)
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Panel30)
        Me.Panel18.Controls.Add(Me.Panel27)
        Me.Panel18.Controls.Add(Me.Panel24)
        Me.Panel18.Controls.Add(Me.Panel21)
        Me.Panel18.Controls.Add(Me.Panel1)
        Me.Panel18.Controls.Add(Me.Panel16)
        Me.Panel18.Controls.Add(Me.Panel11)
        Me.Panel18.Controls.Add(Me.Panel2)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 139)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(1083, 194)
        Me.Panel18.TabIndex = 205
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.Silver
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.Label8)
        Me.Panel30.Controls.Add(Me.pnlSentenceEffectiveDate)
        Me.Panel30.Location = New System.Drawing.Point(226, 100)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(215, 88)
        Me.Panel30.TabIndex = 231
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label8.Location = New System.Drawing.Point(3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 18)
        Me.Label8.TabIndex = 203
        Me.Label8.Text = "Sentence Effective Date"
        '
        'pnlSentenceEffectiveDate
        '
        Me.pnlSentenceEffectiveDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlSentenceEffectiveDate.Controls.Add(Me.Panel28)
        Me.pnlSentenceEffectiveDate.Location = New System.Drawing.Point(6, 27)
        Me.pnlSentenceEffectiveDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlSentenceEffectiveDate.Name = "pnlSentenceEffectiveDate"
        Me.pnlSentenceEffectiveDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlSentenceEffectiveDate.TabIndex = 201
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.Silver
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.btnSentenceEffectiveDate)
        Me.Panel28.Controls.Add(Me.dtpSentenceEffectiveDate)
        Me.Panel28.Controls.Add(Me.Panel29)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel28.Location = New System.Drawing.Point(0, 0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(142, 43)
        Me.Panel28.TabIndex = 0
        '
        'btnSentenceEffectiveDate
        '
        Me.btnSentenceEffectiveDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSentenceEffectiveDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentenceEffectiveDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSentenceEffectiveDate.ForeColor = System.Drawing.Color.Black
        Me.btnSentenceEffectiveDate.GlowColor = System.Drawing.Color.White
        Me.btnSentenceEffectiveDate.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Calendar_32
        Me.btnSentenceEffectiveDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSentenceEffectiveDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentenceEffectiveDate.Location = New System.Drawing.Point(88, 0)
        Me.btnSentenceEffectiveDate.Name = "btnSentenceEffectiveDate"
        Me.btnSentenceEffectiveDate.Size = New System.Drawing.Size(49, 41)
        Me.btnSentenceEffectiveDate.TabIndex = 141
        Me.btnSentenceEffectiveDate.Tag = ""
        '
        'dtpSentenceEffectiveDate
        '
        Me.dtpSentenceEffectiveDate.Location = New System.Drawing.Point(125, 12)
        Me.dtpSentenceEffectiveDate.Name = "dtpSentenceEffectiveDate"
        Me.dtpSentenceEffectiveDate.Size = New System.Drawing.Size(10, 23)
        Me.dtpSentenceEffectiveDate.TabIndex = 142
        '
        'Panel29
        '
        Me.Panel29.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel29.BackColor = System.Drawing.SystemColors.Window
        Me.Panel29.Controls.Add(Me.txtSentenceEffectiveDate)
        Me.Panel29.Location = New System.Drawing.Point(3, 6)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(82, 29)
        Me.Panel29.TabIndex = 3
        '
        'txtSentenceEffectiveDate
        '
        Me.txtSentenceEffectiveDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSentenceEffectiveDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSentenceEffectiveDate.Location = New System.Drawing.Point(1, 3)
        Me.txtSentenceEffectiveDate.Name = "txtSentenceEffectiveDate"
        Me.txtSentenceEffectiveDate.Size = New System.Drawing.Size(78, 24)
        Me.txtSentenceEffectiveDate.TabIndex = 7
        Me.txtSentenceEffectiveDate.Text = "10/24/1966"
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.Silver
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.lblSentenceImposedDate)
        Me.Panel27.Controls.Add(Me.pnlSentenceImposedDate)
        Me.Panel27.Location = New System.Drawing.Point(6, 100)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(214, 88)
        Me.Panel27.TabIndex = 230
        '
        'lblSentenceImposedDate
        '
        Me.lblSentenceImposedDate.AutoSize = True
        Me.lblSentenceImposedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblSentenceImposedDate.Location = New System.Drawing.Point(3, 4)
        Me.lblSentenceImposedDate.Name = "lblSentenceImposedDate"
        Me.lblSentenceImposedDate.Size = New System.Drawing.Size(166, 18)
        Me.lblSentenceImposedDate.TabIndex = 202
        Me.lblSentenceImposedDate.Text = "Sentence Imposed Date"
        '
        'pnlSentenceImposedDate
        '
        Me.pnlSentenceImposedDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlSentenceImposedDate.Controls.Add(Me.Panel25)
        Me.pnlSentenceImposedDate.Location = New System.Drawing.Point(6, 27)
        Me.pnlSentenceImposedDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlSentenceImposedDate.Name = "pnlSentenceImposedDate"
        Me.pnlSentenceImposedDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlSentenceImposedDate.TabIndex = 200
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Silver
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.btnSentenceImposedDate)
        Me.Panel25.Controls.Add(Me.dtpSentenceImposedDate)
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(142, 43)
        Me.Panel25.TabIndex = 0
        '
        'btnSentenceImposedDate
        '
        Me.btnSentenceImposedDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSentenceImposedDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentenceImposedDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSentenceImposedDate.ForeColor = System.Drawing.Color.Black
        Me.btnSentenceImposedDate.GlowColor = System.Drawing.Color.White
        Me.btnSentenceImposedDate.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Calendar_32
        Me.btnSentenceImposedDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSentenceImposedDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentenceImposedDate.Location = New System.Drawing.Point(88, 0)
        Me.btnSentenceImposedDate.Name = "btnSentenceImposedDate"
        Me.btnSentenceImposedDate.Size = New System.Drawing.Size(49, 41)
        Me.btnSentenceImposedDate.TabIndex = 141
        Me.btnSentenceImposedDate.Tag = ""
        '
        'dtpSentenceImposedDate
        '
        Me.dtpSentenceImposedDate.Location = New System.Drawing.Point(125, 12)
        Me.dtpSentenceImposedDate.Name = "dtpSentenceImposedDate"
        Me.dtpSentenceImposedDate.Size = New System.Drawing.Size(10, 23)
        Me.dtpSentenceImposedDate.TabIndex = 142
        '
        'Panel26
        '
        Me.Panel26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel26.BackColor = System.Drawing.SystemColors.Window
        Me.Panel26.Controls.Add(Me.txtSentenceImposedDate)
        Me.Panel26.Location = New System.Drawing.Point(3, 6)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(82, 29)
        Me.Panel26.TabIndex = 3
        '
        'txtSentenceImposedDate
        '
        Me.txtSentenceImposedDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSentenceImposedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSentenceImposedDate.Location = New System.Drawing.Point(1, 3)
        Me.txtSentenceImposedDate.Name = "txtSentenceImposedDate"
        Me.txtSentenceImposedDate.Size = New System.Drawing.Size(78, 24)
        Me.txtSentenceImposedDate.TabIndex = 6
        Me.txtSentenceImposedDate.Text = "10/24/1966"
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.Silver
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.ChargeCode)
        Me.Panel24.Controls.Add(Me.Label13)
        Me.Panel24.Controls.Add(Me.chkOverride)
        Me.Panel24.Location = New System.Drawing.Point(448, 100)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(288, 88)
        Me.Panel24.TabIndex = 229
        '
        'ChargeCode
        '
        Me.ChargeCode.AutoEllipsis = True
        Me.ChargeCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ChargeCode.ComboItem = Nothing
        Me.ChargeCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChargeCode.DisplayMemberMode = CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.ChargeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChargeCode.ForeColor = System.Drawing.Color.Black
        Me.ChargeCode.GlowColor = System.Drawing.Color.White
        Me.ChargeCode.ICP = False
        Me.ChargeCode.ICPComboCollectionName = ""
        Me.ChargeCode.ICPSelectionTitle = ""
        Me.ChargeCode.ICPSelectType = CourtControls.Touch.LookupButton.eICPSelectType.Combo
        Me.ChargeCode.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.ChargeCode.Location = New System.Drawing.Point(6, 24)
        Me.ChargeCode.Lookup = Nothing
        Me.ChargeCode.Name = "ChargeCode"
        Me.ChargeCode.Selected_Silent = False
        Me.ChargeCode.Size = New System.Drawing.Size(128, 55)
        Me.ChargeCode.TabIndex = 216
        Me.ChargeCode.Tag = "EditCharge"
        Me.ChargeCode.Text = "EDIT CHARGE"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 18)
        Me.Label13.TabIndex = 218
        Me.Label13.Text = "Statute"
        '
        'chkOverride
        '
        Me.chkOverride.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverride.Location = New System.Drawing.Point(167, 25)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Size = New System.Drawing.Size(109, 43)
        Me.chkOverride.TabIndex = 221
        Me.chkOverride.Text = "Override Filter Statutes"
        Me.chkOverride.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.Silver
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.btnSentencingJudge)
        Me.Panel21.Controls.Add(Me.Label9)
        Me.Panel21.Location = New System.Drawing.Point(741, 100)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(255, 88)
        Me.Panel21.TabIndex = 205
        '
        'btnSentencingJudge
        '
        Me.btnSentencingJudge.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSentencingJudge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSentencingJudge.ForeColor = System.Drawing.Color.Black
        Me.btnSentencingJudge.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSentencingJudge.Location = New System.Drawing.Point(6, 25)
        Me.btnSentencingJudge.Name = "btnSentencingJudge"
        Me.btnSentencingJudge.Size = New System.Drawing.Size(241, 54)
        Me.btnSentencingJudge.TabIndex = 2
        Me.btnSentencingJudge.Tag = "False"
        Me.btnSentencingJudge.Text = "DISPOSITION"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Sentencing Judge"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnDispositionJudge)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(741, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(255, 88)
        Me.Panel1.TabIndex = 204
        '
        'btnDispositionJudge
        '
        Me.btnDispositionJudge.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDispositionJudge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnDispositionJudge.ForeColor = System.Drawing.Color.Black
        Me.btnDispositionJudge.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDispositionJudge.Location = New System.Drawing.Point(6, 24)
        Me.btnDispositionJudge.Name = "btnDispositionJudge"
        Me.btnDispositionJudge.Size = New System.Drawing.Size(241, 54)
        Me.btnDispositionJudge.TabIndex = 2
        Me.btnDispositionJudge.Tag = "False"
        Me.btnDispositionJudge.Text = "DISPOSITION"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Disposition Judge"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Silver
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.btnCourtActionTaken)
        Me.Panel16.Controls.Add(Me.Label7)
        Me.Panel16.Controls.Add(Me.pnlCourtDecisionDate)
        Me.Panel16.Location = New System.Drawing.Point(448, 6)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(287, 88)
        Me.Panel16.TabIndex = 2
        '
        'btnCourtActionTaken
        '
        Me.btnCourtActionTaken.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCourtActionTaken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCourtActionTaken.ForeColor = System.Drawing.Color.Black
        Me.btnCourtActionTaken.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCourtActionTaken.Location = New System.Drawing.Point(6, 23)
        Me.btnCourtActionTaken.Name = "btnCourtActionTaken"
        Me.btnCourtActionTaken.Size = New System.Drawing.Size(128, 54)
        Me.btnCourtActionTaken.TabIndex = 2
        Me.btnCourtActionTaken.Tag = "False"
        Me.btnCourtActionTaken.Text = "DISPOSITION"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Disposition"
        '
        'pnlCourtDecisionDate
        '
        Me.pnlCourtDecisionDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlCourtDecisionDate.Controls.Add(Me.Panel19)
        Me.pnlCourtDecisionDate.Location = New System.Drawing.Point(138, 23)
        Me.pnlCourtDecisionDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlCourtDecisionDate.Name = "pnlCourtDecisionDate"
        Me.pnlCourtDecisionDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlCourtDecisionDate.TabIndex = 198
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Silver
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.btnCourtDecisionDate)
        Me.Panel19.Controls.Add(Me.dtpCourtDecisionDate)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(142, 43)
        Me.Panel19.TabIndex = 0
        '
        'btnCourtDecisionDate
        '
        Me.btnCourtDecisionDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCourtDecisionDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCourtDecisionDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCourtDecisionDate.ForeColor = System.Drawing.Color.Black
        Me.btnCourtDecisionDate.GlowColor = System.Drawing.Color.White
        Me.btnCourtDecisionDate.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Calendar_32
        Me.btnCourtDecisionDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCourtDecisionDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCourtDecisionDate.Location = New System.Drawing.Point(88, 0)
        Me.btnCourtDecisionDate.Name = "btnCourtDecisionDate"
        Me.btnCourtDecisionDate.Size = New System.Drawing.Size(49, 41)
        Me.btnCourtDecisionDate.TabIndex = 141
        Me.btnCourtDecisionDate.Tag = ""
        '
        'dtpCourtDecisionDate
        '
        Me.dtpCourtDecisionDate.Location = New System.Drawing.Point(125, 12)
        Me.dtpCourtDecisionDate.Name = "dtpCourtDecisionDate"
        Me.dtpCourtDecisionDate.Size = New System.Drawing.Size(10, 23)
        Me.dtpCourtDecisionDate.TabIndex = 142
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.SystemColors.Window
        Me.Panel20.Controls.Add(Me.txtCourtDecisionDate)
        Me.Panel20.Location = New System.Drawing.Point(3, 6)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(82, 29)
        Me.Panel20.TabIndex = 3
        '
        'txtCourtDecisionDate
        '
        Me.txtCourtDecisionDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCourtDecisionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCourtDecisionDate.Location = New System.Drawing.Point(1, 3)
        Me.txtCourtDecisionDate.Name = "txtCourtDecisionDate"
        Me.txtCourtDecisionDate.Size = New System.Drawing.Size(78, 24)
        Me.txtCourtDecisionDate.TabIndex = 3
        Me.txtCourtDecisionDate.Text = "10/24/1966"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Silver
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.btnPlea)
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.pnlCourtFinalPleaEnteredDate)
        Me.Panel11.Location = New System.Drawing.Point(154, 6)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(288, 88)
        Me.Panel11.TabIndex = 1
        '
        'btnPlea
        '
        Me.btnPlea.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPlea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPlea.ForeColor = System.Drawing.Color.Black
        Me.btnPlea.InnerBorderColor = System.Drawing.Color.DimGray
        Me.btnPlea.Location = New System.Drawing.Point(6, 23)
        Me.btnPlea.Name = "btnPlea"
        Me.btnPlea.Size = New System.Drawing.Size(128, 54)
        Me.btnPlea.TabIndex = 4
        Me.btnPlea.Tag = "False"
        Me.btnPlea.Text = "PLEA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
