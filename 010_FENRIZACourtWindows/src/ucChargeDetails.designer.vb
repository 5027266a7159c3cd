Partial Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlInitial = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugbInitialEssentialFacts = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtInitialEssentialFacts = New System.Windows.Forms.TextBox
        Me.txtInitialEssentialFactID = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.luInitialOffenseActivity = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label46 = New System.Windows.Forms.Label
        Me.luInitialGeneralOffenseCharacter = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label47 = New System.Windows.Forms.Label
        Me.luInitialChargeDegree = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label48 = New System.Windows.Forms.Label
        Me.luInitialChargeLevel = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label49 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.ugbArrestInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtComplaintNumber = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.BookingNumberTextBox = New System.Windows.Forms.TextBox
        Me.BookingNumberLabel = New System.Windows.Forms.Label
        Me.BondStatusLabel = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.pttBondAmount = New FENRIZA.DradaNo.FENRIZATextBox
        Me.lblBondAmt = New System.Windows.Forms.Label
        Me.txtAgencyCaseNumber = New System.Windows.Forms.TextBox
        Me.txtOBTSNumber = New System.Windows.Forms.TextBox
        Me.pttAgency = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.lblOBTSNumber = New System.Windows.Forms.Label
        Me.cboArrestPartyName = New FENRIZA.GalsaLix.CourtComboBox
        Me.lblAgency = New System.Windows.Forms.Label
        Me.lblArrestName = New System.Windows.Forms.Label
        Me.lblAgencyCaseNumber = New System.Windows.Forms.Label
        Me.ugbStatus = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtInitialStatuteDescription = New System.Windows.Forms.TextBox
        Me.cboInitialChargeStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label31 = New System.Windows.Forms.Label
        Me.pdbArrestDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.otlInititalStatute = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.lblInitialChargeStatus = New System.Windows.Forms.Label
        Me.lblOffenseDate = New System.Windows.Forms.Label
        Me.pttInitialStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.ptgdOffenseDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblInitialChargeStatute = New System.Windows.Forms.Label
        Me.lblArrestDate = New System.Windows.Forms.Label
        Me.ugInitialChargeQualifiers = New Infragistics.Win.Misc.UltraGroupBox
        Me.luInitialChargeUnit = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luInitialChargeRange = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luInitialChargeWeapons = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luInitialDrugType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.ptbInitialChargeAmount = New FENRIZA.DradaNo.FENRIZATextBox
        Me.lblInitialChargeUnit = New System.Windows.Forms.Label
        Me.lblInitialChargeAmount = New System.Windows.Forms.Label
        Me.lblInitialChargeRange = New System.Windows.Forms.Label
        Me.lblInitialChargeWeapons = New System.Windows.Forms.Label
        Me.lblInitialDrugType = New System.Windows.Forms.Label
        Me.pnlProsecutor = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugbProsecutorEssentialFacts = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtProsecutorEssentialFacts = New System.Windows.Forms.TextBox
        Me.txtProsecutorEssentialFactID = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.luProsecutorOffenseActivity = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label40 = New System.Windows.Forms.Label
        Me.luProsecutorGeneralOffenseCharacter = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label37 = New System.Windows.Forms.Label
        Me.luProsecutorChargeDegree = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label38 = New System.Windows.Forms.Label
        Me.luProsecutorChargeLevel = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label36 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.luProsecutorChargeUnit = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luProsecutorChargeRange = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luProsecutorChargeWeapons = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luProsecutorDrugType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.ptbProsecutorChargeAmount = New FENRIZA.DradaNo.FENRIZATextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtProsecutorStatuteDescription = New System.Windows.Forms.TextBox
        Me.luProsecutorChargeStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label39 = New System.Windows.Forms.Label
        Me.FenrizaTranslatedLabel5 = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.txtSAOCaseNumber = New System.Windows.Forms.TextBox
        Me.pttProsecutorStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.lblSAOCaseNumber = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.ugbFilingInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.luProsecutorDefermentStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblDefermentStatus = New System.Windows.Forms.Label
        Me.pdbProsecutorDefermentEndDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblDefermentDateTo = New System.Windows.Forms.Label
        Me.luProsecutorDefermentType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label19 = New System.Windows.Forms.Label
        Me.ptlProsecutorFinalAction = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pdbProsecutorDefermentDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.pttProsecutorFinalAction = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.pdbProsecutorFinalDecisionDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.pdbProsecutorFileDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblProsecutorFinalDecisionDate = New System.Windows.Forms.Label()
        Me.lblProsecutorFinalAction = New System.Windows.Forms.Label()
        Me.lblProsecutorFileDate = New System.Windows.Forms.Label()
        Me.pnlCourt = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugbCourtEssentialFacts = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtCourtEssentialFacts = New System.Windows.Forms.TextBox
        Me.txtCourtEssentialFactID = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.luCourtOffenseActivity = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label24 = New System.Windows.Forms.Label
        Me.luCourtGeneralOffenseCharacter = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label25 = New System.Windows.Forms.Label
        Me.luCourtChargeDegree = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label32 = New System.Windows.Forms.Label
        Me.luCourtChargeLevel = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label34 = New System.Windows.Forms.Label
        Me.ugbTrialInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.pdbVerdictDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.luVerdict = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luTrialType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luAppearanceType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.ugbDisposition = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.pttbDispositionJudgeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.pdbPleaEnteredDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblPleaEnteredDate = New System.Windows.Forms.Label
        Me.luCourtFinalPlea = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pdbCourtDecisionDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.cboDispositionPartyName = New FENRIZA.GalsaLix.CourtComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.luCourtActionTaken = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblDispositionInactive = New System.Windows.Forms.Label
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.luCourtChargeStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.txtCourtStatuteDescription = New System.Windows.Forms.TextBox
        Me.FenrizaTranslatedLabel6 = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.pttCourtStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.luCourtChargeUnit = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luCourtChargeRange = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luCourtChargeWeapons = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luCourtDrugType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.ptbCourtAmount = New FENRIZA.DradaNo.FENRIZATextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.pnlSentencing = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtSentenceNotes = New System.Windows.Forms.TextBox
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlProsRec = New System.Windows.Forms.Panel()
        Me.qaProc = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.pnlRestitution = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlCitations = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pdbAppealDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblAppealDate = New System.Windows.Forms.Label
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btnAddVehicleOwner = New System.Windows.Forms.Button
        Me.btnAddLienHolder = New System.Windows.Forms.Button
        Me.cboLienHolder = New FENRIZA.GalsaLix.CourtComboBox
        Me.cboVehicleOwner = New FENRIZA.GalsaLix.CourtComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.grpImpoundment = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtVehicleColor = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtImpoundmentVehicleModel = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtImpoundmentVehicleMake = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtImpoundmentVehicleYear = New System.Windows.Forms.TextBox
        Me.lblImpoundmentVehicleYear = New System.Windows.Forms.Label
        Me.txtImpoundmentDays = New System.Windows.Forms.TextBox
        Me.lblImpoundmentDays = New System.Windows.Forms.Label
        Me.txtImpoundmentPlateNumber = New System.Windows.Forms.TextBox
        Me.lblImpoundmentPlateNumber = New System.Windows.Forms.Label
        Me.ptdImpoundmentNoticeDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblNoticeDate = New System.Windows.Forms.Label
        Me.txtImpoundmentVIN = New System.Windows.Forms.TextBox
        Me.lblImpoundmentVIN = New System.Windows.Forms.Label
        Me.pnlReopens = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.utcCharge = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.ultraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.Button1 = New System.Windows.Forms.Button
        Me.pnlInitial.SuspendLayout()
        CType(Me.ugbInitialEssentialFacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbInitialEssentialFacts.SuspendLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbArrestInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbArrestInfo.SuspendLayout()
        CType(Me.ugbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStatus.SuspendLayout()
        CType(Me.ugInitialChargeQualifiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugInitialChargeQualifiers.SuspendLayout()
        Me.pnlProsecutor.SuspendLayout()
        CType(Me.ugbProsecutorEssentialFacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbProsecutorEssentialFacts.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.ugbFilingInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbFilingInfo.SuspendLayout()
        Me.pnlCourt.SuspendLayout()
        CType(Me.ugbCourtEssentialFacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCourtEssentialFacts.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.ugbTrialInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbTrialInfo.SuspendLayout()
        CType(Me.ugbDisposition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDisposition.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.pnlProsRec.SuspendLayout()
        CType(Me.qaProc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.grpImpoundment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpImpoundment.SuspendLayout()
        CType(Me.utcCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcCharge.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlInitial
        '
        Me.pnlInitial.Controls.Add(Me.ugbInitialEssentialFacts)
        Me.pnlInitial.Controls.Add(Me.UltraGroupBox7)
        Me.pnlInitial.Controls.Add(Me.PictureBox1)
        Me.pnlInitial.Controls.Add(Me.Label29)
        Me.pnlInitial.Controls.Add(Me.ugbArrestInfo)
        Me.pnlInitial.Controls.Add(Me.ugbStatus)
        Me.pnlInitial.Controls.Add(Me.ugInitialChargeQualifiers)
        Me.pnlInitial.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlInitial.Name = "pnlInitial"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.pnlInitial, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.pnlInitial, "")
        Me.pnlInitial.Size = New System.Drawing.Size(996, 391)
        '
        'ugbInitialEssentialFacts
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.ugbInitialEssentialFacts.Appearance = Appearance7
        Me.ugbInitialEssentialFacts.Controls.Add(Me.txtInitialEssentialFacts)
        Me.ugbInitialEssentialFacts.Controls.Add(Me.txtInitialEssentialFactID)
        Me.ugbInitialEssentialFacts.Location = New System.Drawing.Point(291, 218)
        Me.ugbInitialEssentialFacts.Name = "ugbInitialEssentialFacts"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.ugbInitialEssentialFacts, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.ugbInitialEssentialFacts, "")
        Me.ugbInitialEssentialFacts.Size = New System.Drawing.Size(700, 200)
        Me.ugbInitialEssentialFacts.TabIndex = 56
        Me.ugbInitialEssentialFacts.Text = "Essential Facts"
        Me.ugbInitialEssentialFacts.UseMnemonic = False
        '
        'txtInitialEssentialFacts
        '
        Me.txtInitialEssentialFacts.Location = New System.Drawing.Point(10, 50)
        Me.txtInitialEssentialFacts.Multiline = True
        Me.txtInitialEssentialFacts.Name = "txtInitialEssentialFacts"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.txtInitialEssentialFacts, "InitialEssentialFacts")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.txtInitialEssentialFacts, "CaseCharge")
        Me.txtInitialEssentialFacts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInitialEssentialFacts.Size = New System.Drawing.Size(652, 97)
        Me.txtInitialEssentialFacts.TabIndex = 1
        '
        'txtInitialEssentialFactID
        '
        Me.txtInitialEssentialFactID.DisplayClassObject = Nothing
        Me.txtInitialEssentialFactID.Location = New System.Drawing.Point(10, 25)
        Me.txtInitialEssentialFactID.Name = "txtInitialEssentialFactID"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.txtInitialEssentialFactID, "InitialEssentialFactID")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.txtInitialEssentialFactID, "CaseCharge")
        Me.txtInitialEssentialFactID.FENRIZADisplayClass = Nothing
        Me.txtInitialEssentialFactID.FENRIZADisplayMember = "EssentialFactCode"
        Me.txtInitialEssentialFactID.FENRIZAFilter.Field = Nothing
        Me.txtInitialEssentialFactID.FENRIZAFilter.Value = Nothing
        Me.txtInitialEssentialFactID.FENRIZAValueMember = "EssentialFactID"
        Me.txtInitialEssentialFactID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.txtInitialEssentialFactID.Size = New System.Drawing.Size(100, 20)
        Me.txtInitialEssentialFactID.TabIndex = 2
        Me.txtInitialEssentialFactID.Value = ""
        '
        'UltraGroupBox7
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox7.Appearance = Appearance9
        Me.UltraGroupBox7.Controls.Add(Me.luInitialOffenseActivity)
        Me.UltraGroupBox7.Controls.Add(Me.Label46)
        Me.UltraGroupBox7.Controls.Add(Me.luInitialGeneralOffenseCharacter)
        Me.UltraGroupBox7.Controls.Add(Me.Label47)
        Me.UltraGroupBox7.Controls.Add(Me.luInitialChargeDegree)
        Me.UltraGroupBox7.Controls.Add(Me.Label48)
        Me.UltraGroupBox7.Controls.Add(Me.luInitialChargeLevel)
        Me.UltraGroupBox7.Controls.Add(Me.Label49)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(3, 244)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.UltraGroupBox7, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.UltraGroupBox7, "")
        Me.UltraGroupBox7.Size = New System.Drawing.Size(282, 135)
        Me.UltraGroupBox7.TabIndex = 1
        Me.UltraGroupBox7.Text = "Charge Information"
        Me.UltraGroupBox7.UseMnemonic = False
        '
        'luInitialOffenseActivity
        '
        Me.luInitialOffenseActivity.AllowedLookupCodes = ""
        Me.luInitialOffenseActivity.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialOffenseActivity.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.EnabledOnly
        Me.luInitialOffenseActivity.FormattingEnabled = True
        Me.luInitialOffenseActivity.InGrid = False
        Me.luInitialOffenseActivity.Location = New System.Drawing.Point(85, 100)
        Me.luInitialOffenseActivity.LookupGroup = "OffenseActivity"
        Me.luInitialOffenseActivity.MaxWidth = 187
        Me.luInitialOffenseActivity.Name = "luInitialOffenseActivity"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.luInitialOffenseActivity, "InitialOffenseActivity")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.luInitialOffenseActivity, "CaseCharge")
        Me.luInitialOffenseActivity.ReadOnly = False
        Me.luInitialOffenseActivity.SelectedCode = ""
        Me.luInitialOffenseActivity.SelectedItem = Nothing
        Me.luInitialOffenseActivity.SelectedValue = ""
        Me.luInitialOffenseActivity.Size = New System.Drawing.Size(187, 21)
        Me.luInitialOffenseActivity.TabAfterSelection = False
        Me.luInitialOffenseActivity.TabIndex = 8
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(31, 30)
        Me.Label46.Name = "Label46"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label46, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label46, "")
        Me.Label46.Size = New System.Drawing.Size(47, 13)
        Me.Label46.TabIndex = 62
        Me.Label46.Text = "* Level"
        '
        'luInitialGeneralOffenseCharacter
        '
        Me.luInitialGeneralOffenseCharacter.AllowedLookupCodes = ""
        Me.luInitialGeneralOffenseCharacter.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialGeneralOffenseCharacter.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.EnabledOnly
        Me.luInitialGeneralOffenseCharacter.FormattingEnabled = True
        Me.luInitialGeneralOffenseCharacter.InGrid = False
        Me.luInitialGeneralOffenseCharacter.Location = New System.Drawing.Point(85, 74)
        Me.luInitialGeneralOffenseCharacter.LookupGroup = "GeneralOffenseCharacter"
        Me.luInitialGeneralOffenseCharacter.MaxWidth = 187
        Me.luInitialGeneralOffenseCharacter.Name = "luInitialGeneralOffenseCharacter"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.luInitialGeneralOffenseCharacter, "InitialGeneralOffenseCharacter")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.luInitialGeneralOffenseCharacter, "CaseCharge")
        Me.luInitialGeneralOffenseCharacter.ReadOnly = False
        Me.luInitialGeneralOffenseCharacter.SelectedCode = ""
        Me.luInitialGeneralOffenseCharacter.SelectedItem = Nothing
        Me.luInitialGeneralOffenseCharacter.SelectedValue = ""
        Me.luInitialGeneralOffenseCharacter.Size = New System.Drawing.Size(187, 21)
        Me.luInitialGeneralOffenseCharacter.TabAfterSelection = False
        Me.luInitialGeneralOffenseCharacter.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(21, 51)
        Me.Label47.Name = "Label47"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label47, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label47, "")
        Me.Label47.Size = New System.Drawing.Size(57, 13)
        Me.Label47.TabIndex = 65
        Me.Label47.Text = "* Degree"
        '
        'luInitialChargeDegree
        '
        Me.luInitialChargeDegree.AllowedLookupCodes = ""
        Me.luInitialChargeDegree.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialChargeDegree.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.EnabledOnly
        Me.luInitialChargeDegree.FormattingEnabled = True
        Me.luInitialChargeDegree.InGrid = False
        Me.luInitialChargeDegree.Location = New System.Drawing.Point(85, 48)
        Me.luInitialChargeDegree.LookupGroup = "ChargeDegree"
        Me.luInitialChargeDegree.MaxWidth = 187
        Me.luInitialChargeDegree.Name = "luInitialChargeDegree"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.luInitialChargeDegree, "InitialChargeDegree")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.luInitialChargeDegree, "CaseCharge")
        Me.luInitialChargeDegree.ReadOnly = False
        Me.luInitialChargeDegree.SelectedCode = ""
        Me.luInitialChargeDegree.SelectedItem = Nothing
        Me.luInitialChargeDegree.SelectedValue = ""
        Me.luInitialChargeDegree.Size = New System.Drawing.Size(187, 21)
        Me.luInitialChargeDegree.TabAfterSelection = False
        Me.luInitialChargeDegree.TabIndex = 6
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(36, 77)
        Me.Label48.Name = "Label48"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label48, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label48, "")
        Me.Label48.Size = New System.Drawing.Size(42, 13)
        Me.Label48.TabIndex = 63
        Me.Label48.Text = "* GOC"
        '
        'luInitialChargeLevel
        '
        Me.luInitialChargeLevel.AllowedLookupCodes = ""
        Me.luInitialChargeLevel.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luInitialChargeLevel.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.EnabledOnly
        Me.luInitialChargeLevel.FormattingEnabled = True
        Me.luInitialChargeLevel.InGrid = False
        Me.luInitialChargeLevel.Location = New System.Drawing.Point(86, 22)
        Me.luInitialChargeLevel.LookupGroup = "ChargeLevel"
        Me.luInitialChargeLevel.MaxWidth = 186
        Me.luInitialChargeLevel.Name = "luInitialChargeLevel"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.luInitialChargeLevel, "InitialChargeLevel")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.luInitialChargeLevel, "CaseCharge")
        Me.luInitialChargeLevel.ReadOnly = False
        Me.luInitialChargeLevel.SelectedCode = ""
        Me.luInitialChargeLevel.SelectedItem = Nothing
        Me.luInitialChargeLevel.SelectedValue = ""
        Me.luInitialChargeLevel.Size = New System.Drawing.Size(186, 21)
        Me.luInitialChargeLevel.TabAfterSelection = False
        Me.luInitialChargeLevel.TabIndex = 5
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(0, 103)
        Me.Label49.Name = "Label49"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label49, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label49, "")
        Me.Label49.Size = New System.Drawing.Size(79, 13)
        Me.Label49.TabIndex = 66
        Me.Label49.Text = "* Off Activity"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.blue_line
        Me.PictureBox1.Location = New System.Drawing.Point(8, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.PictureBox1, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.PictureBox1, Nothing)
        Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 55
        Me.PictureBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(5, 15)
        Me.Label29.Name = "Label29"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label29, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label29, Nothing)
        Me.Label29.Size = New System.Drawing.Size(87, 16)
        Me.Label29.TabIndex = 54
        Me.Label29.Text = "Initial Phase"
        '
        'ugbArrestInfo
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.ugbArrestInfo.Appearance = Appearance10
        Me.ugbArrestInfo.Controls.Add(Me.txtComplaintNumber)
        Me.ugbArrestInfo.Controls.Add(Me.Label50)
        Me.ugbArrestInfo.Controls.Add(Me.BookingNumberTextBox)
        Me.ugbArrestInfo.Controls.Add(Me.BookingNumberLabel)
        Me.ugbArrestInfo.Controls.Add(Me.BondStatusLabel)
        Me.ugbArrestInfo.Controls.Add(Me.Label43)
        Me.ugbArrestInfo.Controls.Add(Me.pttBondAmount)
        Me.ugbArrestInfo.Controls.Add(Me.lblBondAmt)
        Me.ugbArrestInfo.Controls.Add(Me.txtAgencyCaseNumber)
        Me.ugbArrestInfo.Controls.Add(Me.txtOBTSNumber)
        Me.ugbArrestInfo.Controls.Add(Me.pttAgency)
        Me.ugbArrestInfo.Controls.Add(Me.lblOBTSNumber)
        Me.ugbArrestInfo.Controls.Add(Me.cboArrestPartyName)
        Me.ugbArrestInfo.Controls.Add(Me.lblAgency)
        Me.ugbArrestInfo.Controls.Add(Me.lblArrestName)
        Me.ugbArrestInfo.Controls.Add(Me.lblAgencyCaseNumber)
        Me.ugbArrestInfo.Location = New System.Drawing.Point(289, 39)
        Me.ugbArrestInfo.Name = "ugbArrestInfo"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.ugbArrestInfo, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.ugbArrestInfo, "")
        Me.ugbArrestInfo.Size = New System.Drawing.Size(357, 173)
        Me.ugbArrestInfo.TabIndex = 2
        Me.ugbArrestInfo.Text = "Arrest Information"
        Me.ugbArrestInfo.UseMnemonic = False
        '
        'txtComplaintNumber
        '
        Me.txtComplaintNumber.Location = New System.Drawing.Point(83, 102)
        Me.txtComplaintNumber.Name = "txtComplaintNumber"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.txtComplaintNumber, "ComplaintNumber")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.txtComplaintNumber, "CaseCharge")
        Me.txtComplaintNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtComplaintNumber.TabIndex = 53
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(13, 105)
        Me.Label50.Name = "Label50"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label50, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label50, Nothing)
        Me.Label50.Size = New System.Drawing.Size(63, 13)
        Me.Label50.TabIndex = 52
        Me.Label50.Text = "Complaint #"
        '
        'BookingNumberTextBox
        '
        Me.BookingNumberTextBox.Location = New System.Drawing.Point(82, 76)
        Me.BookingNumberTextBox.Name = "BookingNumberTextBox"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.BookingNumberTextBox, "BookingNumber")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.BookingNumberTextBox, "CaseCharge")
        Me.BookingNumberTextBox.Size = New System.Drawing.Size(98, 20)
        Me.BookingNumberTextBox.TabIndex = 51
        '
        'BookingNumberLabel
        '
        Me.BookingNumberLabel.AutoSize = True
        Me.BookingNumberLabel.Location = New System.Drawing.Point(20, 79)
        Me.BookingNumberLabel.Name = "BookingNumberLabel"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.BookingNumberLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.BookingNumberLabel, Nothing)
        Me.BookingNumberLabel.Size = New System.Drawing.Size(56, 13)
        Me.BookingNumberLabel.TabIndex = 50
        Me.BookingNumberLabel.Text = "Booking #"
        '
        'BondStatusLabel
        '
        Me.BondStatusLabel.AutoSize = True
        Me.BondStatusLabel.Location = New System.Drawing.Point(251, 77)
        Me.BondStatusLabel.Name = "BondStatusLabel"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.BondStatusLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.BondStatusLabel, Nothing)
        Me.BondStatusLabel.Size = New System.Drawing.Size(29, 13)
        Me.BondStatusLabel.TabIndex = 49
        Me.BondStatusLabel.Text = "{BS}"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(187, 77)
        Me.Label43.Name = "Label43"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label43, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label43, Nothing)
        Me.Label43.Size = New System.Drawing.Size(57, 13)
        Me.Label43.TabIndex = 48
        Me.Label43.Text = "Bond Stat:"
        '
        'pttBondAmount
        '
        Me.pttBondAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.Currency
        Me.pttBondAmount.Location = New System.Drawing.Point(251, 50)
        Me.pttBondAmount.Name = "pttBondAmount"
        Me.pttBondAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.pttBondAmount, "SetBondAmount")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.pttBondAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.pttBondAmount, "0.00")
        Me.pttBondAmount.Size = New System.Drawing.Size(98, 20)
        Me.pttBondAmount.TabIndex = 12
        '
        'lblBondAmt
        '
        Me.lblBondAmt.AutoSize = True
        Me.lblBondAmt.Location = New System.Drawing.Point(186, 53)
        Me.lblBondAmt.Name = "lblBondAmt"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblBondAmt, Nothing)
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblBondAmt, Nothing)
        Me.lblBondAmt.Size = New System.Drawing.Size(56, 13)
        Me.lblBondAmt.TabIndex = 47
        Me.lblBondAmt.Text = "Bond Amt:"
        '
        'txtAgencyCaseNumber
        '
        Me.txtAgencyCaseNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAgencyCaseNumber.Location = New System.Drawing.Point(251, 25)
        Me.txtAgencyCaseNumber.Name = "txtAgencyCaseNumber"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.txtAgencyCaseNumber, "ArrestingCaseNumber")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.txtAgencyCaseNumber, "CaseCharge")
        Me.txtAgencyCaseNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtAgencyCaseNumber.TabIndex = 10
        '
        'txtOBTSNumber
        '
        Me.txtOBTSNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOBTSNumber.Location = New System.Drawing.Point(82, 50)
        Me.txtOBTSNumber.MaxLength = 10
        Me.txtOBTSNumber.Name = "txtOBTSNumber"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.txtOBTSNumber, "OBTSNumber")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.txtOBTSNumber, "CaseCharge")
        Me.txtOBTSNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtOBTSNumber.TabIndex = 11
        '
        'pttAgency
        '
        Me.pttAgency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttAgency.BackColor = System.Drawing.SystemColors.Window
        Me.pttAgency.DisplayClassObject = Nothing
        Me.pttAgency.Location = New System.Drawing.Point(82, 25)
        Me.pttAgency.Name = "pttAgency"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.pttAgency, "ArrestingAgencyID")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.pttAgency, "CaseCharge")
        Me.pttAgency.FENRIZADisplayClass = "G.PartyAgencies"
        Me.pttAgency.FENRIZADisplayMember = "PartyCode"
        Me.pttAgency.FENRIZAFilter.Field = Nothing
        Me.pttAgency.FENRIZAFilter.Value = Nothing
        Me.pttAgency.FENRIZAForceUpperCase = True
        Me.pttAgency.FENRIZAValueMember = "PartyID"
        Me.pttAgency.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttAgency.Size = New System.Drawing.Size(42, 20)
        Me.pttAgency.TabIndex = 9
        Me.pttAgency.Value = ""
        '
        'lblOBTSNumber
        '
        Me.lblOBTSNumber.AutoSize = True
        Me.lblOBTSNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblOBTSNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOBTSNumber.Location = New System.Drawing.Point(19, 53)
        Me.lblOBTSNumber.Name = "lblOBTSNumber"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblOBTSNumber, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblOBTSNumber, "")
        Me.lblOBTSNumber.Size = New System.Drawing.Size(57, 13)
        Me.lblOBTSNumber.TabIndex = 41
        Me.lblOBTSNumber.Text = "* OBTS#"
        '
        'cboArrestPartyName
        '
        Me.cboArrestPartyName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrestPartyName.FormattingEnabled = True
        Me.cboArrestPartyName.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboArrestPartyName.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboArrestPartyName.Location = New System.Drawing.Point(82, 130)
        Me.cboArrestPartyName.Name = "cboArrestPartyName"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.cboArrestPartyName, "ArrestPartyNameID")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.cboArrestPartyName, "CaseCharge")
        Me.cboArrestPartyName.FENRIZADisplayClass = "PartyNames"
        Me.cboArrestPartyName.FENRIZADisplayMember = "DisplayName"
        Me.cboArrestPartyName.FENRIZAFilter.Field = Nothing
        Me.cboArrestPartyName.FENRIZAFilter.Value = Nothing
        Me.cboArrestPartyName.FENRIZAValueMember = "PartyNameID"
        Me.cboArrestPartyName.Size = New System.Drawing.Size(267, 21)
        Me.cboArrestPartyName.TabIndex = 14
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.BackColor = System.Drawing.Color.Transparent
        Me.lblAgency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgency.Location = New System.Drawing.Point(18, 27)
        Me.lblAgency.Name = "lblAgency"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblAgency, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblAgency, "")
        Me.lblAgency.Size = New System.Drawing.Size(58, 13)
        Me.lblAgency.TabIndex = 43
        Me.lblAgency.Text = "* Agency"
        '
        'lblArrestName
        '
        Me.lblArrestName.AutoSize = True
        Me.lblArrestName.BackColor = System.Drawing.Color.Transparent
        Me.lblArrestName.Location = New System.Drawing.Point(41, 133)
        Me.lblArrestName.Name = "lblArrestName"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblArrestName, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblArrestName, "")
        Me.lblArrestName.Size = New System.Drawing.Size(35, 13)
        Me.lblArrestName.TabIndex = 40
        Me.lblArrestName.Text = "Name"
        '
        'lblAgencyCaseNumber
        '
        Me.lblAgencyCaseNumber.AutoSize = True
        Me.lblAgencyCaseNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblAgencyCaseNumber.Location = New System.Drawing.Point(187, 28)
        Me.lblAgencyCaseNumber.Name = "lblAgencyCaseNumber"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblAgencyCaseNumber, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblAgencyCaseNumber, "")
        Me.lblAgencyCaseNumber.Size = New System.Drawing.Size(38, 13)
        Me.lblAgencyCaseNumber.TabIndex = 45
        Me.lblAgencyCaseNumber.Text = "Case#"
        '
        'ugbStatus
        '
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.ugbStatus.Appearance = Appearance11
        Me.ugbStatus.Controls.Add(Me.txtInitialStatuteDescription)
        Me.ugbStatus.Controls.Add(Me.cboInitialChargeStatus)
        Me.ugbStatus.Controls.Add(Me.Label31)
        Me.ugbStatus.Controls.Add(Me.pdbArrestDate)
        Me.ugbStatus.Controls.Add(Me.otlInititalStatute)
        Me.ugbStatus.Controls.Add(Me.lblInitialChargeStatus)
        Me.ugbStatus.Controls.Add(Me.lblOffenseDate)
        Me.ugbStatus.Controls.Add(Me.pttInitialStatuteCode)
        Me.ugbStatus.Controls.Add(Me.ptgdOffenseDate)
        Me.ugbStatus.Controls.Add(Me.lblInitialChargeStatute)
        Me.ugbStatus.Controls.Add(Me.lblArrestDate)
        Me.ugbStatus.Location = New System.Drawing.Point(3, 39)
        Me.ugbStatus.Name = "ugbStatus"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.ugbStatus, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.ugbStatus, "")
        Me.ugbStatus.Size = New System.Drawing.Size(282, 199)
        Me.ugbStatus.TabIndex = 0
        Me.ugbStatus.Text = "Statute & Status"
        Me.ugbStatus.UseMnemonic = False
        '
        'txtInitialStatuteDescription
        '
        Me.txtInitialStatuteDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInitialStatuteDescription.Location = New System.Drawing.Point(85, 150)
        Me.txtInitialStatuteDescription.Multiline = True
        Me.txtInitialStatuteDescription.Name = "txtInitialStatuteDescription"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.txtInitialStatuteDescription, "InitialStatuteDescription")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.txtInitialStatuteDescription, "CaseCharge")
        Me.txtInitialStatuteDescription.Size = New System.Drawing.Size(189, 40)
        Me.txtInitialStatuteDescription.TabIndex = 4
        '
        'cboInitialChargeStatus
        '
        Me.cboInitialChargeStatus.AllowedLookupCodes = ""
        Me.cboInitialChargeStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboInitialChargeStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.EnabledOnly
        Me.cboInitialChargeStatus.FormattingEnabled = True
        Me.cboInitialChargeStatus.InGrid = False
        Me.cboInitialChargeStatus.Location = New System.Drawing.Point(86, 18)
        Me.cboInitialChargeStatus.LookupGroup = "InitialChargeStatus"
        Me.cboInitialChargeStatus.MaxWidth = 186
        Me.cboInitialChargeStatus.Name = "cboInitialChargeStatus"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.cboInitialChargeStatus, "InitialChargeStatus")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.cboInitialChargeStatus, "CaseCharge")
        Me.cboInitialChargeStatus.ReadOnly = False
        Me.cboInitialChargeStatus.SelectedCode = ""
        Me.cboInitialChargeStatus.SelectedItem = Nothing
        Me.cboInitialChargeStatus.SelectedValue = ""
        Me.cboInitialChargeStatus.Size = New System.Drawing.Size(186, 21)
        Me.cboInitialChargeStatus.TabAfterSelection = False
        Me.cboInitialChargeStatus.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 153)
        Me.Label31.Name = "Label31"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.Label31, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.Label31, "")
        Me.Label31.Size = New System.Drawing.Size(72, 36)
        Me.Label31.TabIndex = 49
        Me.Label31.Text = "* Charge Description"
        '
        'pdbArrestDate
        '
        Me.pdbArrestDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbArrestDate.IsInFrmScanBatch = False
        Me.pdbArrestDate.Location = New System.Drawing.Point(85, 46)
        Me.pdbArrestDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbArrestDate.MinDate = New Date(CType(0, Long))
        Me.pdbArrestDate.Name = "pdbArrestDate"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.pdbArrestDate, "ArrestDate")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.pdbArrestDate, "CaseCharge")
        Me.pdbArrestDate.Size = New System.Drawing.Size(102, 21)
        Me.pdbArrestDate.TabIndex = 1
        Me.pdbArrestDate.Value = New Date(CType(0, Long))
        '
        'otlInititalStatute
        '
        Me.otlInititalStatute.BackColor = System.Drawing.Color.Transparent
        Me.otlInititalStatute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.otlInititalStatute.Location = New System.Drawing.Point(3, 130)
        Me.otlInititalStatute.Name = "otlInititalStatute"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.otlInititalStatute, "InitialStatuteID")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.otlInititalStatute, "CaseCharge")
        Me.otlInititalStatute.FENRIZADisplayClass = "g.Statutes"
        Me.otlInititalStatute.FENRIZADisplayField = "StatuteNumber"
        Me.otlInititalStatute.FENRIZAFilter.Field = Nothing
        Me.otlInititalStatute.FENRIZAFilter.Value = Nothing
        Me.otlInititalStatute.FENRIZAValueMember = "StatuteID"
        Me.otlInititalStatute.Size = New System.Drawing.Size(246, 13)
        Me.otlInititalStatute.TabIndex = 44
        Me.otlInititalStatute.Text = "ISN 1234567"
        Me.otlInititalStatute.Value = Nothing
        '
        'lblInitialChargeStatus
        '
        Me.lblInitialChargeStatus.AutoSize = True
        Me.lblInitialChargeStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblInitialChargeStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInitialChargeStatus.Location = New System.Drawing.Point(28, 22)
        Me.lblInitialChargeStatus.Name = "lblInitialChargeStatus"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblInitialChargeStatus, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblInitialChargeStatus, "")
        Me.lblInitialChargeStatus.Size = New System.Drawing.Size(52, 13)
        Me.lblInitialChargeStatus.TabIndex = 38
        Me.lblInitialChargeStatus.Text = "* Status"
        '
        'lblOffenseDate
        '
        Me.lblOffenseDate.AutoSize = True
        Me.lblOffenseDate.BackColor = System.Drawing.Color.Transparent
        Me.lblOffenseDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffenseDate.Location = New System.Drawing.Point(6, 77)
        Me.lblOffenseDate.Name = "lblOffenseDate"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.lblOffenseDate, "")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.lblOffenseDate, "")
        Me.lblOffenseDate.Size = New System.Drawing.Size(77, 13)
        Me.lblOffenseDate.TabIndex = 39
        Me.lblOffenseDate.Text = "* Offense Dt"
        '
        'pttInitialStatuteCode
        '
        Me.pttInitialStatuteCode.DisplayClassObject = Nothing
        Me.pttInitialStatuteCode.Location = New System.Drawing.Point(86, 98)
        Me.pttInitialStatuteCode.Name = "pttInitialStatuteCode"
        Me.FenrizaClassAssigner1.SetFenrizaClassField(Me.pttInitialStatuteCode, "InitialStatuteID")
        Me.FenrizaClassAssigner1.SetFenrizaClassProperty(Me.pttInitialStatuteCode, "CaseCharge")
        Me.pttInitialStatuteCode.FENRIZADisplayClass = "tblCaseCharge.InitialStatuteID"
        Me.pttInitialStatuteCode.FENRIZADisplayMember = "UserDefinedCodeAndDescriptionEx"
        Me.pttInitialStatuteCode.FENRIZAEnforceList = False
        Me.pttInitialStatuteCode.FENRIZAFilter.Field = "Active"
        Me.pttInitialStatuteCode.FENRIZAFilter.Value = "True"
        Me.pttInitialStatuteCode.FENRIZAForceUpperCase = True
        Me.pttInitialStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttInitialStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialStatuteCode.Size = New System.Drawing.Size(172, 20)
        Me.pttInitialStatuteCode.TabIndex = 3
        Me.pttInitialStatuteCode.Value = ""
        '
        'ptgdOffenseDate
        '
        Me.ptgdOffenseDate.BackColor = System.Drawing.Color.AliceBlue
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
