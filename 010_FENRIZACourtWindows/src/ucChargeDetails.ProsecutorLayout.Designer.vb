Partial Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim optFilingInfoAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ProsEssentialFactsGroupBox As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGroupBox6Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGroupBox2Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGroupBox1Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim optFilingInfoAppearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'ptgdOffenseDate
        '
        Me.ptgdOffenseDate.IsInFrmScanBatch = False
        Me.ptgdOffenseDate.Location = New System.Drawing.Point(85, 72)
        Me.ptgdOffenseDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptgdOffenseDate.MinDate = New Date(CType(0, Long))
        Me.ptgdOffenseDate.Name = "ptgdOffenseDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdOffenseDate, "OffenseDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdOffenseDate, "CaseCharge")
        Me.ptgdOffenseDate.Size = New System.Drawing.Size(102, 21)
        Me.ptgdOffenseDate.TabIndex = 2
        Me.ptgdOffenseDate.Value = New Date(CType(0, Long))
        '
        'lblInitialChargeStatute
        '
        Me.lblInitialChargeStatute.AutoSize = True
        Me.lblInitialChargeStatute.BackColor = System.Drawing.Color.Transparent
        Me.lblInitialChargeStatute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInitialChargeStatute.Location = New System.Drawing.Point(3, 101)
        Me.lblInitialChargeStatute.Name = "lblInitialChargeStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeStatute, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeStatute, "")
        Me.lblInitialChargeStatute.Size = New System.Drawing.Size(75, 13)
        Me.lblInitialChargeStatute.TabIndex = 31
        Me.lblInitialChargeStatute.Text = "* Charge Cd"
        '
        'lblArrestDate
        '
        Me.lblArrestDate.AutoSize = True
        Me.lblArrestDate.BackColor = System.Drawing.Color.Transparent
        Me.lblArrestDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrestDate.Location = New System.Drawing.Point(14, 50)
        Me.lblArrestDate.Name = "lblArrestDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblArrestDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestDate, "")
        Me.lblArrestDate.Size = New System.Drawing.Size(69, 13)
        Me.lblArrestDate.TabIndex = 46
        Me.lblArrestDate.Text = "* Status Dt"
        '
        'ugInitialChargeQualifiers
        '
        optFilingInfoAppearance1.BackColor = System.Drawing.Color.Transparent
        Me.ugInitialChargeQualifiers.Appearance = optFilingInfoAppearance1
        Me.ugInitialChargeQualifiers.Controls.Add(Me.luInitialChargeUnit)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.luInitialChargeRange)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.luInitialChargeWeapons)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.luInitialDrugType)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.ptbInitialChargeAmount)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeUnit)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeAmount)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeRange)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeWeapons)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialDrugType)
        Me.ugInitialChargeQualifiers.Location = New System.Drawing.Point(652, 39)
        Me.ugInitialChargeQualifiers.Name = "ugInitialChargeQualifiers"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugInitialChargeQualifiers, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugInitialChargeQualifiers, "")
        Me.ugInitialChargeQualifiers.Size = New System.Drawing.Size(341, 173)
        Me.ugInitialChargeQualifiers.TabIndex = 3
        Me.ugInitialChargeQualifiers.Text = "Charge &Qualifiers"
        '
        'luInitialChargeUnit
        '
        Me.luInitialChargeUnit.AllowedLookupCodes = ""
        Me.luInitialChargeUnit.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialChargeUnit.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luInitialChargeUnit.FormattingEnabled = True
        Me.luInitialChargeUnit.InGrid = False
        Me.luInitialChargeUnit.Location = New System.Drawing.Point(72, 127)
        Me.luInitialChargeUnit.LookupGroup = "ChargeUnit"
        Me.luInitialChargeUnit.MaxWidth = 123
        Me.luInitialChargeUnit.Name = "luInitialChargeUnit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luInitialChargeUnit, "InitialChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luInitialChargeUnit, "CaseCharge")
        Me.luInitialChargeUnit.ReadOnly = False
        Me.luInitialChargeUnit.SelectedCode = ""
        Me.luInitialChargeUnit.SelectedItem = Nothing
        Me.luInitialChargeUnit.SelectedValue = ""
        Me.luInitialChargeUnit.Size = New System.Drawing.Size(123, 21)
        Me.luInitialChargeUnit.TabAfterSelection = False
        Me.luInitialChargeUnit.TabIndex = 19
        '
        'luInitialChargeRange
        '
        Me.luInitialChargeRange.AllowedLookupCodes = ""
        Me.luInitialChargeRange.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialChargeRange.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luInitialChargeRange.FormattingEnabled = True
        Me.luInitialChargeRange.InGrid = False
        Me.luInitialChargeRange.Location = New System.Drawing.Point(72, 74)
        Me.luInitialChargeRange.LookupGroup = "ChargeRange"
        Me.luInitialChargeRange.MaxWidth = 175
        Me.luInitialChargeRange.Name = "luInitialChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luInitialChargeRange, "InitialChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luInitialChargeRange, "CaseCharge")
        Me.luInitialChargeRange.ReadOnly = False
        Me.luInitialChargeRange.SelectedCode = ""
        Me.luInitialChargeRange.SelectedItem = Nothing
        Me.luInitialChargeRange.SelectedValue = ""
        Me.luInitialChargeRange.Size = New System.Drawing.Size(175, 21)
        Me.luInitialChargeRange.TabAfterSelection = False
        Me.luInitialChargeRange.TabIndex = 17
        '
        'luInitialChargeWeapons
        '
        Me.luInitialChargeWeapons.AllowedLookupCodes = ""
        Me.luInitialChargeWeapons.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialChargeWeapons.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luInitialChargeWeapons.FormattingEnabled = True
        Me.luInitialChargeWeapons.InGrid = False
        Me.luInitialChargeWeapons.Location = New System.Drawing.Point(72, 45)
        Me.luInitialChargeWeapons.LookupGroup = "Weapon"
        Me.luInitialChargeWeapons.MaxWidth = 123
        Me.luInitialChargeWeapons.Name = "luInitialChargeWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luInitialChargeWeapons, "InitialChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luInitialChargeWeapons, "CaseCharge")
        Me.luInitialChargeWeapons.ReadOnly = False
        Me.luInitialChargeWeapons.SelectedCode = ""
        Me.luInitialChargeWeapons.SelectedItem = Nothing
        Me.luInitialChargeWeapons.SelectedValue = ""
        Me.luInitialChargeWeapons.Size = New System.Drawing.Size(123, 21)
        Me.luInitialChargeWeapons.TabAfterSelection = False
        Me.luInitialChargeWeapons.TabIndex = 16
        '
        'luInitialDrugType
        '
        Me.luInitialDrugType.AllowedLookupCodes = ""
        Me.luInitialDrugType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialDrugType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luInitialDrugType.FormattingEnabled = True
        Me.luInitialDrugType.InGrid = False
        Me.luInitialDrugType.Location = New System.Drawing.Point(72, 18)
        Me.luInitialDrugType.LookupGroup = "DrugType"
        Me.luInitialDrugType.MaxWidth = 123
        Me.luInitialDrugType.Name = "luInitialDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luInitialDrugType, "InitialDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luInitialDrugType, "CaseCharge")
        Me.luInitialDrugType.ReadOnly = False
        Me.luInitialDrugType.SelectedCode = ""
        Me.luInitialDrugType.SelectedItem = Nothing
        Me.luInitialDrugType.SelectedValue = ""
        Me.luInitialDrugType.Size = New System.Drawing.Size(123, 21)
        Me.luInitialDrugType.TabAfterSelection = False
        Me.luInitialDrugType.TabIndex = 15
        '
        'ptbInitialChargeAmount
        '
        Me.ptbInitialChargeAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.Numeric
        Me.ptbInitialChargeAmount.Location = New System.Drawing.Point(72, 101)
        Me.ptbInitialChargeAmount.Name = "ptbInitialChargeAmount"
        Me.ptbInitialChargeAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptbInitialChargeAmount, "InitialChargeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptbInitialChargeAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.ptbInitialChargeAmount, "#,##0.00")
        Me.ptbInitialChargeAmount.Size = New System.Drawing.Size(67, 20)
        Me.ptbInitialChargeAmount.TabIndex = 18
        Me.ptbInitialChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInitialChargeUnit
        '
        Me.lblInitialChargeUnit.AutoSize = True
        Me.lblInitialChargeUnit.Location = New System.Drawing.Point(35, 130)
        Me.lblInitialChargeUnit.Name = "lblInitialChargeUnit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeUnit, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeUnit, "")
        Me.lblInitialChargeUnit.Size = New System.Drawing.Size(31, 13)
        Me.lblInitialChargeUnit.TabIndex = 11
        Me.lblInitialChargeUnit.Text = "Units"
        '
        'lblInitialChargeAmount
        '
        Me.lblInitialChargeAmount.AutoSize = True
        Me.lblInitialChargeAmount.Location = New System.Drawing.Point(23, 104)
        Me.lblInitialChargeAmount.Name = "lblInitialChargeAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeAmount, "")
        Me.lblInitialChargeAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblInitialChargeAmount.TabIndex = 9
        Me.lblInitialChargeAmount.Text = "Amount"
        '
        'lblInitialChargeRange
        '
        Me.lblInitialChargeRange.AutoSize = True
        Me.lblInitialChargeRange.Location = New System.Drawing.Point(27, 77)
        Me.lblInitialChargeRange.Name = "lblInitialChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeRange, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeRange, "")
        Me.lblInitialChargeRange.Size = New System.Drawing.Size(39, 13)
        Me.lblInitialChargeRange.TabIndex = 7
        Me.lblInitialChargeRange.Text = "Range"
        '
        'lblInitialChargeWeapons
        '
        Me.lblInitialChargeWeapons.AutoSize = True
        Me.lblInitialChargeWeapons.Location = New System.Drawing.Point(13, 51)
        Me.lblInitialChargeWeapons.Name = "lblInitialChargeWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeWeapons, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeWeapons, "")
        Me.lblInitialChargeWeapons.Size = New System.Drawing.Size(53, 13)
        Me.lblInitialChargeWeapons.TabIndex = 5
        Me.lblInitialChargeWeapons.Text = "Weapons"
        '
        'lblInitialDrugType
        '
        Me.lblInitialDrugType.AutoSize = True
        Me.lblInitialDrugType.Location = New System.Drawing.Point(9, 26)
        Me.lblInitialDrugType.Name = "lblInitialDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialDrugType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialDrugType, "")
        Me.lblInitialDrugType.Size = New System.Drawing.Size(57, 13)
        Me.lblInitialDrugType.TabIndex = 3
        Me.lblInitialDrugType.Text = "Drug Type"
        '
        'pnlProsecutor
        '
        Me.pnlProsecutor.Controls.Add(Me.ugbProsecutorEssentialFacts)
        Me.pnlProsecutor.Controls.Add(Me.UltraGroupBox6)
        Me.pnlProsecutor.Controls.Add(Me.PictureBox2)
        Me.pnlProsecutor.Controls.Add(Me.UltraGroupBox2)
        Me.pnlProsecutor.Controls.Add(Me.UltraGroupBox1)
        Me.pnlProsecutor.Controls.Add(Me.Label30)
        Me.pnlProsecutor.Controls.Add(Me.ugbFilingInfo)
        Me.pnlProsecutor.Location = New System.Drawing.Point(2, 21)
        Me.pnlProsecutor.Name = "pnlProsecutor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlProsecutor, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlProsecutor, "")
        Me.pnlProsecutor.Size = New System.Drawing.Size(996, 391)
        '
        'ugbProsecutorEssentialFacts
        '
        ProsEssentialFactsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ugbProsecutorEssentialFacts.Appearance = ProsEssentialFactsGroupBox
        Me.ugbProsecutorEssentialFacts.Controls.Add(Me.txtProsecutorEssentialFacts)
        Me.ugbProsecutorEssentialFacts.Controls.Add(Me.txtProsecutorEssentialFactID)
        Me.ugbProsecutorEssentialFacts.Location = New System.Drawing.Point(289, 232)
        Me.ugbProsecutorEssentialFacts.Name = "ugbProsecutorEssentialFacts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbProsecutorEssentialFacts, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbProsecutorEssentialFacts, "")
        Me.ugbProsecutorEssentialFacts.Size = New System.Drawing.Size(700, 200)
        Me.ugbProsecutorEssentialFacts.TabIndex = 58
        Me.ugbProsecutorEssentialFacts.Text = "Essential Facts"
        Me.ugbProsecutorEssentialFacts.UseMnemonic = False
        '
        'txtProsecutorEssentialFacts
        '
        Me.txtProsecutorEssentialFacts.Location = New System.Drawing.Point(10, 50)
        Me.txtProsecutorEssentialFacts.Multiline = True
        Me.txtProsecutorEssentialFacts.Name = "txtProsecutorEssentialFacts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProsecutorEssentialFacts, "ProsecutorEssentialFacts")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProsecutorEssentialFacts, "CaseCharge")
        Me.txtProsecutorEssentialFacts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProsecutorEssentialFacts.Size = New System.Drawing.Size(652, 97)
        Me.txtProsecutorEssentialFacts.TabIndex = 1
        '
        'txtProsecutorEssentialFactID
        '
        Me.txtProsecutorEssentialFactID.DisplayClassObject = Nothing
        Me.txtProsecutorEssentialFactID.Location = New System.Drawing.Point(10, 25)
        Me.txtProsecutorEssentialFactID.Name = "txtProsecutorEssentialFactID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProsecutorEssentialFactID, "ProsecutorEssentialFactID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProsecutorEssentialFactID, "CaseCharge")
        Me.txtProsecutorEssentialFactID.FENRIZADisplayClass = Nothing
        Me.txtProsecutorEssentialFactID.FENRIZADisplayMember = "EssentialFactCode"
        Me.txtProsecutorEssentialFactID.FENRIZAFilter.Field = Nothing
        Me.txtProsecutorEssentialFactID.FENRIZAFilter.Value = Nothing
        Me.txtProsecutorEssentialFactID.FENRIZAValueMember = "EssentialFactID"
        Me.txtProsecutorEssentialFactID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.txtProsecutorEssentialFactID.Size = New System.Drawing.Size(100, 20)
        Me.txtProsecutorEssentialFactID.TabIndex = 2
        Me.txtProsecutorEssentialFactID.Value = ""
        '
        'UltraGroupBox6
        '
        UltraGroupBox6Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox6.Appearance = UltraGroupBox6Appearance
        Me.UltraGroupBox6.Controls.Add(Me.luProsecutorOffenseActivity)
        Me.UltraGroupBox6.Controls.Add(Me.Label40)
        Me.UltraGroupBox6.Controls.Add(Me.luProsecutorGeneralOffenseCharacter)
        Me.UltraGroupBox6.Controls.Add(Me.Label37)
        Me.UltraGroupBox6.Controls.Add(Me.luProsecutorChargeDegree)
        Me.UltraGroupBox6.Controls.Add(Me.Label38)
        Me.UltraGroupBox6.Controls.Add(Me.luProsecutorChargeLevel)
        Me.UltraGroupBox6.Controls.Add(Me.Label36)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(1, 232)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox6, "")
        Me.UltraGroupBox6.Size = New System.Drawing.Size(282, 135)
        Me.UltraGroupBox6.TabIndex = 2
        Me.UltraGroupBox6.Text = "Charge Information"
        Me.UltraGroupBox6.UseMnemonic = False
        '
        'luProsecutorOffenseActivity
        '
        Me.luProsecutorOffenseActivity.AllowedLookupCodes = ""
        Me.luProsecutorOffenseActivity.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorOffenseActivity.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorOffenseActivity.FormattingEnabled = True
        Me.luProsecutorOffenseActivity.InGrid = False
        Me.luProsecutorOffenseActivity.Location = New System.Drawing.Point(85, 100)
        Me.luProsecutorOffenseActivity.LookupGroup = "OffenseActivity"
        Me.luProsecutorOffenseActivity.MaxWidth = 187
        Me.luProsecutorOffenseActivity.Name = "luProsecutorOffenseActivity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorOffenseActivity, "ProsecutorOffenseActivity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorOffenseActivity, "CaseCharge")
        Me.luProsecutorOffenseActivity.ReadOnly = False
        Me.luProsecutorOffenseActivity.SelectedCode = ""
        Me.luProsecutorOffenseActivity.SelectedItem = Nothing
        Me.luProsecutorOffenseActivity.SelectedValue = ""
        Me.luProsecutorOffenseActivity.Size = New System.Drawing.Size(187, 21)
        Me.luProsecutorOffenseActivity.TabAfterSelection = False
        Me.luProsecutorOffenseActivity.TabIndex = 3
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(31, 30)
        Me.Label40.Name = "Label40"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label40, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label40, "")
        Me.Label40.Size = New System.Drawing.Size(47, 13)
        Me.Label40.TabIndex = 62
        Me.Label40.Text = "* Level"
        '
        'luProsecutorGeneralOffenseCharacter
        '
        Me.luProsecutorGeneralOffenseCharacter.AllowedLookupCodes = ""
        Me.luProsecutorGeneralOffenseCharacter.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorGeneralOffenseCharacter.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorGeneralOffenseCharacter.FormattingEnabled = True
        Me.luProsecutorGeneralOffenseCharacter.InGrid = False
        Me.luProsecutorGeneralOffenseCharacter.Location = New System.Drawing.Point(85, 74)
        Me.luProsecutorGeneralOffenseCharacter.LookupGroup = "GeneralOffenseCharacter"
        Me.luProsecutorGeneralOffenseCharacter.MaxWidth = 187
        Me.luProsecutorGeneralOffenseCharacter.Name = "luProsecutorGeneralOffenseCharacter"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorGeneralOffenseCharacter, "ProsecutorGeneralOffenseCharacter")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorGeneralOffenseCharacter, "CaseCharge")
        Me.luProsecutorGeneralOffenseCharacter.ReadOnly = False
        Me.luProsecutorGeneralOffenseCharacter.SelectedCode = ""
        Me.luProsecutorGeneralOffenseCharacter.SelectedItem = Nothing
        Me.luProsecutorGeneralOffenseCharacter.SelectedValue = ""
        Me.luProsecutorGeneralOffenseCharacter.Size = New System.Drawing.Size(187, 21)
        Me.luProsecutorGeneralOffenseCharacter.TabAfterSelection = False
        Me.luProsecutorGeneralOffenseCharacter.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(21, 51)
        Me.Label37.Name = "Label37"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label37, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label37, "")
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 65
        Me.Label37.Text = "* Degree"
        '
        'luProsecutorChargeDegree
        '
        Me.luProsecutorChargeDegree.AllowedLookupCodes = ""
        Me.luProsecutorChargeDegree.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorChargeDegree.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorChargeDegree.FormattingEnabled = True
        Me.luProsecutorChargeDegree.InGrid = False
        Me.luProsecutorChargeDegree.Location = New System.Drawing.Point(85, 48)
        Me.luProsecutorChargeDegree.LookupGroup = "ChargeDegree"
        Me.luProsecutorChargeDegree.MaxWidth = 187
        Me.luProsecutorChargeDegree.Name = "luProsecutorChargeDegree"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorChargeDegree, "ProsecutorChargeDegree")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorChargeDegree, "CaseCharge")
        Me.luProsecutorChargeDegree.ReadOnly = False
        Me.luProsecutorChargeDegree.SelectedCode = ""
        Me.luProsecutorChargeDegree.SelectedItem = Nothing
        Me.luProsecutorChargeDegree.SelectedValue = ""
        Me.luProsecutorChargeDegree.Size = New System.Drawing.Size(187, 21)
        Me.luProsecutorChargeDegree.TabAfterSelection = False
        Me.luProsecutorChargeDegree.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(36, 77)
        Me.Label38.Name = "Label38"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label38, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label38, "")
        Me.Label38.Size = New System.Drawing.Size(42, 13)
        Me.Label38.TabIndex = 63
        Me.Label38.Text = "* GOC"
        '
        'luProsecutorChargeLevel
        '
        Me.luProsecutorChargeLevel.AllowedLookupCodes = ""
        Me.luProsecutorChargeLevel.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorChargeLevel.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorChargeLevel.FormattingEnabled = True
        Me.luProsecutorChargeLevel.InGrid = False
        Me.luProsecutorChargeLevel.Location = New System.Drawing.Point(86, 22)
        Me.luProsecutorChargeLevel.LookupGroup = "ChargeLevel"
        Me.luProsecutorChargeLevel.MaxWidth = 186
        Me.luProsecutorChargeLevel.Name = "luProsecutorChargeLevel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorChargeLevel, "ProsecutorChargeLevel")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorChargeLevel, "CaseCharge")
        Me.luProsecutorChargeLevel.ReadOnly = False
        Me.luProsecutorChargeLevel.SelectedCode = ""
        Me.luProsecutorChargeLevel.SelectedItem = Nothing
        Me.luProsecutorChargeLevel.SelectedValue = ""
        Me.luProsecutorChargeLevel.Size = New System.Drawing.Size(186, 21)
        Me.luProsecutorChargeLevel.TabAfterSelection = False
        Me.luProsecutorChargeLevel.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(0, 103)
        Me.Label36.Name = "Label36"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label36, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label36, "")
        Me.Label36.Size = New System.Drawing.Size(79, 13)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "* Off Activity"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.blue_line
        Me.PictureBox2.Location = New System.Drawing.Point(8, 34)
        Me.PictureBox2.Name = "PictureBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PictureBox2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PictureBox2, Nothing)
        Me.PictureBox2.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 57
        Me.PictureBox2.TabStop = False
        '
        'UltraGroupBox2
        '
        UltraGroupBox2Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.Appearance = UltraGroupBox2Appearance
        Me.UltraGroupBox2.Controls.Add(Me.luProsecutorChargeUnit)
        Me.UltraGroupBox2.Controls.Add(Me.luProsecutorChargeRange)
        Me.UltraGroupBox2.Controls.Add(Me.luProsecutorChargeWeapons)
        Me.UltraGroupBox2.Controls.Add(Me.luProsecutorDrugType)
        Me.UltraGroupBox2.Controls.Add(Me.ptbProsecutorChargeAmount)
        Me.UltraGroupBox2.Controls.Add(Me.Label4)
        Me.UltraGroupBox2.Controls.Add(Me.Label5)
        Me.UltraGroupBox2.Controls.Add(Me.Label6)
        Me.UltraGroupBox2.Controls.Add(Me.Label7)
        Me.UltraGroupBox2.Controls.Add(Me.Label8)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(652, 39)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox2, "")
        Me.UltraGroupBox2.Size = New System.Drawing.Size(341, 177)
        Me.UltraGroupBox2.TabIndex = 5
        Me.UltraGroupBox2.Text = "Charge &Qualifiers"
        '
        'luProsecutorChargeUnit
        '
        Me.luProsecutorChargeUnit.AllowedLookupCodes = ""
        Me.luProsecutorChargeUnit.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorChargeUnit.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorChargeUnit.FormattingEnabled = True
        Me.luProsecutorChargeUnit.InGrid = False
        Me.luProsecutorChargeUnit.Location = New System.Drawing.Point(72, 127)
        Me.luProsecutorChargeUnit.LookupGroup = "ChargeUnit"
        Me.luProsecutorChargeUnit.MaxWidth = 123
        Me.luProsecutorChargeUnit.Name = "luProsecutorChargeUnit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorChargeUnit, "ProsecutorChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorChargeUnit, "CaseCharge")
        Me.luProsecutorChargeUnit.ReadOnly = False
        Me.luProsecutorChargeUnit.SelectedCode = ""
        Me.luProsecutorChargeUnit.SelectedItem = Nothing
        Me.luProsecutorChargeUnit.SelectedValue = ""
        Me.luProsecutorChargeUnit.Size = New System.Drawing.Size(123, 21)
        Me.luProsecutorChargeUnit.TabAfterSelection = False
        Me.luProsecutorChargeUnit.TabIndex = 5
        '
        'luProsecutorChargeRange
        '
        Me.luProsecutorChargeRange.AllowedLookupCodes = ""
        Me.luProsecutorChargeRange.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorChargeRange.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorChargeRange.FormattingEnabled = True
        Me.luProsecutorChargeRange.InGrid = False
        Me.luProsecutorChargeRange.Location = New System.Drawing.Point(72, 74)
        Me.luProsecutorChargeRange.LookupGroup = "ChargeRange"
        Me.luProsecutorChargeRange.MaxWidth = 175
        Me.luProsecutorChargeRange.Name = "luProsecutorChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorChargeRange, "ProsecutorChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorChargeRange, "CaseCharge")
        Me.luProsecutorChargeRange.ReadOnly = False
        Me.luProsecutorChargeRange.SelectedCode = ""
        Me.luProsecutorChargeRange.SelectedItem = Nothing
        Me.luProsecutorChargeRange.SelectedValue = ""
        Me.luProsecutorChargeRange.Size = New System.Drawing.Size(175, 21)
        Me.luProsecutorChargeRange.TabAfterSelection = False
        Me.luProsecutorChargeRange.TabIndex = 3
        '
        'luProsecutorChargeWeapons
        '
        Me.luProsecutorChargeWeapons.AllowedLookupCodes = ""
        Me.luProsecutorChargeWeapons.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorChargeWeapons.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorChargeWeapons.FormattingEnabled = True
        Me.luProsecutorChargeWeapons.InGrid = False
        Me.luProsecutorChargeWeapons.Location = New System.Drawing.Point(72, 45)
        Me.luProsecutorChargeWeapons.LookupGroup = "Weapon"
        Me.luProsecutorChargeWeapons.MaxWidth = 123
        Me.luProsecutorChargeWeapons.Name = "luProsecutorChargeWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorChargeWeapons, "ProsecutorChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorChargeWeapons, "CaseCharge")
        Me.luProsecutorChargeWeapons.ReadOnly = False
        Me.luProsecutorChargeWeapons.SelectedCode = ""
        Me.luProsecutorChargeWeapons.SelectedItem = Nothing
        Me.luProsecutorChargeWeapons.SelectedValue = ""
        Me.luProsecutorChargeWeapons.Size = New System.Drawing.Size(123, 21)
        Me.luProsecutorChargeWeapons.TabAfterSelection = False
        Me.luProsecutorChargeWeapons.TabIndex = 2
        '
        'luProsecutorDrugType
        '
        Me.luProsecutorDrugType.AllowedLookupCodes = ""
        Me.luProsecutorDrugType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorDrugType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorDrugType.FormattingEnabled = True
        Me.luProsecutorDrugType.InGrid = False
        Me.luProsecutorDrugType.Location = New System.Drawing.Point(72, 18)
        Me.luProsecutorDrugType.LookupGroup = "DrugType"
        Me.luProsecutorDrugType.MaxWidth = 123
        Me.luProsecutorDrugType.Name = "luProsecutorDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorDrugType, "ProsecutorDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorDrugType, "CaseCharge")
        Me.luProsecutorDrugType.ReadOnly = False
        Me.luProsecutorDrugType.SelectedCode = ""
        Me.luProsecutorDrugType.SelectedItem = Nothing
        Me.luProsecutorDrugType.SelectedValue = ""
        Me.luProsecutorDrugType.Size = New System.Drawing.Size(123, 21)
        Me.luProsecutorDrugType.TabAfterSelection = False
        Me.luProsecutorDrugType.TabIndex = 1
        '
        'ptbProsecutorChargeAmount
        '
        Me.ptbProsecutorChargeAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.Numeric
        Me.ptbProsecutorChargeAmount.Location = New System.Drawing.Point(72, 101)
        Me.ptbProsecutorChargeAmount.Name = "ptbProsecutorChargeAmount"
        Me.ptbProsecutorChargeAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptbProsecutorChargeAmount, "ProsecutorChargeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptbProsecutorChargeAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.ptbProsecutorChargeAmount, "#,##0.00")
        Me.ptbProsecutorChargeAmount.Size = New System.Drawing.Size(67, 20)
        Me.ptbProsecutorChargeAmount.TabIndex = 4
        Me.ptbProsecutorChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 130)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, "")
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Units"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 104)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, "")
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Amount"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 77)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, "")
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Range"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 51)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, "")
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Weapons"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 26)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, "")
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Drug Type"
        '
        'UltraGroupBox1
        '
        UltraGroupBox1Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = UltraGroupBox1Appearance
        Me.UltraGroupBox1.Controls.Add(Me.txtProsecutorStatuteDescription)
        Me.UltraGroupBox1.Controls.Add(Me.luProsecutorChargeStatus)
        Me.UltraGroupBox1.Controls.Add(Me.Label39)
        Me.UltraGroupBox1.Controls.Add(Me.FenrizaTranslatedLabel5)
        Me.UltraGroupBox1.Controls.Add(Me.txtSAOCaseNumber)
        Me.UltraGroupBox1.Controls.Add(Me.pttProsecutorStatuteCode)
        Me.UltraGroupBox1.Controls.Add(Me.lblSAOCaseNumber)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.Label3)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 39)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox1, "")
        Me.UltraGroupBox1.Size = New System.Drawing.Size(282, 187)
        Me.UltraGroupBox1.TabIndex = 1
        Me.UltraGroupBox1.Text = "Statute & Status"
        Me.UltraGroupBox1.UseMnemonic = False
        '
        'txtProsecutorStatuteDescription
        '
        Me.txtProsecutorStatuteDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProsecutorStatuteDescription.Location = New System.Drawing.Point(86, 89)
        Me.txtProsecutorStatuteDescription.Multiline = True
        Me.txtProsecutorStatuteDescription.Name = "txtProsecutorStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProsecutorStatuteDescription, "ProsecutorStatuteDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProsecutorStatuteDescription, "CaseCharge")
        Me.txtProsecutorStatuteDescription.Size = New System.Drawing.Size(189, 50)
        Me.txtProsecutorStatuteDescription.TabIndex = 3
        '
        'luProsecutorChargeStatus
        '
        Me.luProsecutorChargeStatus.AllowedLookupCodes = ""
        Me.luProsecutorChargeStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorChargeStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorChargeStatus.FormattingEnabled = True
        Me.luProsecutorChargeStatus.InGrid = False
        Me.luProsecutorChargeStatus.Location = New System.Drawing.Point(86, 23)
        Me.luProsecutorChargeStatus.LookupGroup = "ProsecutorChargeStatus"
        Me.luProsecutorChargeStatus.MaxWidth = 189
        Me.luProsecutorChargeStatus.Name = "luProsecutorChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorChargeStatus, "ProsecutorChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorChargeStatus, "CaseCharge")
        Me.luProsecutorChargeStatus.ReadOnly = False
        Me.luProsecutorChargeStatus.SelectedCode = ""
        Me.luProsecutorChargeStatus.SelectedItem = Nothing
        Me.luProsecutorChargeStatus.SelectedValue = ""
        Me.luProsecutorChargeStatus.Size = New System.Drawing.Size(189, 21)
        Me.luProsecutorChargeStatus.TabAfterSelection = False
        Me.luProsecutorChargeStatus.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 89)
        Me.Label39.Name = "Label39"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label39, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label39, "")
        Me.Label39.Size = New System.Drawing.Size(71, 37)
        Me.Label39.TabIndex = 64
        Me.Label39.Text = "* Charge Description"
        '
        'FenrizaTranslatedLabel5
        '
        Me.FenrizaTranslatedLabel5.BackColor = System.Drawing.Color.Transparent
        Me.FenrizaTranslatedLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel5.Location = New System.Drawing.Point(30, 72)
        Me.FenrizaTranslatedLabel5.Name = "FenrizaTranslatedLabel5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel5, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel5, "CaseCharge")
        Me.FenrizaTranslatedLabel5.FENRIZADisplayClass = "g.Statutes"
        Me.FenrizaTranslatedLabel5.FENRIZADisplayField = "StatuteNumber"
        Me.FenrizaTranslatedLabel5.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel5.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel5.FENRIZAValueMember = "StatuteID"
        Me.FenrizaTranslatedLabel5.Size = New System.Drawing.Size(244, 13)
        Me.FenrizaTranslatedLabel5.TabIndex = 2
        Me.FenrizaTranslatedLabel5.Text = "PSN 1234567"
        Me.FenrizaTranslatedLabel5.Value = Nothing
        '
        'txtSAOCaseNumber
        '
        Me.txtSAOCaseNumber.Location = New System.Drawing.Point(86, 143)
        Me.txtSAOCaseNumber.Name = "txtSAOCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSAOCaseNumber, "SAOCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSAOCaseNumber, "CaseCharge")
        Me.txtSAOCaseNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtSAOCaseNumber.TabIndex = 4
        '
        'pttProsecutorStatuteCode
        '
        Me.pttProsecutorStatuteCode.DisplayClassObject = Nothing
        Me.pttProsecutorStatuteCode.Location = New System.Drawing.Point(85, 49)
        Me.pttProsecutorStatuteCode.Name = "pttProsecutorStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorStatuteCode, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorStatuteCode, "CaseCharge")
        Me.pttProsecutorStatuteCode.FENRIZADisplayClass = "tblCaseCharge.ProsecutorStatuteID"
        Me.pttProsecutorStatuteCode.FENRIZADisplayMember = "UserDefinedCodeAndDescriptionEx"
        Me.pttProsecutorStatuteCode.FENRIZAEnforceList = False
        Me.pttProsecutorStatuteCode.FENRIZAFilter.Field = "Active"
        Me.pttProsecutorStatuteCode.FENRIZAFilter.Value = "True"
        Me.pttProsecutorStatuteCode.FENRIZAForceUpperCase = True
        Me.pttProsecutorStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttProsecutorStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorStatuteCode.Size = New System.Drawing.Size(174, 20)
        Me.pttProsecutorStatuteCode.TabIndex = 1
        Me.pttProsecutorStatuteCode.Value = ""
        '
        'lblSAOCaseNumber
        '
        Me.lblSAOCaseNumber.AutoSize = True
        Me.lblSAOCaseNumber.Location = New System.Drawing.Point(13, 146)
        Me.lblSAOCaseNumber.Name = "lblSAOCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSAOCaseNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSAOCaseNumber, "")
        Me.lblSAOCaseNumber.Size = New System.Drawing.Size(66, 13)
        Me.lblSAOCaseNumber.TabIndex = 42
        Me.lblSAOCaseNumber.Text = "SAO Case #"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 53)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "")
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "* Charge Cd"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 26)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, "")
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "* Status"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(5, 15)
        Me.Label30.Name = "Label30"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label30, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label30, Nothing)
        Me.Label30.Size = New System.Drawing.Size(123, 16)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Prosecutor Phase"
        '
        'ugbFilingInfo
        '
        optFilingInfoAppearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugbFilingInfo.Appearance = optFilingInfoAppearance2
        Me.ugbFilingInfo.Controls.Add(Me.luProsecutorDefermentStatus)
        Me.ugbFilingInfo.Controls.Add(Me.lblDefermentStatus)
        Me.ugbFilingInfo.Controls.Add(Me.pdbProsecutorDefermentEndDate)
        Me.ugbFilingInfo.Controls.Add(Me.lblDefermentDateTo)
        Me.ugbFilingInfo.Controls.Add(Me.luProsecutorDefermentType)
        Me.ugbFilingInfo.Controls.Add(Me.Label19)
        Me.ugbFilingInfo.Controls.Add(Me.ptlProsecutorFinalAction)
        Me.ugbFilingInfo.Controls.Add(Me.pdbProsecutorDefermentDate)
        Me.ugbFilingInfo.Controls.Add(Me.Label20)
        Me.ugbFilingInfo.Controls.Add(Me.pttProsecutorFinalAction)
        Me.ugbFilingInfo.Controls.Add(Me.pdbProsecutorFinalDecisionDate)
        Me.ugbFilingInfo.Controls.Add(Me.pdbProsecutorFileDate)
        Me.ugbFilingInfo.Controls.Add(Me.lblProsecutorFinalDecisionDate)
        Me.ugbFilingInfo.Controls.Add(Me.lblProsecutorFinalAction)
        Me.ugbFilingInfo.Controls.Add(Me.lblProsecutorFileDate)
        Me.ugbFilingInfo.Location = New System.Drawing.Point(289, 39)
        Me.ugbFilingInfo.Name = "ugbFilingInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbFilingInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbFilingInfo, "")
        Me.ugbFilingInfo.Size = New System.Drawing.Size(357, 187)
        Me.ugbFilingInfo.TabIndex = 3
        Me.ugbFilingInfo.Text = "Filing Information"
        Me.ugbFilingInfo.UseMnemonic = False
        '
        'luProsecutorDefermentStatus
        '
        Me.luProsecutorDefermentStatus.AllowedLookupCodes = ""
        Me.luProsecutorDefermentStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorDefermentStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProsecutorDefermentStatus.FormattingEnabled = True
        Me.luProsecutorDefermentStatus.InGrid = False
        Me.luProsecutorDefermentStatus.Location = New System.Drawing.Point(90, 127)
        Me.luProsecutorDefermentStatus.LookupGroup = "DefermentStatus"
        Me.luProsecutorDefermentStatus.MaxWidth = 181
        Me.luProsecutorDefermentStatus.Name = "luProsecutorDefermentStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorDefermentStatus, "ProsecutorDefermentStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorDefermentStatus, "CaseCharge")
        Me.luProsecutorDefermentStatus.ReadOnly = False
        Me.luProsecutorDefermentStatus.SelectedCode = ""
        Me.luProsecutorDefermentStatus.SelectedItem = Nothing
        Me.luProsecutorDefermentStatus.SelectedValue = ""
        Me.luProsecutorDefermentStatus.Size = New System.Drawing.Size(181, 21)
        Me.luProsecutorDefermentStatus.TabAfterSelection = False
        Me.luProsecutorDefermentStatus.TabIndex = 6
        '
        'lblDefermentStatus
        '
        Me.lblDefermentStatus.AutoSize = True
        Me.lblDefermentStatus.Location = New System.Drawing.Point(2, 130)
        Me.lblDefermentStatus.Name = "lblDefermentStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDefermentStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDefermentStatus, Nothing)
        Me.lblDefermentStatus.Size = New System.Drawing.Size(89, 13)
        Me.lblDefermentStatus.TabIndex = 38
        Me.lblDefermentStatus.Text = "Deferment Status"
        '
        'pdbProsecutorDefermentEndDate
        '
        Me.pdbProsecutorDefermentEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProsecutorDefermentEndDate.IsInFrmScanBatch = False
        Me.pdbProsecutorDefermentEndDate.Location = New System.Drawing.Point(216, 154)
        Me.pdbProsecutorDefermentEndDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbProsecutorDefermentEndDate.MinDate = New Date(CType(0, Long))
        Me.pdbProsecutorDefermentEndDate.Name = "pdbProsecutorDefermentEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorDefermentEndDate, "ProsecutorDefermentEndDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorDefermentEndDate, "CaseCharge")
        Me.pdbProsecutorDefermentEndDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorDefermentEndDate.TabIndex = 8
        Me.pdbProsecutorDefermentEndDate.Value = New Date(CType(0, Long))
        '
        'lblDefermentDateTo
        '
        Me.lblDefermentDateTo.AutoSize = True
        Me.lblDefermentDateTo.Location = New System.Drawing.Point(194, 158)
        Me.lblDefermentDateTo.Name = "lblDefermentDateTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDefermentDateTo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDefermentDateTo, Nothing)
        Me.lblDefermentDateTo.Size = New System.Drawing.Size(16, 13)
        Me.lblDefermentDateTo.TabIndex = 36
        Me.lblDefermentDateTo.Text = "to"
        '
        'luProsecutorDefermentType
        '
        Me.luProsecutorDefermentType.AllowedLookupCodes = ""
        Me.luProsecutorDefermentType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luProsecutorDefermentType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
    End Sub

End Class
