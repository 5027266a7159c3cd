Partial Public Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance

        Me.luProsecutorDefermentType.FormattingEnabled = True
        Me.luProsecutorDefermentType.InGrid = False
        Me.luProsecutorDefermentType.Location = New System.Drawing.Point(90, 100)
        Me.luProsecutorDefermentType.LookupGroup = "DefermentType"
        Me.luProsecutorDefermentType.MaxWidth = 181
        Me.luProsecutorDefermentType.Name = "luProsecutorDefermentType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProsecutorDefermentType, "ProsecutorDefermentType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProsecutorDefermentType, "CaseCharge")
        Me.luProsecutorDefermentType.ReadOnly = False
        Me.luProsecutorDefermentType.SelectedCode = ""
        Me.luProsecutorDefermentType.SelectedItem = Nothing
        Me.luProsecutorDefermentType.SelectedValue = ""
        Me.luProsecutorDefermentType.Size = New System.Drawing.Size(181, 21)
        Me.luProsecutorDefermentType.TabAfterSelection = False
        Me.luProsecutorDefermentType.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 104)
        Me.Label19.Name = "Label19"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label19, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label19, Nothing)
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Deferment Type"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ptlProsecutorFinalAction
        '
        Me.ptlProsecutorFinalAction.AutoEllipsis = True
        Me.ptlProsecutorFinalAction.BackColor = System.Drawing.Color.Transparent
        Me.ptlProsecutorFinalAction.Location = New System.Drawing.Point(149, 51)
        Me.ptlProsecutorFinalAction.Name = "ptlProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlProsecutorFinalAction, "ProsecutorFinalAction")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlProsecutorFinalAction, "CaseCharge")
        Me.ptlProsecutorFinalAction.FENRIZADisplayClass = "G.ProsecutorFinalActions"
        Me.ptlProsecutorFinalAction.FENRIZADisplayField = "Description"
        Me.ptlProsecutorFinalAction.FENRIZAFilter.Field = Nothing
        Me.ptlProsecutorFinalAction.FENRIZAFilter.Value = Nothing
        Me.ptlProsecutorFinalAction.FENRIZAValueMember = "ProsecutorCode"
        Me.ptlProsecutorFinalAction.Size = New System.Drawing.Size(202, 13)
        Me.ptlProsecutorFinalAction.TabIndex = 2
        Me.ptlProsecutorFinalAction.Text = "Prosecutor Final Action Description"
        Me.ptlProsecutorFinalAction.Value = Nothing
        '
        'pdbProsecutorDefermentDate
        '
        Me.pdbProsecutorDefermentDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProsecutorDefermentDate.IsInFrmScanBatch = False
        Me.pdbProsecutorDefermentDate.Location = New System.Drawing.Point(90, 154)
        Me.pdbProsecutorDefermentDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbProsecutorDefermentDate.MinDate = New Date(CType(0, Long))
        Me.pdbProsecutorDefermentDate.Name = "pdbProsecutorDefermentDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorDefermentDate, "ProsecutorDefermentDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorDefermentDate, "CaseCharge")
        Me.pdbProsecutorDefermentDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorDefermentDate.TabIndex = 7
        Me.pdbProsecutorDefermentDate.Value = New Date(CType(0, Long))
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 158)
        Me.Label20.Name = "Label20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label20, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label20, Nothing)
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Deferment Date"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pttProsecutorFinalAction
        '
        Me.pttProsecutorFinalAction.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttProsecutorFinalAction.BackColor = System.Drawing.SystemColors.Window
        Me.pttProsecutorFinalAction.DisplayClassObject = Nothing
        Me.pttProsecutorFinalAction.Location = New System.Drawing.Point(90, 48)
        Me.pttProsecutorFinalAction.Name = "pttProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorFinalAction, "ProsecutorFinalAction")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorFinalAction, "CaseCharge")
        Me.pttProsecutorFinalAction.FENRIZADisplayClass = "G.ProsecutorFinalActions"
        Me.pttProsecutorFinalAction.FENRIZADisplayMember = "ProsecutorCode"
        Me.pttProsecutorFinalAction.FENRIZAFilter.Field = Nothing
        Me.pttProsecutorFinalAction.FENRIZAFilter.Value = Nothing
        Me.pttProsecutorFinalAction.FENRIZAValueMember = "ProsecutorCode"
        Me.pttProsecutorFinalAction.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorFinalAction.Size = New System.Drawing.Size(40, 20)
        Me.pttProsecutorFinalAction.TabIndex = 1
        Me.pttProsecutorFinalAction.Value = ""
        '
        'pdbProsecutorFinalDecisionDate
        '
        Me.pdbProsecutorFinalDecisionDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProsecutorFinalDecisionDate.IsInFrmScanBatch = False
        Me.pdbProsecutorFinalDecisionDate.Location = New System.Drawing.Point(90, 74)
        Me.pdbProsecutorFinalDecisionDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbProsecutorFinalDecisionDate.MinDate = New Date(CType(0, Long))
        Me.pdbProsecutorFinalDecisionDate.Name = "pdbProsecutorFinalDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorFinalDecisionDate, "ProsecutorFinalDecisionDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorFinalDecisionDate, "CaseCharge")
        Me.pdbProsecutorFinalDecisionDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorFinalDecisionDate.TabIndex = 3
        Me.pdbProsecutorFinalDecisionDate.Value = New Date(CType(0, Long))
        '
        'pdbProsecutorFileDate
        '
        Me.pdbProsecutorFileDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProsecutorFileDate.IsInFrmScanBatch = False
        Me.pdbProsecutorFileDate.Location = New System.Drawing.Point(90, 23)
        Me.pdbProsecutorFileDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbProsecutorFileDate.MinDate = New Date(CType(0, Long))
        Me.pdbProsecutorFileDate.Name = "pdbProsecutorFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorFileDate, "ProsecutorFileDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorFileDate, "CaseCharge")
        Me.pdbProsecutorFileDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorFileDate.TabIndex = 0
        Me.pdbProsecutorFileDate.Value = New Date(CType(0, Long))
        '
        'lblProsecutorFinalDecisionDate
        '
        Me.lblProsecutorFinalDecisionDate.AutoSize = True
        Me.lblProsecutorFinalDecisionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProsecutorFinalDecisionDate.Location = New System.Drawing.Point(2, 78)
        Me.lblProsecutorFinalDecisionDate.Name = "lblProsecutorFinalDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorFinalDecisionDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorFinalDecisionDate, "")
        Me.lblProsecutorFinalDecisionDate.Size = New System.Drawing.Size(82, 13)
        Me.lblProsecutorFinalDecisionDate.TabIndex = 33
        Me.lblProsecutorFinalDecisionDate.Text = "* Decision Dt"
        '
        'lblProsecutorFinalAction
        '
        Me.lblProsecutorFinalAction.AutoSize = True
        Me.lblProsecutorFinalAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProsecutorFinalAction.Location = New System.Drawing.Point(1, 51)
        Me.lblProsecutorFinalAction.Name = "lblProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorFinalAction, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorFinalAction, "")
        Me.lblProsecutorFinalAction.Size = New System.Drawing.Size(83, 13)
        Me.lblProsecutorFinalAction.TabIndex = 32
        Me.lblProsecutorFinalAction.Text = "* Final Action"
        '
        'lblProsecutorFileDate
        '
        Me.lblProsecutorFileDate.AutoSize = True
        Me.lblProsecutorFileDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProsecutorFileDate.Location = New System.Drawing.Point(21, 26)
        Me.lblProsecutorFileDate.Name = "lblProsecutorFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorFileDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorFileDate, "")
        Me.lblProsecutorFileDate.Size = New System.Drawing.Size(63, 13)
        Me.lblProsecutorFileDate.TabIndex = 31
        Me.lblProsecutorFileDate.Text = "* Filing Dt"
        '
        'pnlCourt
        '
        Me.pnlCourt.Controls.Add(Me.ugbCourtEssentialFacts)
        Me.pnlCourt.Controls.Add(Me.PictureBox3)
        Me.pnlCourt.Controls.Add(Me.Label41)
        Me.pnlCourt.Controls.Add(Me.UltraGroupBox8)
        Me.pnlCourt.Controls.Add(Me.ugbTrialInfo)
        Me.pnlCourt.Controls.Add(Me.ugbDisposition)
        Me.pnlCourt.Controls.Add(Me.UltraGroupBox3)
        Me.pnlCourt.Controls.Add(Me.UltraGroupBox4)
        Me.pnlCourt.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlCourt.Name = "pnlCourt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCourt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCourt, "")
        Me.pnlCourt.Size = New System.Drawing.Size(996, 391)
        '
        'ugbCourtEssentialFacts
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.ugbCourtEssentialFacts.Appearance = Appearance1
        Me.ugbCourtEssentialFacts.Controls.Add(Me.txtCourtEssentialFacts)
        Me.ugbCourtEssentialFacts.Controls.Add(Me.txtCourtEssentialFactID)
        Me.ugbCourtEssentialFacts.Location = New System.Drawing.Point(687, 222)
        Me.ugbCourtEssentialFacts.Name = "ugbCourtEssentialFacts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCourtEssentialFacts, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCourtEssentialFacts, "")
        Me.ugbCourtEssentialFacts.Size = New System.Drawing.Size(300, 200)
        Me.ugbCourtEssentialFacts.TabIndex = 60
        Me.ugbCourtEssentialFacts.Text = "Essential Facts"
        Me.ugbCourtEssentialFacts.UseMnemonic = False
        '
        'txtCourtEssentialFacts
        '
        Me.txtCourtEssentialFacts.Location = New System.Drawing.Point(10, 50)
        Me.txtCourtEssentialFacts.Multiline = True
        Me.txtCourtEssentialFacts.Name = "txtCourtEssentialFacts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCourtEssentialFacts, "CourtEssentialFacts")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCourtEssentialFacts, "CaseCharge")
        Me.txtCourtEssentialFacts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCourtEssentialFacts.Size = New System.Drawing.Size(652, 97)
        Me.txtCourtEssentialFacts.TabIndex = 1
        '
        'txtCourtEssentialFactID
        '
        Me.txtCourtEssentialFactID.DisplayClassObject = Nothing
        Me.txtCourtEssentialFactID.Location = New System.Drawing.Point(10, 25)
        Me.txtCourtEssentialFactID.Name = "txtCourtEssentialFactID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCourtEssentialFactID, "CourtEssentialFactID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCourtEssentialFactID, "CaseCharge")
        Me.txtCourtEssentialFactID.FENRIZADisplayClass = Nothing
        Me.txtCourtEssentialFactID.FENRIZADisplayMember = "EssentialFactCode"
        Me.txtCourtEssentialFactID.FENRIZAFilter.Field = Nothing
        Me.txtCourtEssentialFactID.FENRIZAFilter.Value = Nothing
        Me.txtCourtEssentialFactID.FENRIZAValueMember = "EssentialFactID"
        Me.txtCourtEssentialFactID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.txtCourtEssentialFactID.Size = New System.Drawing.Size(100, 20)
        Me.txtCourtEssentialFactID.TabIndex = 2
        Me.txtCourtEssentialFactID.Value = ""
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.blue_line
        Me.PictureBox3.Location = New System.Drawing.Point(8, 34)
        Me.PictureBox3.Name = "PictureBox3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PictureBox3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PictureBox3, Nothing)
        Me.PictureBox3.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 59
        Me.PictureBox3.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(5, 15)
        Me.Label41.Name = "Label41"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label41, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label41, Nothing)
        Me.Label41.Size = New System.Drawing.Size(87, 16)
        Me.Label41.TabIndex = 58
        Me.Label41.Text = "Court Phase"
        '
        'UltraGroupBox8
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox8.Appearance = Appearance4
        Me.UltraGroupBox8.Controls.Add(Me.luCourtOffenseActivity)
        Me.UltraGroupBox8.Controls.Add(Me.Label24)
        Me.UltraGroupBox8.Controls.Add(Me.luCourtGeneralOffenseCharacter)
        Me.UltraGroupBox8.Controls.Add(Me.Label25)
        Me.UltraGroupBox8.Controls.Add(Me.luCourtChargeDegree)
        Me.UltraGroupBox8.Controls.Add(Me.Label32)
        Me.UltraGroupBox8.Controls.Add(Me.luCourtChargeLevel)
        Me.UltraGroupBox8.Controls.Add(Me.Label34)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(3, 212)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox8, "")
        Me.UltraGroupBox8.Size = New System.Drawing.Size(282, 135)
        Me.UltraGroupBox8.TabIndex = 1
        Me.UltraGroupBox8.Text = "Charge Information"
        Me.UltraGroupBox8.UseMnemonic = False
        '
        'luCourtOffenseActivity
        '
        Me.luCourtOffenseActivity.AllowedLookupCodes = ""
        Me.luCourtOffenseActivity.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtOffenseActivity.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtOffenseActivity.FormattingEnabled = True
        Me.luCourtOffenseActivity.InGrid = False
        Me.luCourtOffenseActivity.Location = New System.Drawing.Point(85, 100)
        Me.luCourtOffenseActivity.LookupGroup = "OffenseActivity"
        Me.luCourtOffenseActivity.MaxWidth = 187
        Me.luCourtOffenseActivity.Name = "luCourtOffenseActivity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtOffenseActivity, "CourtOffenseActivity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtOffenseActivity, "CaseCharge")
        Me.luCourtOffenseActivity.ReadOnly = False
        Me.luCourtOffenseActivity.SelectedCode = ""
        Me.luCourtOffenseActivity.SelectedItem = Nothing
        Me.luCourtOffenseActivity.SelectedValue = ""
        Me.luCourtOffenseActivity.Size = New System.Drawing.Size(187, 21)
        Me.luCourtOffenseActivity.TabAfterSelection = False
        Me.luCourtOffenseActivity.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(31, 30)
        Me.Label24.Name = "Label24"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label24, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label24, "")
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "* Level"
        '
        'luCourtGeneralOffenseCharacter
        '
        Me.luCourtGeneralOffenseCharacter.AllowedLookupCodes = ""
        Me.luCourtGeneralOffenseCharacter.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtGeneralOffenseCharacter.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtGeneralOffenseCharacter.FormattingEnabled = True
        Me.luCourtGeneralOffenseCharacter.InGrid = False
        Me.luCourtGeneralOffenseCharacter.Location = New System.Drawing.Point(85, 74)
        Me.luCourtGeneralOffenseCharacter.LookupGroup = "GeneralOffenseCharacter"
        Me.luCourtGeneralOffenseCharacter.MaxWidth = 187
        Me.luCourtGeneralOffenseCharacter.Name = "luCourtGeneralOffenseCharacter"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtGeneralOffenseCharacter, "CourtGeneralOffenseCharacter")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtGeneralOffenseCharacter, "CaseCharge")
        Me.luCourtGeneralOffenseCharacter.ReadOnly = False
        Me.luCourtGeneralOffenseCharacter.SelectedCode = ""
        Me.luCourtGeneralOffenseCharacter.SelectedItem = Nothing
        Me.luCourtGeneralOffenseCharacter.SelectedValue = ""
        Me.luCourtGeneralOffenseCharacter.Size = New System.Drawing.Size(187, 21)
        Me.luCourtGeneralOffenseCharacter.TabAfterSelection = False
        Me.luCourtGeneralOffenseCharacter.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(21, 51)
        Me.Label25.Name = "Label25"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label25, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label25, "")
        Me.Label25.Size = New System.Drawing.Size(57, 13)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "* Degree"
        '
        'luCourtChargeDegree
        '
        Me.luCourtChargeDegree.AllowedLookupCodes = ""
        Me.luCourtChargeDegree.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtChargeDegree.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtChargeDegree.FormattingEnabled = True
        Me.luCourtChargeDegree.InGrid = False
        Me.luCourtChargeDegree.Location = New System.Drawing.Point(85, 48)
        Me.luCourtChargeDegree.LookupGroup = "ChargeDegree"
        Me.luCourtChargeDegree.MaxWidth = 187
        Me.luCourtChargeDegree.Name = "luCourtChargeDegree"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtChargeDegree, "CourtChargeDegree")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtChargeDegree, "CaseCharge")
        Me.luCourtChargeDegree.ReadOnly = False
        Me.luCourtChargeDegree.SelectedCode = ""
        Me.luCourtChargeDegree.SelectedItem = Nothing
        Me.luCourtChargeDegree.SelectedValue = ""
        Me.luCourtChargeDegree.Size = New System.Drawing.Size(187, 21)
        Me.luCourtChargeDegree.TabAfterSelection = False
        Me.luCourtChargeDegree.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(36, 77)
        Me.Label32.Name = "Label32"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label32, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label32, "")
        Me.Label32.Size = New System.Drawing.Size(42, 13)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "* GOC"
        '
        'luCourtChargeLevel
        '
        Me.luCourtChargeLevel.AllowedLookupCodes = ""
        Me.luCourtChargeLevel.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtChargeLevel.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtChargeLevel.FormattingEnabled = True
        Me.luCourtChargeLevel.InGrid = False
        Me.luCourtChargeLevel.Location = New System.Drawing.Point(86, 22)
        Me.luCourtChargeLevel.LookupGroup = "ChargeLevel"
        Me.luCourtChargeLevel.MaxWidth = 186
        Me.luCourtChargeLevel.Name = "luCourtChargeLevel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtChargeLevel, "CourtChargeLevel")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtChargeLevel, "CaseCharge")
        Me.luCourtChargeLevel.ReadOnly = False
        Me.luCourtChargeLevel.SelectedCode = ""
        Me.luCourtChargeLevel.SelectedItem = Nothing
        Me.luCourtChargeLevel.SelectedValue = ""
        Me.luCourtChargeLevel.Size = New System.Drawing.Size(186, 21)
        Me.luCourtChargeLevel.TabAfterSelection = False
        Me.luCourtChargeLevel.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(0, 103)
        Me.Label34.Name = "Label34"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label34, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label34, "")
        Me.Label34.Size = New System.Drawing.Size(79, 13)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "* Off Activity"
        '
        'ugbTrialInfo
        '
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Me.ugbTrialInfo.Appearance = Appearance19
        Me.ugbTrialInfo.Controls.Add(Me.pdbVerdictDate)
        Me.ugbTrialInfo.Controls.Add(Me.Label42)
        Me.ugbTrialInfo.Controls.Add(Me.luVerdict)
        Me.ugbTrialInfo.Controls.Add(Me.luTrialType)
        Me.ugbTrialInfo.Controls.Add(Me.luAppearanceType)
        Me.ugbTrialInfo.Controls.Add(Me.Label28)
        Me.ugbTrialInfo.Controls.Add(Me.Label27)
        Me.ugbTrialInfo.Controls.Add(Me.Label26)
        Me.ugbTrialInfo.Location = New System.Drawing.Point(289, 212)
        Me.ugbTrialInfo.Name = "ugbTrialInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbTrialInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbTrialInfo, Nothing)
        Me.ugbTrialInfo.Size = New System.Drawing.Size(392, 157)
        Me.ugbTrialInfo.TabIndex = 3
        Me.ugbTrialInfo.Text = "Trial Information"
        '
        'pdbVerdictDate
        '
        Me.pdbVerdictDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbVerdictDate.IsInFrmScanBatch = False
        Me.pdbVerdictDate.Location = New System.Drawing.Point(253, 74)
        Me.pdbVerdictDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbVerdictDate.MinDate = New Date(CType(0, Long))
        Me.pdbVerdictDate.Name = "pdbVerdictDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbVerdictDate, "VerdictDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbVerdictDate, "CaseCharge")
        Me.pdbVerdictDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbVerdictDate.TabIndex = 56
        Me.pdbVerdictDate.Value = New Date(CType(0, Long))
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(217, 78)
        Me.Label42.Name = "Label42"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label42, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label42, "")
        Me.Label42.Size = New System.Drawing.Size(30, 13)
        Me.Label42.TabIndex = 57
        Me.Label42.Text = "Date"
        '
        'luVerdict
        '
        Me.luVerdict.AllowedLookupCodes = ""
        Me.luVerdict.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luVerdict.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luVerdict.FormattingEnabled = True
        Me.luVerdict.InGrid = False
        Me.luVerdict.Location = New System.Drawing.Point(77, 74)
        Me.luVerdict.LookupGroup = "Verdict"
        Me.luVerdict.MaxWidth = 133
        Me.luVerdict.Name = "luVerdict"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luVerdict, "VerdictTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luVerdict, "CaseCharge")
        Me.luVerdict.ReadOnly = False
        Me.luVerdict.SelectedCode = ""
        Me.luVerdict.SelectedItem = Nothing
        Me.luVerdict.SelectedValue = ""
        Me.luVerdict.Size = New System.Drawing.Size(133, 21)
        Me.luVerdict.TabAfterSelection = False
        Me.luVerdict.TabIndex = 2
        '
        'luTrialType
        '
        Me.luTrialType.AllowedLookupCodes = ""
        Me.luTrialType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luTrialType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luTrialType.FormattingEnabled = True
        Me.luTrialType.InGrid = False
        Me.luTrialType.Location = New System.Drawing.Point(77, 48)
        Me.luTrialType.LookupGroup = "TrialType"
        Me.luTrialType.MaxWidth = 133
        Me.luTrialType.Name = "luTrialType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luTrialType, "TrialType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luTrialType, "CaseCharge")
        Me.luTrialType.ReadOnly = False
        Me.luTrialType.SelectedCode = ""
        Me.luTrialType.SelectedItem = Nothing
        Me.luTrialType.SelectedValue = ""
        Me.luTrialType.Size = New System.Drawing.Size(133, 21)
        Me.luTrialType.TabAfterSelection = False
        Me.luTrialType.TabIndex = 1
        '
        'luAppearanceType
        '
        Me.luAppearanceType.AllowedLookupCodes = ""
        Me.luAppearanceType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luAppearanceType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luAppearanceType.FormattingEnabled = True
        Me.luAppearanceType.InGrid = False
        Me.luAppearanceType.Location = New System.Drawing.Point(77, 22)
        Me.luAppearanceType.LookupGroup = "AppearanceType"
        Me.luAppearanceType.MaxWidth = 185
        Me.luAppearanceType.Name = "luAppearanceType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luAppearanceType, "AppearanceTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luAppearanceType, "CaseCharge")
        Me.luAppearanceType.ReadOnly = False
        Me.luAppearanceType.SelectedCode = ""
        Me.luAppearanceType.SelectedItem = Nothing
        Me.luAppearanceType.SelectedValue = ""
        Me.luAppearanceType.Size = New System.Drawing.Size(185, 21)
        Me.luAppearanceType.TabAfterSelection = False
        Me.luAppearanceType.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(31, 77)
        Me.Label28.Name = "Label28"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label28, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label28, "")
        Me.Label28.Size = New System.Drawing.Size(40, 13)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "Verdict"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(30, 51)
        Me.Label27.Name = "Label27"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label27, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label27, "")
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "* Trial"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(6, 27)
        Me.Label26.Name = "Label26"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label26, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label26, "")
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Appearance"
        '
        'ugbDisposition
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugbDisposition.Appearance = Appearance2
        Me.ugbDisposition.Controls.Add(Me.Label45)
        Me.ugbDisposition.Controls.Add(Me.pttbDispositionJudgeID)
        Me.ugbDisposition.Controls.Add(Me.pdbPleaEnteredDate)
        Me.ugbDisposition.Controls.Add(Me.lblPleaEnteredDate)
        Me.ugbDisposition.Controls.Add(Me.luCourtFinalPlea)
        Me.ugbDisposition.Controls.Add(Me.pdbCourtDecisionDate)
        Me.ugbDisposition.Controls.Add(Me.cboDispositionPartyName)
        Me.ugbDisposition.Controls.Add(Me.Label18)
        Me.ugbDisposition.Controls.Add(Me.Label17)
        Me.ugbDisposition.Controls.Add(Me.Label9)
        Me.ugbDisposition.Controls.Add(Me.Label1)
        Me.ugbDisposition.Controls.Add(Me.luCourtActionTaken)
        Me.ugbDisposition.Controls.Add(Me.lblDispositionInactive)
        Me.ugbDisposition.Location = New System.Drawing.Point(289, 39)
        Me.ugbDisposition.Name = "ugbDisposition"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbDisposition, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbDisposition, "")
        Me.ugbDisposition.Size = New System.Drawing.Size(392, 170)
        Me.ugbDisposition.TabIndex = 2
        Me.ugbDisposition.Text = "Disposition Information"
        Me.ugbDisposition.UseMnemonic = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label45.Location = New System.Drawing.Point(33, 134)
        Me.Label45.Name = "Label45"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label45, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label45, Nothing)
        Me.Label45.Size = New System.Drawing.Size(46, 13)
        Me.Label45.TabIndex = 45
        Me.Label45.Text = "*Judge"
        '
        'pttbDispositionJudgeID
        '
        Me.pttbDispositionJudgeID.DisplayClassObject = Nothing
        Me.pttbDispositionJudgeID.Location = New System.Drawing.Point(86, 131)
        Me.pttbDispositionJudgeID.Name = "pttbDispositionJudgeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttbDispositionJudgeID, "DispositionJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttbDispositionJudgeID, "CaseCharge")
        Me.pttbDispositionJudgeID.FENRIZADisplayClass = "tblCaseCharge.DispositionJudgeID"
        Me.pttbDispositionJudgeID.FENRIZADisplayMember = "DisplayName"
        Me.pttbDispositionJudgeID.FENRIZAFilter.Field = Nothing
        Me.pttbDispositionJudgeID.FENRIZAFilter.Value = Nothing
        Me.pttbDispositionJudgeID.FENRIZAValueMember = "PartyID"
        Me.pttbDispositionJudgeID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttbDispositionJudgeID.Size = New System.Drawing.Size(194, 20)
        Me.pttbDispositionJudgeID.TabIndex = 46
        Me.pttbDispositionJudgeID.Value = ""
        '
        'pdbPleaEnteredDate
        '
        Me.pdbPleaEnteredDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbPleaEnteredDate.IsInFrmScanBatch = False
        Me.pdbPleaEnteredDate.Location = New System.Drawing.Point(286, 24)
        Me.pdbPleaEnteredDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbPleaEnteredDate.MinDate = New Date(CType(0, Long))
        Me.pdbPleaEnteredDate.Name = "pdbPleaEnteredDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbPleaEnteredDate, "CourtFinalPleaEnteredDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbPleaEnteredDate, "CaseCharge")
        Me.pdbPleaEnteredDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbPleaEnteredDate.TabIndex = 1
        Me.pdbPleaEnteredDate.Value = New Date(CType(0, Long))
        '
        'lblPleaEnteredDate
        '
        Me.lblPleaEnteredDate.AutoSize = True
        Me.lblPleaEnteredDate.BackColor = System.Drawing.Color.Transparent
        Me.lblPleaEnteredDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPleaEnteredDate.Location = New System.Drawing.Point(250, 28)
        Me.lblPleaEnteredDate.Name = "lblPleaEnteredDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPleaEnteredDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPleaEnteredDate, "")
        Me.lblPleaEnteredDate.Size = New System.Drawing.Size(30, 13)
        Me.lblPleaEnteredDate.TabIndex = 44
        Me.lblPleaEnteredDate.Text = "Date"
        '
        'luCourtFinalPlea
        '
        Me.luCourtFinalPlea.AllowedLookupCodes = ""
        Me.luCourtFinalPlea.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtFinalPlea.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtFinalPlea.FormattingEnabled = True
        Me.luCourtFinalPlea.InGrid = False
        Me.luCourtFinalPlea.Location = New System.Drawing.Point(85, 25)
        Me.luCourtFinalPlea.LookupGroup = "CourtFinalPlea"
        Me.luCourtFinalPlea.MaxWidth = 159
        Me.luCourtFinalPlea.Name = "luCourtFinalPlea"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtFinalPlea, "CourtFinalPlea")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtFinalPlea, "CaseCharge")
        Me.luCourtFinalPlea.ReadOnly = False
        Me.luCourtFinalPlea.SelectedCode = ""
        Me.luCourtFinalPlea.SelectedItem = Nothing
        Me.luCourtFinalPlea.SelectedValue = ""
        Me.luCourtFinalPlea.Size = New System.Drawing.Size(159, 21)
        Me.luCourtFinalPlea.TabAfterSelection = False
        Me.luCourtFinalPlea.TabIndex = 0
        '
        'pdbCourtDecisionDate
        '
        Me.pdbCourtDecisionDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCourtDecisionDate.IsInFrmScanBatch = False
        Me.pdbCourtDecisionDate.Location = New System.Drawing.Point(85, 76)
        Me.pdbCourtDecisionDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbCourtDecisionDate.MinDate = New Date(CType(0, Long))
        Me.pdbCourtDecisionDate.Name = "pdbCourtDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCourtDecisionDate, "CourtDecisionDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCourtDecisionDate, "CaseCharge")
        Me.pdbCourtDecisionDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbCourtDecisionDate.TabIndex = 3
        Me.pdbCourtDecisionDate.Value = New Date(CType(0, Long))
        '
        'cboDispositionPartyName
        '
        Me.cboDispositionPartyName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDispositionPartyName.FormattingEnabled = True
        Me.cboDispositionPartyName.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboDispositionPartyName.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboDispositionPartyName.Location = New System.Drawing.Point(85, 103)
        Me.cboDispositionPartyName.Name = "cboDispositionPartyName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboDispositionPartyName, "DispositionPartyNameID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboDispositionPartyName, "CaseCharge")
        Me.cboDispositionPartyName.FENRIZADisplayClass = "PartyNames"
        Me.cboDispositionPartyName.FENRIZADisplayMember = "DisplayName"
        Me.cboDispositionPartyName.FENRIZAFilter.Field = Nothing
        Me.cboDispositionPartyName.FENRIZAFilter.Value = Nothing
        Me.cboDispositionPartyName.FENRIZAValueMember = "PartyNameID"
        Me.cboDispositionPartyName.Size = New System.Drawing.Size(195, 21)
        Me.cboDispositionPartyName.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(44, 106)
        Me.Label18.Name = "Label18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label18, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label18, "")
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Name"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(36, 80)
        Me.Label17.Name = "Label17"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label17, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label17, "")
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "* Date"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(1, 53)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, "")
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "* Disposition"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(51, 28)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Plea"
        '
        'luCourtActionTaken
        '
        Me.luCourtActionTaken.AllowedLookupCodes = ""
        Me.luCourtActionTaken.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtActionTaken.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtActionTaken.FormattingEnabled = True
        Me.luCourtActionTaken.InGrid = False
        Me.luCourtActionTaken.Location = New System.Drawing.Point(85, 49)
        Me.luCourtActionTaken.LookupGroup = "CourtActionTaken"
        Me.luCourtActionTaken.MaxWidth = 250
        Me.luCourtActionTaken.Name = "luCourtActionTaken"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtActionTaken, "CourtActionTaken")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtActionTaken, "CaseCharge")
        Me.luCourtActionTaken.ReadOnly = False
        Me.luCourtActionTaken.SelectedCode = ""
        Me.luCourtActionTaken.SelectedItem = Nothing
        Me.luCourtActionTaken.SelectedValue = ""
        Me.luCourtActionTaken.Size = New System.Drawing.Size(250, 21)
        Me.luCourtActionTaken.TabAfterSelection = False
        Me.luCourtActionTaken.TabIndex = 2
        '
        'lblDispositionInactive
        '
        Me.lblDispositionInactive.AutoSize = True
        Me.lblDispositionInactive.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDispositionInactive.Location = New System.Drawing.Point(86, 53)
        Me.lblDispositionInactive.Margin = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.lblDispositionInactive.Name = "lblDispositionInactive"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDispositionInactive, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDispositionInactive, Nothing)
        Me.lblDispositionInactive.Size = New System.Drawing.Size(0, 13)
        Me.lblDispositionInactive.TabIndex = 47
        Me.lblDispositionInactive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraGroupBox3
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox3.Appearance = Appearance3
        Me.UltraGroupBox3.Controls.Add(Me.luCourtChargeStatus)
        Me.UltraGroupBox3.Controls.Add(Me.txtCourtStatuteDescription)
        Me.UltraGroupBox3.Controls.Add(Me.FenrizaTranslatedLabel6)
        Me.UltraGroupBox3.Controls.Add(Me.pttCourtStatuteCode)
        Me.UltraGroupBox3.Controls.Add(Me.Label44)
        Me.UltraGroupBox3.Controls.Add(Me.Label11)
        Me.UltraGroupBox3.Controls.Add(Me.Label10)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 39)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox3, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox3, "")
        Me.UltraGroupBox3.Size = New System.Drawing.Size(282, 170)
        Me.UltraGroupBox3.TabIndex = 0
        Me.UltraGroupBox3.Text = "Statute & Status"
        Me.UltraGroupBox3.UseMnemonic = False
        '
        'luCourtChargeStatus
        '
        Me.luCourtChargeStatus.AllowedLookupCodes = ""
        Me.luCourtChargeStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.UserDefinedCodeAndDescription
        Me.luCourtChargeStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCourtChargeStatus.FormattingEnabled = True
        Me.luCourtChargeStatus.InGrid = False
        Me.luCourtChargeStatus.Location = New System.Drawing.Point(86, 23)
        Me.luCourtChargeStatus.LookupGroup = "CourtChargeStatus"
        Me.luCourtChargeStatus.MaxWidth = 187
        Me.luCourtChargeStatus.Name = "luCourtChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCourtChargeStatus, "CourtChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCourtChargeStatus, "CaseCharge")
        Me.luCourtChargeStatus.ReadOnly = False
        Me.luCourtChargeStatus.SelectedCode = ""
        Me.luCourtChargeStatus.SelectedItem = Nothing
        Me.luCourtChargeStatus.SelectedValue = ""
        Me.luCourtChargeStatus.Size = New System.Drawing.Size(187, 21)
        Me.luCourtChargeStatus.TabAfterSelection = False
        Me.luCourtChargeStatus.TabIndex = 0
        '
        'txtCourtStatuteDescription
        '
        Me.txtCourtStatuteDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCourtStatuteDescription.Location = New System.Drawing.Point(87, 99)
        Me.txtCourtStatuteDescription.Multiline = True
        Me.txtCourtStatuteDescription.Name = "txtCourtStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCourtStatuteDescription, "CourtStatuteDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCourtStatuteDescription, "CaseCharge")
        Me.txtCourtStatuteDescription.Size = New System.Drawing.Size(186, 65)
        Me.txtCourtStatuteDescription.TabIndex = 69
        '
        'FenrizaTranslatedLabel6
        '
        Me.FenrizaTranslatedLabel6.BackColor = System.Drawing.Color.Transparent
        Me.FenrizaTranslatedLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel6.Location = New System.Drawing.Point(34, 78)
        Me.FenrizaTranslatedLabel6.Name = "FenrizaTranslatedLabel6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel6, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel6, "CaseCharge")
        Me.FenrizaTranslatedLabel6.FENRIZADisplayClass = "g.Statutes"
        Me.FenrizaTranslatedLabel6.FENRIZADisplayField = "StatuteNumber"
        Me.FenrizaTranslatedLabel6.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel6.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel6.FENRIZAValueMember = "StatuteID"
        Me.FenrizaTranslatedLabel6.Size = New System.Drawing.Size(237, 13)
        Me.FenrizaTranslatedLabel6.TabIndex = 0
        Me.FenrizaTranslatedLabel6.Text = "CSN 1234567"
        Me.FenrizaTranslatedLabel6.Value = Nothing
        '
        'pttCourtStatuteCode
        '
        Me.pttCourtStatuteCode.DisplayClassObject = Nothing
        Me.pttCourtStatuteCode.Location = New System.Drawing.Point(85, 49)
        Me.pttCourtStatuteCode.Name = "pttCourtStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtStatuteCode, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtStatuteCode, "CaseCharge")
        Me.pttCourtStatuteCode.FENRIZADisplayClass = "tblCaseCharge.CourtStatuteID"
        Me.pttCourtStatuteCode.FENRIZADisplayMember = "UserDefinedCodeAndDescriptionEx"
        Me.pttCourtStatuteCode.FENRIZAEnforceList = False
        Me.pttCourtStatuteCode.FENRIZAFilter.Field = "Active"
        Me.pttCourtStatuteCode.FENRIZAFilter.Value = "True"
        Me.pttCourtStatuteCode.FENRIZAForceUpperCase = True
        Me.pttCourtStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttCourtStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtStatuteCode.Size = New System.Drawing.Size(176, 20)
        Me.pttCourtStatuteCode.TabIndex = 1
        Me.pttCourtStatuteCode.Value = ""
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(7, 99)
        Me.Label44.Name = "Label44"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label44, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label44, "")
        Me.Label44.Size = New System.Drawing.Size(72, 44)
        Me.Label44.TabIndex = 64
        Me.Label44.Text = "* Charge Description"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(26, 26)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, "")
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "* Status"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
    End Sub

End Class
