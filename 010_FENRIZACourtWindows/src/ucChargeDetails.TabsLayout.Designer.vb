Partial Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucChargeDetails))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Label10.BackColor = System.Drawing.Color.Transparent
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(3, 53)
        Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label10, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label10, "")
        Label10.Size = New System.Drawing.Size(75, 13)
        Label10.TabIndex = 31
        Label10.Text = "* Charge Cd"
        Appearance19.BackColor = System.Drawing.Color.Transparent
        UltraGroupBox4.Appearance = Appearance19
        UltraGroupBox4.Controls.Add(Me.luCourtChargeUnit)
        UltraGroupBox4.Controls.Add(Me.luCourtChargeRange)
        UltraGroupBox4.Controls.Add(Me.luCourtChargeWeapons)
        UltraGroupBox4.Controls.Add(Me.luCourtDrugType)
        UltraGroupBox4.Controls.Add(Me.ptbCourtAmount)
        UltraGroupBox4.Controls.Add(Me.Label12)
        UltraGroupBox4.Controls.Add(Me.Label13)
        UltraGroupBox4.Controls.Add(Me.Label14)
        UltraGroupBox4.Controls.Add(Me.Label15)
        UltraGroupBox4.Controls.Add(Me.Label16)
        UltraGroupBox4.Location = New System.Drawing.Point(685, 39)
        UltraGroupBox4.Name = "UltraGroupBox4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(UltraGroupBox4, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(UltraGroupBox4, "")
        UltraGroupBox4.Size = New System.Drawing.Size(308, 170)
        UltraGroupBox4.TabIndex = 4
        UltraGroupBox4.Text = "Charge &Qualifiers"
        luCourtChargeUnit.AllowedLookupCodes = ""
        luCourtChargeUnit.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionOnly
        luCourtChargeUnit.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoDisplay
        luCourtChargeUnit.FormattingEnabled = True
        luCourtChargeUnit.InGrid = False
        luCourtChargeUnit.Location = New System.Drawing.Point(72, 126)
        luCourtChargeUnit.LookupGroup = "ChargeUnit"
        luCourtChargeUnit.MaxWidth = CType(113, Short)
        luCourtChargeUnit.Name = "luCourtChargeUnit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(luCourtChargeUnit, "CourtChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(luCourtChargeUnit, "CaseCharge")
        luCourtChargeUnit.ReadOnly = False
        luCourtChargeUnit.SelectedCode = ""
        luCourtChargeUnit.SelectedItem = Nothing
        luCourtChargeUnit.SelectedValue = ""
        luCourtChargeUnit.Size = New System.Drawing.Size(113, 21)
        luCourtChargeUnit.TabAfterSelection = False
        luCourtChargeUnit.TabIndex = 4
        luCourtChargeRange.AllowedLookupCodes = ""
        luCourtChargeRange.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionOnly
        luCourtChargeRange.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoDisplay
        luCourtChargeRange.FormattingEnabled = True
        luCourtChargeRange.InGrid = False
        luCourtChargeRange.Location = New System.Drawing.Point(72, 75)
        luCourtChargeRange.LookupGroup = "ChargeRange"
        luCourtChargeRange.MaxWidth = CType(151, Short)
        luCourtChargeRange.Name = "luCourtChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(luCourtChargeRange, "CourtChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(luCourtChargeRange, "CaseCharge")
        luCourtChargeRange.ReadOnly = False
        luCourtChargeRange.SelectedCode = ""
        luCourtChargeRange.SelectedItem = Nothing
        luCourtChargeRange.SelectedValue = ""
        luCourtChargeRange.Size = New System.Drawing.Size(151, 21)
        luCourtChargeRange.TabAfterSelection = False
        luCourtChargeRange.TabIndex = 2
        luCourtChargeWeapons.AllowedLookupCodes = ""
        luCourtChargeWeapons.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionOnly
        luCourtChargeWeapons.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoDisplay
        luCourtChargeWeapons.FormattingEnabled = True
        luCourtChargeWeapons.InGrid = False
        luCourtChargeWeapons.Location = New System.Drawing.Point(72, 49)
        luCourtChargeWeapons.LookupGroup = "Weapon"
        luCourtChargeWeapons.MaxWidth = CType(113, Short)
        luCourtChargeWeapons.Name = "luCourtChargeWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(luCourtChargeWeapons, "CourtChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(luCourtChargeWeapons, "CaseCharge")
        luCourtChargeWeapons.ReadOnly = False
        luCourtChargeWeapons.SelectedCode = ""
        luCourtChargeWeapons.SelectedItem = Nothing
        luCourtChargeWeapons.SelectedValue = ""
        luCourtChargeWeapons.Size = New System.Drawing.Size(113, 21)
        luCourtChargeWeapons.TabAfterSelection = False
        luCourtChargeWeapons.TabIndex = 1
        luCourtDrugType.AllowedLookupCodes = ""
        luCourtDrugType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionOnly
        luCourtDrugType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NoDisplay
        luCourtDrugType.FormattingEnabled = True
        luCourtDrugType.InGrid = False
        luCourtDrugType.Location = New System.Drawing.Point(72, 22)
        luCourtDrugType.LookupGroup = "DrugType"
        luCourtDrugType.MaxWidth = CType(113, Short)
        luCourtDrugType.Name = "luCourtDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(luCourtDrugType, "CourtDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(luCourtDrugType, "CaseCharge")
        luCourtDrugType.ReadOnly = False
        luCourtDrugType.SelectedCode = ""
        luCourtDrugType.SelectedItem = Nothing
        luCourtDrugType.SelectedValue = ""
        luCourtDrugType.Size = New System.Drawing.Size(113, 21)
        luCourtDrugType.TabAfterSelection = False
        luCourtDrugType.TabIndex = 0
        ptbCourtAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.fenrizaCurrency
        ptbCourtAmount.Location = New System.Drawing.Point(72, 101)
        ptbCourtAmount.Name = "ptbCourtAmount"
        ptbCourtAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(ptbCourtAmount, "CourtChargeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(ptbCourtAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(ptbCourtAmount, "#,##0.00")
        ptbCourtAmount.Size = New System.Drawing.Size(67, 20)
        ptbCourtAmount.TabIndex = 3
        ptbCourtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(35, 130)
        Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label12, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label12, "")
        Label12.Size = New System.Drawing.Size(31, 13)
        Label12.TabIndex = 11
        Label12.Text = "Units"
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(23, 105)
        Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label13, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label13, "")
        Label13.Size = New System.Drawing.Size(43, 13)
        Label13.TabIndex = 9
        Label13.Text = "Amount"
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(27, 79)
        Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label14, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label14, "")
        Label14.Size = New System.Drawing.Size(39, 13)
        Label14.TabIndex = 7
        Label14.Text = "Range"
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(13, 53)
        Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label15, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label15, "")
        Label15.Size = New System.Drawing.Size(53, 13)
        Label15.TabIndex = 5
        Label15.Text = "Weapons"
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(9, 26)
        Label16.Name = "Label16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label16, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label16, "")
        Label16.Size = New System.Drawing.Size(57, 13)
        Label16.TabIndex = 3
        Label16.Text = "Drug Type"
        pnlSentencing.AutoScroll = True
        pnlSentencing.Enabled = False
        pnlSentencing.Location = New System.Drawing.Point(-10000, -10000)
        pnlSentencing.Name = "pnlSentencing"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pnlSentencing, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pnlSentencing, "")
        pnlSentencing.Size = New System.Drawing.Size(996, 391)
        UltraTabPageControl1.Controls.Add(Me.txtSentenceNotes)
        UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(UltraTabPageControl1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(UltraTabPageControl1, Nothing)
        UltraTabPageControl1.Size = New System.Drawing.Size(996, 391)
        txtSentenceNotes.AcceptsReturn = True
        txtSentenceNotes.AcceptsTab = True
        txtSentenceNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtSentenceNotes.Location = New System.Drawing.Point(13, 11)
        txtSentenceNotes.Multiline = True
        txtSentenceNotes.Name = "txtSentenceNotes"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtSentenceNotes, "SentenceNotes")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtSentenceNotes, "CaseCharge")
        txtSentenceNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        txtSentenceNotes.Size = New System.Drawing.Size(705, 365)
        txtSentenceNotes.TabIndex = 0
        UltraTabPageControl4.Controls.Add(Me.pnlProsRec)
        UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(UltraTabPageControl4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(UltraTabPageControl4, Nothing)
        UltraTabPageControl4.Size = New System.Drawing.Size(996, 391)
        pnlProsRec.Controls.Add(Me.qaProc)
        pnlProsRec.Dock = System.Windows.Forms.DockStyle.Fill
        pnlProsRec.Location = New System.Drawing.Point(0, 0)
        pnlProsRec.Name = "pnlProsRec"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pnlProsRec, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pnlProsRec, Nothing)
        pnlProsRec.Size = New System.Drawing.Size(996, 391)
        pnlProsRec.TabIndex = 0
        qaProc.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        qaProc.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        qaProc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        qaProc.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        qaProc.ColumnInfo = "2,1,0,0,0,95,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        qaProc.CourtTypeCode = ""
        qaProc.ExtendLastCol = True
        qaProc.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        qaProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        qaProc.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        qaProc.InitiallyShowReadOnlyFieldsAsEditable = True
        qaProc.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        qaProc.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        qaProc.Location = New System.Drawing.Point(16, 17)
        qaProc.Name = "qaProc"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(qaProc, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(qaProc, Nothing)
        qaProc.Rows.Count = 2
        qaProc.Rows.DefaultSize = 17
        qaProc.Rows.MinSize = 21
        qaProc.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        qaProc.ShowCellLabels = True
        qaProc.ShowFixedRow = True
        qaProc.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        qaProc.Size = New System.Drawing.Size(420, 357)
        qaProc.StyleInfo = resources.GetString("qaProc.StyleInfo")
        qaProc.TabIndex = 7
        qaProc.TemplateID = 0
        qaProc.TemplateKey = ""
        pnlRestitution.Location = New System.Drawing.Point(-10000, -10000)
        pnlRestitution.Name = "pnlRestitution"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pnlRestitution, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pnlRestitution, "")
        pnlRestitution.Size = New System.Drawing.Size(996, 391)
        pnlCitations.Location = New System.Drawing.Point(-10000, -10000)
        pnlCitations.Name = "pnlCitations"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pnlCitations, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pnlCitations, Nothing)
        pnlCitations.Size = New System.Drawing.Size(996, 391)
        UltraTabPageControl2.Controls.Add(Me.pdbAppealDate)
        UltraTabPageControl2.Controls.Add(Me.lblAppealDate)
        UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(UltraTabPageControl2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(UltraTabPageControl2, Nothing)
        UltraTabPageControl2.Size = New System.Drawing.Size(996, 391)
        pdbAppealDate.BackColor = System.Drawing.Color.AliceBlue
        pdbAppealDate.IsInFrmScanBatch = False
        pdbAppealDate.Location = New System.Drawing.Point(98, 12)
        pdbAppealDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        pdbAppealDate.MinDate = New Date(CType(0, Long))
        pdbAppealDate.Name = "pdbAppealDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pdbAppealDate, "AppealDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pdbAppealDate, "CaseCharge")
        pdbAppealDate.Size = New System.Drawing.Size(98, 21)
        pdbAppealDate.TabIndex = 47
        pdbAppealDate.Value = New Date(CType(0, Long))
        lblAppealDate.AutoSize = True
        lblAppealDate.BackColor = System.Drawing.Color.Transparent
        lblAppealDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblAppealDate.Location = New System.Drawing.Point(23, 16)
        lblAppealDate.Name = "lblAppealDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(lblAppealDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(lblAppealDate, "")
        lblAppealDate.Size = New System.Drawing.Size(66, 13)
        lblAppealDate.TabIndex = 48
        lblAppealDate.Text = "Appeal Date"
        UltraTabPageControl3.Controls.Add(Me.UltraGroupBox5)
        UltraTabPageControl3.Controls.Add(Me.grpImpoundment)
        UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(UltraTabPageControl3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(UltraTabPageControl3, Nothing)
        UltraTabPageControl3.Size = New System.Drawing.Size(996, 391)
        Appearance20.BackColor = System.Drawing.Color.Transparent
        UltraGroupBox5.Appearance = Appearance20
        UltraGroupBox5.Controls.Add(Me.btnAddVehicleOwner)
        UltraGroupBox5.Controls.Add(Me.btnAddLienHolder)
        UltraGroupBox5.Controls.Add(Me.cboLienHolder)
        UltraGroupBox5.Controls.Add(Me.cboVehicleOwner)
        UltraGroupBox5.Controls.Add(Me.Label33)
        UltraGroupBox5.Controls.Add(Me.Label35)
        UltraGroupBox5.Location = New System.Drawing.Point(3, 115)
        UltraGroupBox5.Name = "UltraGroupBox5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(UltraGroupBox5, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(UltraGroupBox5, "")
        UltraGroupBox5.Size = New System.Drawing.Size(722, 269)
        UltraGroupBox5.TabIndex = 17
        UltraGroupBox5.Text = "Owner / Lien Holder"
        UltraGroupBox5.UseMnemonic = False
        btnAddVehicleOwner.Location = New System.Drawing.Point(354, 20)
        btnAddVehicleOwner.Name = "btnAddVehicleOwner"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(btnAddVehicleOwner, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(btnAddVehicleOwner, Nothing)
        btnAddVehicleOwner.Size = New System.Drawing.Size(75, 23)
        btnAddVehicleOwner.TabIndex = 142
        btnAddVehicleOwner.Text = "Add New"
        btnAddVehicleOwner.UseVisualStyleBackColor = True
        btnAddLienHolder.Location = New System.Drawing.Point(354, 55)
        btnAddLienHolder.Name = "btnAddLienHolder"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(btnAddLienHolder, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(btnAddLienHolder, Nothing)
        btnAddLienHolder.Size = New System.Drawing.Size(75, 23)
        btnAddLienHolder.TabIndex = 141
        btnAddLienHolder.Text = "Add New"
        btnAddLienHolder.UseVisualStyleBackColor = True
        cboLienHolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLienHolder.DropDownWidth = 200
        cboLienHolder.FormattingEnabled = True
        cboLienHolder.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        cboLienHolder.GroupColor = System.Drawing.SystemColors.WindowText
        cboLienHolder.Location = New System.Drawing.Point(76, 57)
        cboLienHolder.Name = "cboLienHolder"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(cboLienHolder, "ImpoundmentLienHolderID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(cboLienHolder, "CaseCharge")
        cboLienHolder.FENRIZADisplayClass = "CaseParties"
        cboLienHolder.FENRIZADisplayMember = "DisplayName"
        cboLienHolder.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.fenrizaEqualTo
        cboLienHolder.FENRIZAFilter.Field = Nothing
        cboLienHolder.FENRIZAFilter.Value = Nothing
        cboLienHolder.FENRIZAValueMember = "PartyID"
        cboLienHolder.Size = New System.Drawing.Size(269, 21)
        cboLienHolder.TabIndex = 140
        cboVehicleOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboVehicleOwner.DropDownWidth = 200
        cboVehicleOwner.FormattingEnabled = True
        cboVehicleOwner.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        cboVehicleOwner.GroupColor = System.Drawing.SystemColors.WindowText
        cboVehicleOwner.Location = New System.Drawing.Point(76, 22)
        cboVehicleOwner.Name = "cboVehicleOwner"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(cboVehicleOwner, "ImpoundmentOwnerID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(cboVehicleOwner, "CaseCharge")
        cboVehicleOwner.FENRIZADisplayClass = "CaseParties"
        cboVehicleOwner.FENRIZADisplayMember = "DisplayName"
        cboVehicleOwner.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.fenrizaEqualTo
        cboVehicleOwner.FENRIZAFilter.Field = Nothing
        cboVehicleOwner.FENRIZAFilter.Value = Nothing
        cboVehicleOwner.FENRIZAValueMember = "PartyID"
        cboVehicleOwner.Size = New System.Drawing.Size(269, 21)
        cboVehicleOwner.TabIndex = 139
        Label33.AutoSize = True
        Label33.BackColor = System.Drawing.Color.Transparent
        Label33.Location = New System.Drawing.Point(9, 60)
        Label33.Name = "Label33"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label33, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label33, "")
        Label33.Size = New System.Drawing.Size(61, 13)
        Label33.TabIndex = 138
        Label33.Text = "Lien Holder"
        Label35.AutoSize = True
        Label35.BackColor = System.Drawing.Color.Transparent
        Label35.Location = New System.Drawing.Point(32, 25)
        Label35.Name = "Label35"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label35, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label35, "")
        Label35.Size = New System.Drawing.Size(38, 13)
        Label35.TabIndex = 134
        Label35.Text = "Owner"
        Appearance10.BackColor = System.Drawing.Color.Transparent
        grpImpoundment.Appearance = Appearance10
        grpImpoundment.Controls.Add(Me.txtVehicleColor)
        grpImpoundment.Controls.Add(Me.Label21)
        grpImpoundment.Controls.Add(Me.txtImpoundmentVehicleModel)
        grpImpoundment.Controls.Add(Me.Label22)
        grpImpoundment.Controls.Add(Me.txtImpoundmentVehicleMake)
        grpImpoundment.Controls.Add(Me.Label23)
        grpImpoundment.Controls.Add(Me.txtImpoundmentVehicleYear)
        grpImpoundment.Controls.Add(Me.lblImpoundmentVehicleYear)
        grpImpoundment.Controls.Add(Me.txtImpoundmentDays)
        grpImpoundment.Controls.Add(Me.lblImpoundmentDays)
        grpImpoundment.Controls.Add(Me.txtImpoundmentPlateNumber)
        grpImpoundment.Controls.Add(Me.lblImpoundmentPlateNumber)
        grpImpoundment.Controls.Add(Me.ptdImpoundmentNoticeDate)
        grpImpoundment.Controls.Add(Me.lblNoticeDate)
        grpImpoundment.Controls.Add(Me.txtImpoundmentVIN)
        grpImpoundment.Controls.Add(Me.lblImpoundmentVIN)
        grpImpoundment.Location = New System.Drawing.Point(3, 3)
        grpImpoundment.Name = "grpImpoundment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(grpImpoundment, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(grpImpoundment, "")
        grpImpoundment.Size = New System.Drawing.Size(722, 106)
        grpImpoundment.TabIndex = 16
        grpImpoundment.Text = "Vehicle Impoundment"
        grpImpoundment.UseMnemonic = False
        txtVehicleColor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtVehicleColor.Location = New System.Drawing.Point(388, 77)
        txtVehicleColor.Name = "txtVehicleColor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtVehicleColor, "ImpoundmentVehicleColor")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtVehicleColor, "CaseCharge")
        txtVehicleColor.Size = New System.Drawing.Size(55, 20)
        txtVehicleColor.TabIndex = 8
        Label21.AutoSize = True
        Label21.BackColor = System.Drawing.Color.Transparent
        Label21.Location = New System.Drawing.Point(351, 80)
        Label21.Name = "Label21"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label21, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label21, "")
        Label21.Size = New System.Drawing.Size(31, 13)
        Label21.TabIndex = 146
        Label21.Text = "Color"
        txtImpoundmentVehicleModel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtImpoundmentVehicleModel.Location = New System.Drawing.Point(279, 77)
        txtImpoundmentVehicleModel.Name = "txtImpoundmentVehicleModel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtImpoundmentVehicleModel, "ImpoundmentVehicleModel")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtImpoundmentVehicleModel, "CaseCharge")
        txtImpoundmentVehicleModel.Size = New System.Drawing.Size(66, 20)
        txtImpoundmentVehicleModel.TabIndex = 7
        Label22.AutoSize = True
        Label22.BackColor = System.Drawing.Color.Transparent
        Label22.Location = New System.Drawing.Point(237, 80)
        Label22.Name = "Label22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label22, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label22, "")
        Label22.Size = New System.Drawing.Size(36, 13)
        Label22.TabIndex = 144
        Label22.Text = "Model"
        txtImpoundmentVehicleMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtImpoundmentVehicleMake.Location = New System.Drawing.Point(165, 77)
        txtImpoundmentVehicleMake.Name = "txtImpoundmentVehicleMake"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtImpoundmentVehicleMake, "ImpoundmentVehicleMake")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtImpoundmentVehicleMake, "CaseCharge")
        txtImpoundmentVehicleMake.Size = New System.Drawing.Size(66, 20)
        txtImpoundmentVehicleMake.TabIndex = 6
        Label23.AutoSize = True
        Label23.BackColor = System.Drawing.Color.Transparent
        Label23.Location = New System.Drawing.Point(125, 80)
        Label23.Name = "Label23"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Label23, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Label23, "")
        Label23.Size = New System.Drawing.Size(34, 13)
        Label23.TabIndex = 142
        Label23.Text = "Make"
        txtImpoundmentVehicleYear.Location = New System.Drawing.Point(76, 77)
        txtImpoundmentVehicleYear.Name = "txtImpoundmentVehicleYear"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtImpoundmentVehicleYear, "ImpoundmentVehicleYear")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtImpoundmentVehicleYear, "CaseCharge")
        txtImpoundmentVehicleYear.Size = New System.Drawing.Size(43, 20)
        txtImpoundmentVehicleYear.TabIndex = 5
        txtImpoundmentVehicleYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        lblImpoundmentVehicleYear.AutoSize = True
        lblImpoundmentVehicleYear.BackColor = System.Drawing.Color.Transparent
        lblImpoundmentVehicleYear.Location = New System.Drawing.Point(41, 80)
        lblImpoundmentVehicleYear.Name = "lblImpoundmentVehicleYear"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(lblImpoundmentVehicleYear, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(lblImpoundmentVehicleYear, "")
        lblImpoundmentVehicleYear.Size = New System.Drawing.Size(29, 13)
        lblImpoundmentVehicleYear.TabIndex = 140
        lblImpoundmentVehicleYear.Text = "Year"
        txtImpoundmentDays.Location = New System.Drawing.Point(229, 22)
        txtImpoundmentDays.Name = "txtImpoundmentDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtImpoundmentDays, "ImpoundmentDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtImpoundmentDays, "CaseCharge")
        txtImpoundmentDays.Size = New System.Drawing.Size(51, 20)
        txtImpoundmentDays.TabIndex = 2
        txtImpoundmentDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        lblImpoundmentDays.AutoSize = True
        lblImpoundmentDays.BackColor = System.Drawing.Color.Transparent
        lblImpoundmentDays.Location = New System.Drawing.Point(192, 25)
        lblImpoundmentDays.Name = "lblImpoundmentDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(lblImpoundmentDays, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(lblImpoundmentDays, "")
        lblImpoundmentDays.Size = New System.Drawing.Size(31, 13)
        lblImpoundmentDays.TabIndex = 138
        lblImpoundmentDays.Text = "Days"
        txtImpoundmentPlateNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtImpoundmentPlateNumber.Location = New System.Drawing.Point(280, 49)
        txtImpoundmentPlateNumber.Name = "txtImpoundmentPlateNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtImpoundmentPlateNumber, "ImpoundmentPlateNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtImpoundmentPlateNumber, "CaseCharge")
        txtImpoundmentPlateNumber.Size = New System.Drawing.Size(66, 20)
        txtImpoundmentPlateNumber.TabIndex = 4
        lblImpoundmentPlateNumber.AutoSize = True
        lblImpoundmentPlateNumber.BackColor = System.Drawing.Color.Transparent
        lblImpoundmentPlateNumber.Location = New System.Drawing.Point(237, 52)
        lblImpoundmentPlateNumber.Name = "lblImpoundmentPlateNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(lblImpoundmentPlateNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(lblImpoundmentPlateNumber, "")
        lblImpoundmentPlateNumber.Size = New System.Drawing.Size(41, 13)
        lblImpoundmentPlateNumber.TabIndex = 136
        lblImpoundmentPlateNumber.Text = "Plate #"
        ptdImpoundmentNoticeDate.BackColor = System.Drawing.Color.AliceBlue
        ptdImpoundmentNoticeDate.IsInFrmScanBatch = False
        ptdImpoundmentNoticeDate.Location = New System.Drawing.Point(76, 22)
        ptdImpoundmentNoticeDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        ptdImpoundmentNoticeDate.MinDate = New Date(CType(0, Long))
        ptdImpoundmentNoticeDate.Name = "ptdImpoundmentNoticeDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(ptdImpoundmentNoticeDate, "ImpoundmentNoticeDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(ptdImpoundmentNoticeDate, "CaseCharge")
        ptdImpoundmentNoticeDate.Size = New System.Drawing.Size(110, 21)
        ptdImpoundmentNoticeDate.TabIndex = 1
        ptdImpoundmentNoticeDate.Value = New Date(CType(0, Long))
        lblNoticeDate.AutoSize = True
        lblNoticeDate.BackColor = System.Drawing.Color.Transparent
        lblNoticeDate.Location = New System.Drawing.Point(6, 25)
        lblNoticeDate.Name = "lblNoticeDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(lblNoticeDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(lblNoticeDate, "")
        lblNoticeDate.Size = New System.Drawing.Size(64, 13)
        lblNoticeDate.TabIndex = 134
        lblNoticeDate.Text = "Notice Date"
        txtImpoundmentVIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtImpoundmentVIN.Location = New System.Drawing.Point(76, 49)
        txtImpoundmentVIN.Name = "txtImpoundmentVIN"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(txtImpoundmentVIN, "ImpoundmentVIN")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(txtImpoundmentVIN, "CaseCharge")
        txtImpoundmentVIN.Size = New System.Drawing.Size(155, 20)
        txtImpoundmentVIN.TabIndex = 3
        lblImpoundmentVIN.AutoSize = True
        lblImpoundmentVIN.BackColor = System.Drawing.Color.Transparent
        lblImpoundmentVIN.Location = New System.Drawing.Point(35, 52)
        lblImpoundmentVIN.Name = "lblImpoundmentVIN"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(lblImpoundmentVIN, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(lblImpoundmentVIN, "")
        lblImpoundmentVIN.Size = New System.Drawing.Size(35, 13)
        lblImpoundmentVIN.TabIndex = 132
        lblImpoundmentVIN.Text = "VIN #"
        pnlReopens.Location = New System.Drawing.Point(-10000, -10000)
        pnlReopens.Name = "pnlReopens"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pnlReopens, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pnlReopens, Nothing)
        pnlReopens.Size = New System.Drawing.Size(996, 391)
        Appearance11.BackColor = System.Drawing.Color.AliceBlue
        utcCharge.ActiveTabAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.AliceBlue
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        utcCharge.Appearance = Appearance12
        utcCharge.Controls.Add(Me.ultraTabSharedControlsPage1)
        utcCharge.Controls.Add(Me.pnlCourt)
        utcCharge.Controls.Add(Me.pnlProsecutor)
        utcCharge.Controls.Add(Me.pnlRestitution)
        utcCharge.Controls.Add(Me.pnlSentencing)
        utcCharge.Controls.Add(Me.pnlInitial)
        utcCharge.Controls.Add(Me.pnlCitations)
        utcCharge.Controls.Add(Me.UltraTabPageControl1)
        utcCharge.Controls.Add(Me.UltraTabPageControl2)
        utcCharge.Controls.Add(Me.UltraTabPageControl3)
        utcCharge.Controls.Add(Me.pnlReopens)
        utcCharge.Controls.Add(Me.UltraTabPageControl4)
        utcCharge.Dock = System.Windows.Forms.DockStyle.Fill
        utcCharge.Location = New System.Drawing.Point(0, 0)
        utcCharge.Name = "utcCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(utcCharge, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(utcCharge, "")
        utcCharge.SharedControlsPage = Me.ultraTabSharedControlsPage1
        utcCharge.Size = New System.Drawing.Size(1000, 414)
        utcCharge.TabIndex = 0
        Appearance13.Image = My.Resources.Resources.Folder_32
        UltraTab1.Appearance = Appearance13
        UltraTab1.Key = "initial"
        UltraTab1.TabPage = Me.pnlInitial
        UltraTab1.Text = "&Initial"
        Appearance14.Image = My.Resources.Resources.User_Group_Business_16
        UltraTab2.Appearance = Appearance14
        UltraTab2.Key = "prosecutor"
        UltraTab2.TabPage = Me.pnlProsecutor
        UltraTab2.Text = "Prosec&utor"
        Appearance15.Image = My.Resources.Resources.Gavel_32
        UltraTab3.Appearance = Appearance15
        UltraTab3.Key = "court"
        UltraTab3.TabPage = Me.pnlCourt
        UltraTab3.Text = "C&ourt"
        Appearance16.Image = My.Resources.Resources.Scale32
        UltraTab4.Appearance = Appearance16
        UltraTab4.Key = "sentencing"
        UltraTab4.TabPage = Me.pnlSentencing
        UltraTab4.Text = "&Sentencing"
        Appearance17.Image = My.Resources.Resources.Reports_16
        UltraTab5.Appearance = Appearance17
        UltraTab5.Key = "sentencingnotes"
        UltraTab5.TabPage = Me.UltraTabPageControl1
        UltraTab5.Text = "Sentencing Notes"
        UltraTab7.Key = "ProsRec"
        UltraTab7.TabPage = Me.UltraTabPageControl4
        UltraTab7.Text = "Prosecutor Recommendation"
        Appearance18.Image = My.Resources.Resources.Sign_Dollar___Green_16
        UltraTab8.Appearance = Appearance18
        UltraTab8.Key = "restitution"
        UltraTab8.TabPage = Me.pnlRestitution
        UltraTab8.Text = "Restitutio&n"
        Appearance1.Image = My.Resources.Resources.Citation_16
        UltraTab9.Appearance = Appearance1
        UltraTab9.Key = "citations"
        UltraTab9.TabPage = Me.pnlCitations
        UltraTab9.Text = "Ci&tations"
        Appearance2.Image = My.Resources.Resources.Bank_Head_Office16
        UltraTab6.Appearance = Appearance2
        UltraTab6.Key = "appeals"
        UltraTab6.TabPage = Me.UltraTabPageControl2
        UltraTab6.Text = "Appeals"
        UltraTab10.Key = "impoundment"
        UltraTab10.TabPage = Me.UltraTabPageControl3
        UltraTab10.Text = "&Vehicle Impoundment"
        UltraTab11.Key = "reopens"
        UltraTab11.TabPage = Me.pnlReopens
        UltraTab11.Text = "Reopens"
        utcCharge.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab7, UltraTab8, UltraTab9, UltraTab6, UltraTab10, UltraTab11})
        utcCharge.TabStop = False
        utcCharge.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        ultraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(ultraTabSharedControlsPage1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(ultraTabSharedControlsPage1, "")
        ultraTabSharedControlsPage1.Size = New System.Drawing.Size(996, 391)
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        Button1.Location = New System.Drawing.Point(351, 182)
        Button1.Name = "Button1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Button1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Button1, "")
        Button1.Size = New System.Drawing.Size(91, 23)
        Button1.TabIndex = 131
        Button1.Text = "Add Restitution"
        Button1.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.utcCharge)
        Me.Name = "ucChargeDetails"
        Me.Size = New System.Drawing.Size(1000, 414)
        Me.pnlInitial.ResumeLayout(False)
        Me.pnlInitial.PerformLayout()
        CType(Me.ugbInitialEssentialFacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbInitialEssentialFacts.ResumeLayout(False)
        Me.ugbInitialEssentialFacts.PerformLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbArrestInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbArrestInfo.ResumeLayout(False)
        Me.ugbArrestInfo.PerformLayout()
        CType(Me.ugbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStatus.ResumeLayout(False)
        Me.ugbStatus.PerformLayout()
        CType(Me.ugInitialChargeQualifiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugInitialChargeQualifiers.ResumeLayout(False)
        Me.ugInitialChargeQualifiers.PerformLayout()
        Me.pnlProsecutor.ResumeLayout(False)
        Me.pnlProsecutor.PerformLayout()
        CType(Me.ugbProsecutorEssentialFacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbProsecutorEssentialFacts.ResumeLayout(False)
        Me.ugbProsecutorEssentialFacts.PerformLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.ugbFilingInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbFilingInfo.ResumeLayout(False)
        Me.ugbFilingInfo.PerformLayout()
        Me.pnlCourt.ResumeLayout(False)
        Me.pnlCourt.PerformLayout()
        CType(Me.ugbCourtEssentialFacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCourtEssentialFacts.ResumeLayout(False)
        Me.ugbCourtEssentialFacts.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.ugbTrialInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbTrialInfo.ResumeLayout(False)
        Me.ugbTrialInfo.PerformLayout()
        CType(Me.ugbDisposition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDisposition.ResumeLayout(False)
        Me.ugbDisposition.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.pnlProsRec.ResumeLayout(False)
        CType(Me.qaProc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.grpImpoundment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpImpoundment.ResumeLayout(False)
        Me.grpImpoundment.PerformLayout()
        CType(Me.utcCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcCharge.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
