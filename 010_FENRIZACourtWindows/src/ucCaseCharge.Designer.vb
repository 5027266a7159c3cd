Partial Class ucCaseCharge
   Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseCharge))
        Dim pttCourtWeapons As FENRIZA.DradaNo.FENRIZATranslatedTextBox
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblInitialChargeStatute = New System.Windows.Forms.Label()
        Me.lblInitialChargeStatus = New System.Windows.Forms.Label()
        Me.txtInitialChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pnlInitialPhase = New System.Windows.Forms.Panel()
        Me.pdbArrestDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblArrestDate = New System.Windows.Forms.Label()
        Me.lblAgencyCaseNumber = New System.Windows.Forms.Label()
        Me.txtAgencyCaseNumber = New System.Windows.Forms.TextBox()
        Me.ptlAgency = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.pttAgency = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptlInitialChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttInitialStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptgdOffenseDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.cboArrestPartyName = New FENRIZA.GalsaLix.CourtComboBox()
        Me.lblOBTSNumber = New System.Windows.Forms.Label()
        Me.txtOBTSNumber = New System.Windows.Forms.TextBox()
        Me.ugInitialChargeQualifiers = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pttInitialChargeUnits = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttInitialRange = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttInitialWeapon = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttInitialDrugType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptlUnitDescriptionInitial = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptbInitialChargeAmount = New FENRIZA.DradaNo.FENRIZATextBox()
        Me.ptlRangeDescriptionInitial = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlWeaponDescriptionInitial = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlDrugTypeDescriptionInitial = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.lblInitialChargeUnit = New System.Windows.Forms.Label()
        Me.lblInitialChargeAmount = New System.Windows.Forms.Label()
        Me.lblInitialChargeRange = New System.Windows.Forms.Label()
        Me.lblInitialChargeWeapons = New System.Windows.Forms.Label()
        Me.lblInitialDrugType = New System.Windows.Forms.Label()
        Me.lblArrestName = New System.Windows.Forms.Label()
        Me.lblOffenseDate = New System.Windows.Forms.Label()
        Me.otlInititalStatute = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttInitialStatuteDescription = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.lblProsecutorFileDate = New System.Windows.Forms.Label()
        Me.ugInitialPhase = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ugProsecutorPhase = New Infragistics.Win.Misc.UltraGroupBox()
        Me.FenrizaTranslatedLabel5 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlProsecutorStatuteDescription = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pnlProsecutorPhase = New System.Windows.Forms.Panel()
        Me.txtSAOCaseNumber = New System.Windows.Forms.TextBox()
        Me.lblSAOCaseNumber = New System.Windows.Forms.Label()
        Me.ptlProsecutorFinalAction = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttProsecutorFinalAction = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptlProsecutorChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pdbProsecutorFileDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pttProsecutorChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttProsecutorStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pdbProsecutorFinalDecisionDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ugProsecutorChargeQualifiers = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pttProsecutorUnits = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttProsecutorChargeRange = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttProsecutorWeapon = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttProsecutroDrugType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptbProsecutorChargeAmount = New FENRIZA.DradaNo.FENRIZATextBox()
        Me.ptlUnitDescriptionProsecutor = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlRangeDescriptionProsecutor = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlWeaponDescriptionProsecutor = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlDrugTypeDescriptionProsecutor = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.lblProsecutorChargeUnit = New System.Windows.Forms.Label()
        Me.lblProsecutorChargeAmount = New System.Windows.Forms.Label()
        Me.lblProsecutorChargeRange = New System.Windows.Forms.Label()
        Me.lblProsecutorChargeWeapons = New System.Windows.Forms.Label()
        Me.lblProsecutorDrugType = New System.Windows.Forms.Label()
        Me.lblProsecutorFinalDecisionDate = New System.Windows.Forms.Label()
        Me.lblProsecutorFinalAction = New System.Windows.Forms.Label()
        Me.lblProsecutorChargeStatute = New System.Windows.Forms.Label()
        Me.lblProsecutorChargeStatus = New System.Windows.Forms.Label()
        Me.ugCourtPhase = New Infragistics.Win.Misc.UltraGroupBox()
        Me.FenrizaTranslatedLabel6 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlCourtStatuteDescription = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pnlCourtPhase = New System.Windows.Forms.Panel()
        Me.ptlCourtActionTaken = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ptlCourtFinalPlea = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttCourtFinalPlea = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttCourtActionTaken = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptlCourtChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttCourtChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttCourtStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pdbCourtDecisionDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.cboDispositionPartyName = New FENRIZA.GalsaLix.CourtComboBox()
        Me.ugCourtChargeQualifiers = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pttCourtUnits = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttCourtChargeRange = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttCourtDrugType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.ptbCourtAmount = New FENRIZA.DradaNo.FENRIZATextBox()
        Me.FenrizaTranslatedLabel1 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.FenrizaTranslatedLabel2 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.FenrizaTranslatedLabel3 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.FenrizaTranslatedLabel4 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.lblCourtChargeUnit = New System.Windows.Forms.Label()
        Me.lblCourtChargeAmount = New System.Windows.Forms.Label()
        Me.lblCourtChargeRange = New System.Windows.Forms.Label()
        Me.lblCourtChargeWeapons = New System.Windows.Forms.Label()
        Me.lblCourtDrugType = New System.Windows.Forms.Label()
        Me.lblDispositionName = New System.Windows.Forms.Label()
        Me.lblCourtFinalPlea = New System.Windows.Forms.Label()
        Me.lblCourtDecisionDate = New System.Windows.Forms.Label()
        Me.lblCourtActionTaken = New System.Windows.Forms.Label()
        Me.lblCourtChargeStatute = New System.Windows.Forms.Label()
        Me.lblCourtChargeStatus = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.ugbSentencing = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlSentencing = New System.Windows.Forms.Panel()
        Me.btnRestitution = New System.Windows.Forms.Button()
        Me.lblSentImpDate = New System.Windows.Forms.Label()
        Me.pttSentenceStatus = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pttProbationType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblSentEffDate = New System.Windows.Forms.Label()
        Me.lblProbation = New System.Windows.Forms.Label()
        Me.lblConfinementMax = New System.Windows.Forms.Label()
        Me.lblFineAmount = New System.Windows.Forms.Label()
        Me.lblSuspended = New System.Windows.Forms.Label()
        Me.txtFineAmount = New System.Windows.Forms.TextBox()
        Me.lblCreditTimeServed = New System.Windows.Forms.Label()
        Me.txtCreditTimeServedDays = New System.Windows.Forms.TextBox()
        Me.lblDrugTerm = New System.Windows.Forms.Label()
        Me.txtCreditTimeServedMonths = New System.Windows.Forms.TextBox()
        Me.lblCommunityControl = New System.Windows.Forms.Label()
        Me.txtCreditTimeServedYears = New System.Windows.Forms.TextBox()
        Me.lblConfinementMin = New System.Windows.Forms.Label()
        Me.pptConfinementType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblDLSuspend = New System.Windows.Forms.Label()
        Me.pptCountyOfSupervision = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblDLRestrict = New System.Windows.Forms.Label()
        Me.pptDLActionID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblCommunityServiceHours = New System.Windows.Forms.Label()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.chkDLReExam = New System.Windows.Forms.CheckBox()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.chkGdlnsWaived = New System.Windows.Forms.CheckBox()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.lblCountyOfSuper = New System.Windows.Forms.Label()
        Me.ptdSentenceImposedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblCostOfSupervision = New System.Windows.Forms.Label()
        Me.ptdSentenceEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ugbSentenceProvisions = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pttSentenceProvision5 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSentenceProvision4 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSentenceProvision3 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSentenceProvision2 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSentenceProvision1 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblSPFifth = New System.Windows.Forms.Label()
        Me.lblSPFourth = New System.Windows.Forms.Label()
        Me.lblSPThird = New System.Windows.Forms.Label()
        Me.lblSPSecond = New System.Windows.Forms.Label()
        Me.lblSP1 = New System.Windows.Forms.Label()
        Me.txtCostOfSupervisionRate = New System.Windows.Forms.TextBox()
        Me.ugbSpecialSentenceProvisions = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pttSpecialSentenceProvision7 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSpecialSentenceProvision6 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSpecialSentenceProvision5 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSpecialSentenceProvision4 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSpecialSentenceProvision3 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSpecialSentenceProvision2 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pttSpecialSentenceProvision1 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblSSPSeventh = New System.Windows.Forms.Label()
        Me.lblSSPSixth = New System.Windows.Forms.Label()
        Me.lblSSPFifth = New System.Windows.Forms.Label()
        Me.lblSSPFourth = New System.Windows.Forms.Label()
        Me.lblSSPThird = New System.Windows.Forms.Label()
        Me.lblSSPSecond = New System.Windows.Forms.Label()
        Me.lblSSPFirst = New System.Windows.Forms.Label()
        Me.txtMinConfinementDays = New System.Windows.Forms.TextBox()
        Me.lblJurisRet = New System.Windows.Forms.Label()
        Me.txtMinConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtCommunityServiceHours = New System.Windows.Forms.TextBox()
        Me.txtMinConfinementYears = New System.Windows.Forms.TextBox()
        Me.txtJurisdictionRetained = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedDays = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthYears = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedMonths = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedYears = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthDays = New System.Windows.Forms.TextBox()
        Me.txtCommunityControlDays = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementYears = New System.Windows.Forms.TextBox()
        Me.txtCommunityControlMonths = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtCommunityControlYears = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementDays = New System.Windows.Forms.TextBox()
        Me.txtDrugTraffickingTermDays = New System.Windows.Forms.TextBox()
        Me.txtSuspendConfinementYears = New System.Windows.Forms.TextBox()
        Me.txtDrugTraffickingTermMonths = New System.Windows.Forms.TextBox()
        Me.txtSuspendConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtDrugTraffickingTermYears = New System.Windows.Forms.TextBox()
        Me.txtSuspendConfinementDays = New System.Windows.Forms.TextBox()
        pttCourtWeapons = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pnlInitialPhase.SuspendLayout()
        CType(Me.ugInitialChargeQualifiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugInitialChargeQualifiers.SuspendLayout()
        CType(Me.ugInitialPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugInitialPhase.SuspendLayout()
        CType(Me.ugProsecutorPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugProsecutorPhase.SuspendLayout()
        Me.pnlProsecutorPhase.SuspendLayout()
        CType(Me.ugProsecutorChargeQualifiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugProsecutorChargeQualifiers.SuspendLayout()
        CType(Me.ugCourtPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugCourtPhase.SuspendLayout()
        Me.pnlCourtPhase.SuspendLayout()
        CType(Me.ugCourtChargeQualifiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugCourtChargeQualifiers.SuspendLayout()
        CType(Me.ugbSentencing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSentencing.SuspendLayout()
        CType(Me.ugbSentenceProvisions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSentenceProvisions.SuspendLayout()
        CType(Me.ugbSpecialSentenceProvisions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSpecialSentenceProvisions.SuspendLayout()
        Me.SuspendLayout()
        '
        'pttCourtWeapons
        '
        pttCourtWeapons.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        pttCourtWeapons.DisplayClassObject = Nothing
        pttCourtWeapons.Location = New System.Drawing.Point(65, 39)
        pttCourtWeapons.Name = "pttCourtWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(pttCourtWeapons, "CourtChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(pttCourtWeapons, "CaseCharge")
        pttCourtWeapons.FENRIZADisplayClass = "G.Lookups"
        pttCourtWeapons.FENRIZADisplayMember = "Code"
        pttCourtWeapons.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        pttCourtWeapons.FENRIZAFilter.Field = "LookupGroup"
        pttCourtWeapons.FENRIZAFilter.Value = "Weapon"
        pttCourtWeapons.FENRIZAValueMember = "Code"
        pttCourtWeapons.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        pttCourtWeapons.Size = New System.Drawing.Size(29, 20)
        pttCourtWeapons.TabIndex = 1
        pttCourtWeapons.Value = ""
        '
        'lblInitialChargeStatute
        '
        Me.lblInitialChargeStatute.AutoSize = True
        Me.lblInitialChargeStatute.Location = New System.Drawing.Point(43, 8)
        Me.lblInitialChargeStatute.Name = "lblInitialChargeStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeStatute, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeStatute, "")
        Me.lblInitialChargeStatute.Size = New System.Drawing.Size(41, 13)
        Me.lblInitialChargeStatute.TabIndex = 1
        Me.lblInitialChargeStatute.Text = "Statute"
        '
        'lblInitialChargeStatus
        '
        Me.lblInitialChargeStatus.AutoSize = True
        Me.lblInitialChargeStatus.Location = New System.Drawing.Point(47, 31)
        Me.lblInitialChargeStatus.Name = "lblInitialChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialChargeStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialChargeStatus, "")
        Me.lblInitialChargeStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblInitialChargeStatus.TabIndex = 8
        Me.lblInitialChargeStatus.Text = "Status"
        '
        'txtInitialChargeStatus
        '
        Me.txtInitialChargeStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtInitialChargeStatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitialChargeStatus.DisplayClassObject = Nothing
        Me.txtInitialChargeStatus.Location = New System.Drawing.Point(94, 28)
        Me.txtInitialChargeStatus.Name = "txtInitialChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtInitialChargeStatus, "InitialChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtInitialChargeStatus, "CaseCharge")
        Me.txtInitialChargeStatus.FENRIZADisplayClass = "G.Lookups"
        Me.txtInitialChargeStatus.FENRIZADisplayMember = "Code"
        Me.txtInitialChargeStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.txtInitialChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.txtInitialChargeStatus.FENRIZAFilter.Value = "InitialChargeStatus"
        Me.txtInitialChargeStatus.FENRIZAForceUpperCase = True
        Me.txtInitialChargeStatus.FENRIZAValueMember = "Code"
        Me.txtInitialChargeStatus.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.txtInitialChargeStatus.Size = New System.Drawing.Size(29, 20)
        Me.txtInitialChargeStatus.TabIndex = 1
        Me.txtInitialChargeStatus.Value = ""
        '
        'pnlInitialPhase
        '
        Me.pnlInitialPhase.AutoScroll = True
        Me.pnlInitialPhase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlInitialPhase.Controls.Add(Me.pdbArrestDate)
        Me.pnlInitialPhase.Controls.Add(Me.lblArrestDate)
        Me.pnlInitialPhase.Controls.Add(Me.lblAgencyCaseNumber)
        Me.pnlInitialPhase.Controls.Add(Me.txtAgencyCaseNumber)
        Me.pnlInitialPhase.Controls.Add(Me.ptlAgency)
        Me.pnlInitialPhase.Controls.Add(Me.lblAgency)
        Me.pnlInitialPhase.Controls.Add(Me.pttAgency)
        Me.pnlInitialPhase.Controls.Add(Me.ptlInitialChargeStatus)
        Me.pnlInitialPhase.Controls.Add(Me.pttInitialStatuteCode)
        Me.pnlInitialPhase.Controls.Add(Me.ptgdOffenseDate)
        Me.pnlInitialPhase.Controls.Add(Me.cboArrestPartyName)
        Me.pnlInitialPhase.Controls.Add(Me.lblOBTSNumber)
        Me.pnlInitialPhase.Controls.Add(Me.txtOBTSNumber)
        Me.pnlInitialPhase.Controls.Add(Me.ugInitialChargeQualifiers)
        Me.pnlInitialPhase.Controls.Add(Me.lblArrestName)
        Me.pnlInitialPhase.Controls.Add(Me.lblInitialChargeStatute)
        Me.pnlInitialPhase.Controls.Add(Me.lblOffenseDate)
        Me.pnlInitialPhase.Controls.Add(Me.lblInitialChargeStatus)
        Me.pnlInitialPhase.Controls.Add(Me.txtInitialChargeStatus)
        Me.pnlInitialPhase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInitialPhase.Location = New System.Drawing.Point(0, 20)
        Me.pnlInitialPhase.Name = "pnlInitialPhase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlInitialPhase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlInitialPhase, "")
        Me.pnlInitialPhase.Size = New System.Drawing.Size(727, 145)
        Me.pnlInitialPhase.TabIndex = 1
        '
        'pdbArrestDate
        '
        Me.pdbArrestDate.Location = New System.Drawing.Point(314, 74)
        Me.pdbArrestDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbArrestDate.Name = "pdbArrestDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbArrestDate, "ArrestDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbArrestDate, "CaseCharge")
        Me.pdbArrestDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbArrestDate.TabIndex = 4
        '
        'lblArrestDate
        '
        Me.lblArrestDate.AutoSize = True
        Me.lblArrestDate.Location = New System.Drawing.Point(248, 76)
        Me.lblArrestDate.Name = "lblArrestDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblArrestDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestDate, "")
        Me.lblArrestDate.Size = New System.Drawing.Size(60, 13)
        Me.lblArrestDate.TabIndex = 28
        Me.lblArrestDate.Text = "Arrest Date"
        '
        'lblAgencyCaseNumber
        '
        Me.lblAgencyCaseNumber.AutoSize = True
        Me.lblAgencyCaseNumber.Location = New System.Drawing.Point(270, 100)
        Me.lblAgencyCaseNumber.Name = "lblAgencyCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAgencyCaseNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAgencyCaseNumber, "")
        Me.lblAgencyCaseNumber.Size = New System.Drawing.Size(38, 13)
        Me.lblAgencyCaseNumber.TabIndex = 26
        Me.lblAgencyCaseNumber.Text = "Case#"
        '
        'txtAgencyCaseNumber
        '
        Me.txtAgencyCaseNumber.Location = New System.Drawing.Point(314, 97)
        Me.txtAgencyCaseNumber.Name = "txtAgencyCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAgencyCaseNumber, "ArrestingCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAgencyCaseNumber, "CaseCharge")
        Me.txtAgencyCaseNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtAgencyCaseNumber.TabIndex = 6
        '
        'ptlAgency
        '
        Me.ptlAgency.AutoSize = True
        Me.ptlAgency.BackColor = System.Drawing.Color.Transparent
        Me.ptlAgency.Location = New System.Drawing.Point(156, 100)
        Me.ptlAgency.Name = "ptlAgency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlAgency, "ArrestingAgencyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlAgency, "CaseCharge")
        Me.ptlAgency.FENRIZADisplayClass = "g.PartyAgencies"
        Me.ptlAgency.FENRIZADisplayField = "DisplayName"
        Me.ptlAgency.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlAgency.FENRIZAFilter.Field = Nothing
        Me.ptlAgency.FENRIZAFilter.Value = Nothing
        Me.ptlAgency.FENRIZAValueMember = "PartyID"
        Me.ptlAgency.Size = New System.Drawing.Size(99, 13)
        Me.ptlAgency.TabIndex = 24
        Me.ptlAgency.Text = "Agency Description"
        Me.ptlAgency.Value = Nothing
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Location = New System.Drawing.Point(47, 100)
        Me.lblAgency.Name = "lblAgency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAgency, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAgency, "")
        Me.lblAgency.Size = New System.Drawing.Size(43, 13)
        Me.lblAgency.TabIndex = 23
        Me.lblAgency.Text = "Agency"
        '
        'pttAgency
        '
        Me.pttAgency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttAgency.BackColor = System.Drawing.SystemColors.Window
        Me.pttAgency.DisplayClassObject = Nothing
        Me.pttAgency.Location = New System.Drawing.Point(94, 97)
        Me.pttAgency.Name = "pttAgency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttAgency, "ArrestingAgencyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttAgency, "CaseCharge")
        Me.pttAgency.FENRIZADisplayClass = "G.PartyAgencies"
        Me.pttAgency.FENRIZADisplayMember = "PartyCode"
        Me.pttAgency.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttAgency.FENRIZAFilter.Field = Nothing
        Me.pttAgency.FENRIZAFilter.Value = Nothing
        Me.pttAgency.FENRIZAForceUpperCase = True
        Me.pttAgency.FENRIZAValueMember = "PartyID"
        Me.pttAgency.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttAgency.Size = New System.Drawing.Size(42, 20)
        Me.pttAgency.TabIndex = 5
        Me.pttAgency.Value = ""
        '
        'ptlInitialChargeStatus
        '
        Me.ptlInitialChargeStatus.AutoSize = True
        Me.ptlInitialChargeStatus.BackColor = System.Drawing.Color.Transparent
        Me.ptlInitialChargeStatus.Location = New System.Drawing.Point(144, 31)
        Me.ptlInitialChargeStatus.Name = "ptlInitialChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlInitialChargeStatus, "InitialChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlInitialChargeStatus, "CaseCharge")
        Me.ptlInitialChargeStatus.FENRIZADisplayClass = "g.Lookups"
        Me.ptlInitialChargeStatus.FENRIZADisplayField = "Description"
        Me.ptlInitialChargeStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlInitialChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlInitialChargeStatus.FENRIZAFilter.Value = "InitialChargeStatus"
        Me.ptlInitialChargeStatus.FENRIZAValueMember = "Code"
        Me.ptlInitialChargeStatus.Size = New System.Drawing.Size(157, 13)
        Me.ptlInitialChargeStatus.TabIndex = 21
        Me.ptlInitialChargeStatus.Text = "Initial Charge Status Description"
        Me.ptlInitialChargeStatus.Value = Nothing
        '
        'pttInitialStatuteCode
        '
        Me.pttInitialStatuteCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttInitialStatuteCode.DisplayClassObject = Nothing
        Me.pttInitialStatuteCode.Location = New System.Drawing.Point(94, 5)
        Me.pttInitialStatuteCode.Name = "pttInitialStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialStatuteCode, "InitialStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialStatuteCode, "CaseCharge")
        Me.pttInitialStatuteCode.FENRIZADisplayClass = "g.Statutes"
        Me.pttInitialStatuteCode.FENRIZADisplayMember = "UserDefinedCode"
        Me.pttInitialStatuteCode.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttInitialStatuteCode.FENRIZAFilter.Field = Nothing
        Me.pttInitialStatuteCode.FENRIZAFilter.Value = Nothing
        Me.pttInitialStatuteCode.FENRIZAForceUpperCase = True
        Me.pttInitialStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttInitialStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialStatuteCode.Size = New System.Drawing.Size(59, 20)
        Me.pttInitialStatuteCode.TabIndex = 0
        Me.pttInitialStatuteCode.Value = ""
        '
        'ptgdOffenseDate
        '
        Me.ptgdOffenseDate.Location = New System.Drawing.Point(94, 74)
        Me.ptgdOffenseDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptgdOffenseDate.Name = "ptgdOffenseDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdOffenseDate, "OffenseDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdOffenseDate, "CaseCharge")
        Me.ptgdOffenseDate.Size = New System.Drawing.Size(98, 21)
        Me.ptgdOffenseDate.TabIndex = 3
        '
        'cboArrestPartyName
        '
        Me.cboArrestPartyName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrestPartyName.FormattingEnabled = True
        Me.cboArrestPartyName.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboArrestPartyName.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboArrestPartyName.Location = New System.Drawing.Point(94, 120)
        Me.cboArrestPartyName.Name = "cboArrestPartyName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboArrestPartyName, "ArrestPartyNameID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboArrestPartyName, "CaseCharge")
        Me.cboArrestPartyName.FENRIZADisplayClass = "PartyNames"
        Me.cboArrestPartyName.FENRIZADisplayMember = "DisplayName"
        Me.cboArrestPartyName.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.cboArrestPartyName.FENRIZAFilter.Field = Nothing
        Me.cboArrestPartyName.FENRIZAFilter.Value = Nothing
        Me.cboArrestPartyName.FENRIZAValueMember = "PartyNameID"
        Me.cboArrestPartyName.Size = New System.Drawing.Size(195, 21)
        Me.cboArrestPartyName.TabIndex = 7
        '
        'lblOBTSNumber
        '
        Me.lblOBTSNumber.AutoSize = True
        Me.lblOBTSNumber.Location = New System.Drawing.Point(41, 54)
        Me.lblOBTSNumber.Name = "lblOBTSNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOBTSNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOBTSNumber, "")
        Me.lblOBTSNumber.Size = New System.Drawing.Size(43, 13)
        Me.lblOBTSNumber.TabIndex = 18
        Me.lblOBTSNumber.Text = "OBTS#"
        '
        'txtOBTSNumber
        '
        Me.txtOBTSNumber.Location = New System.Drawing.Point(94, 51)
        Me.txtOBTSNumber.Name = "txtOBTSNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtOBTSNumber, "OBTSNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtOBTSNumber, "CaseCharge")
        Me.txtOBTSNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtOBTSNumber.TabIndex = 2
        '
        'ugInitialChargeQualifiers
        '
        Me.ugInitialChargeQualifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.pttInitialChargeUnits)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.pttInitialRange)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.pttInitialWeapon)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.pttInitialDrugType)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.ptlUnitDescriptionInitial)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.ptbInitialChargeAmount)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.ptlRangeDescriptionInitial)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.ptlWeaponDescriptionInitial)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.ptlDrugTypeDescriptionInitial)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeUnit)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeAmount)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeRange)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialChargeWeapons)
        Me.ugInitialChargeQualifiers.Controls.Add(Me.lblInitialDrugType)
        Me.ugInitialChargeQualifiers.Location = New System.Drawing.Point(418, 3)
        Me.ugInitialChargeQualifiers.Name = "ugInitialChargeQualifiers"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugInitialChargeQualifiers, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugInitialChargeQualifiers, "")
        Me.ugInitialChargeQualifiers.Size = New System.Drawing.Size(306, 133)
        Me.ugInitialChargeQualifiers.TabIndex = 8
        Me.ugInitialChargeQualifiers.Text = "Charge &Qualifiers"
        '
        'pttInitialChargeUnits
        '
        Me.pttInitialChargeUnits.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttInitialChargeUnits.DisplayClassObject = Nothing
        Me.pttInitialChargeUnits.Location = New System.Drawing.Point(65, 108)
        Me.pttInitialChargeUnits.Name = "pttInitialChargeUnits"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialChargeUnits, "InitialChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialChargeUnits, "CaseCharge")
        Me.pttInitialChargeUnits.FENRIZADisplayClass = "G.Lookups"
        Me.pttInitialChargeUnits.FENRIZADisplayMember = "Code"
        Me.pttInitialChargeUnits.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttInitialChargeUnits.FENRIZAFilter.Field = "LookupGroup"
        Me.pttInitialChargeUnits.FENRIZAFilter.Value = "ChargeUnit"
        Me.pttInitialChargeUnits.FENRIZAValueMember = "Code"
        Me.pttInitialChargeUnits.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialChargeUnits.Size = New System.Drawing.Size(29, 20)
        Me.pttInitialChargeUnits.TabIndex = 4
        Me.pttInitialChargeUnits.Value = ""
        '
        'pttInitialRange
        '
        Me.pttInitialRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttInitialRange.DisplayClassObject = Nothing
        Me.pttInitialRange.Location = New System.Drawing.Point(65, 62)
        Me.pttInitialRange.Name = "pttInitialRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialRange, "InitialChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialRange, "CaseCharge")
        Me.pttInitialRange.FENRIZADisplayClass = "G.Lookups"
        Me.pttInitialRange.FENRIZADisplayMember = "Code"
        Me.pttInitialRange.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttInitialRange.FENRIZAFilter.Field = "LookupGroup"
        Me.pttInitialRange.FENRIZAFilter.Value = "ChargeRange"
        Me.pttInitialRange.FENRIZAValueMember = "Code"
        Me.pttInitialRange.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialRange.Size = New System.Drawing.Size(29, 20)
        Me.pttInitialRange.TabIndex = 2
        Me.pttInitialRange.Value = ""
        '
        'pttInitialWeapon
        '
        Me.pttInitialWeapon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttInitialWeapon.DisplayClassObject = Nothing
        Me.pttInitialWeapon.Location = New System.Drawing.Point(65, 39)
        Me.pttInitialWeapon.Name = "pttInitialWeapon"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialWeapon, "InitialChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialWeapon, "CaseCharge")
        Me.pttInitialWeapon.FENRIZADisplayClass = "G.Lookups"
        Me.pttInitialWeapon.FENRIZADisplayMember = "Code"
        Me.pttInitialWeapon.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttInitialWeapon.FENRIZAFilter.Field = "LookupGroup"
        Me.pttInitialWeapon.FENRIZAFilter.Value = "Weapon"
        Me.pttInitialWeapon.FENRIZAValueMember = "Code"
        Me.pttInitialWeapon.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialWeapon.Size = New System.Drawing.Size(29, 20)
        Me.pttInitialWeapon.TabIndex = 1
        Me.pttInitialWeapon.Value = ""
        '
        'pttInitialDrugType
        '
        Me.pttInitialDrugType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttInitialDrugType.DisplayClassObject = Nothing
        Me.pttInitialDrugType.Location = New System.Drawing.Point(65, 16)
        Me.pttInitialDrugType.Name = "pttInitialDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialDrugType, "InitialDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialDrugType, "CaseCharge")
        Me.pttInitialDrugType.FENRIZADisplayClass = "G.Lookups"
        Me.pttInitialDrugType.FENRIZADisplayMember = "Code"
        Me.pttInitialDrugType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttInitialDrugType.FENRIZAFilter.Field = "LookupGroup"
        Me.pttInitialDrugType.FENRIZAFilter.Value = "DrugType"
        Me.pttInitialDrugType.FENRIZAValueMember = "Code"
        Me.pttInitialDrugType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialDrugType.Size = New System.Drawing.Size(29, 20)
        Me.pttInitialDrugType.TabIndex = 0
        Me.pttInitialDrugType.Value = ""
        '
        'ptlUnitDescriptionInitial
        '
        Me.ptlUnitDescriptionInitial.AutoSize = True
        Me.ptlUnitDescriptionInitial.Location = New System.Drawing.Point(116, 112)
        Me.ptlUnitDescriptionInitial.Name = "ptlUnitDescriptionInitial"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlUnitDescriptionInitial, "InitialChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlUnitDescriptionInitial, "CaseCharge")
        Me.ptlUnitDescriptionInitial.FENRIZADisplayClass = "g.Lookups"
        Me.ptlUnitDescriptionInitial.FENRIZADisplayField = "Description"
        Me.ptlUnitDescriptionInitial.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlUnitDescriptionInitial.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlUnitDescriptionInitial.FENRIZAFilter.Value = "ChargeUnit"
        Me.ptlUnitDescriptionInitial.FENRIZAValueMember = "Code"
        Me.ptlUnitDescriptionInitial.Size = New System.Drawing.Size(116, 13)
        Me.ptlUnitDescriptionInitial.TabIndex = 16
        Me.ptlUnitDescriptionInitial.Text = "ChargeUnit Description"
        Me.ptlUnitDescriptionInitial.Value = Nothing
        '
        'ptbInitialChargeAmount
        '
        Me.ptbInitialChargeAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.cNumbers
        Me.ptbInitialChargeAmount.Location = New System.Drawing.Point(65, 85)
        Me.ptbInitialChargeAmount.Name = "ptbInitialChargeAmount"
        Me.ptbInitialChargeAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptbInitialChargeAmount, "InitialChargeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptbInitialChargeAmount, "CaseCharge")
        Me.ptbInitialChargeAmount.Size = New System.Drawing.Size(67, 20)
        Me.ptbInitialChargeAmount.TabIndex = 3
        '
        'ptlRangeDescriptionInitial
        '
        Me.ptlRangeDescriptionInitial.AutoSize = True
        Me.ptlRangeDescriptionInitial.Location = New System.Drawing.Point(116, 65)
        Me.ptlRangeDescriptionInitial.Name = "ptlRangeDescriptionInitial"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlRangeDescriptionInitial, "InitialChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlRangeDescriptionInitial, "CaseCharge")
        Me.ptlRangeDescriptionInitial.FENRIZADisplayClass = "g.Lookups"
        Me.ptlRangeDescriptionInitial.FENRIZADisplayField = "Description"
        Me.ptlRangeDescriptionInitial.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlRangeDescriptionInitial.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlRangeDescriptionInitial.FENRIZAFilter.Value = "ChargeRange"
        Me.ptlRangeDescriptionInitial.FENRIZAValueMember = "Code"
        Me.ptlRangeDescriptionInitial.Size = New System.Drawing.Size(98, 13)
        Me.ptlRangeDescriptionInitial.TabIndex = 14
        Me.ptlRangeDescriptionInitial.Text = "Range  Description"
        Me.ptlRangeDescriptionInitial.Value = Nothing
        '
        'ptlWeaponDescriptionInitial
        '
        Me.ptlWeaponDescriptionInitial.AutoSize = True
        Me.ptlWeaponDescriptionInitial.Location = New System.Drawing.Point(116, 42)
        Me.ptlWeaponDescriptionInitial.Name = "ptlWeaponDescriptionInitial"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlWeaponDescriptionInitial, "InitialChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlWeaponDescriptionInitial, "CaseCharge")
        Me.ptlWeaponDescriptionInitial.FENRIZADisplayClass = "g.Lookups"
        Me.ptlWeaponDescriptionInitial.FENRIZADisplayField = "Description"
        Me.ptlWeaponDescriptionInitial.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlWeaponDescriptionInitial.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlWeaponDescriptionInitial.FENRIZAFilter.Value = "Weapon"
        Me.ptlWeaponDescriptionInitial.FENRIZAValueMember = "Code"
        Me.ptlWeaponDescriptionInitial.Size = New System.Drawing.Size(107, 13)
        Me.ptlWeaponDescriptionInitial.TabIndex = 13
        Me.ptlWeaponDescriptionInitial.Text = "Weapon  Description"
        Me.ptlWeaponDescriptionInitial.Value = Nothing
        '
        'ptlDrugTypeDescriptionInitial
        '
        Me.ptlDrugTypeDescriptionInitial.AutoSize = True
        Me.ptlDrugTypeDescriptionInitial.Location = New System.Drawing.Point(116, 19)
        Me.ptlDrugTypeDescriptionInitial.Name = "ptlDrugTypeDescriptionInitial"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlDrugTypeDescriptionInitial, "InitialDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlDrugTypeDescriptionInitial, "CaseCharge")
        Me.ptlDrugTypeDescriptionInitial.FENRIZADisplayClass = "g.Lookups"
        Me.ptlDrugTypeDescriptionInitial.FENRIZADisplayField = "Description"
        Me.ptlDrugTypeDescriptionInitial.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlDrugTypeDescriptionInitial.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlDrugTypeDescriptionInitial.FENRIZAFilter.Value = "DrugType"
        Me.ptlDrugTypeDescriptionInitial.FENRIZAValueMember = "Code"
        Me.ptlDrugTypeDescriptionInitial.Size = New System.Drawing.Size(110, 13)
        Me.ptlDrugTypeDescriptionInitial.TabIndex = 12
        Me.ptlDrugTypeDescriptionInitial.Text = "DrugType Description"
        Me.ptlDrugTypeDescriptionInitial.Value = Nothing
        '
        'lblInitialChargeUnit
        '
        Me.lblInitialChargeUnit.AutoSize = True
        Me.lblInitialChargeUnit.Location = New System.Drawing.Point(6, 111)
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
        Me.lblInitialChargeAmount.Location = New System.Drawing.Point(6, 88)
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
        Me.lblInitialChargeRange.Location = New System.Drawing.Point(6, 64)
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
        Me.lblInitialChargeWeapons.Location = New System.Drawing.Point(6, 41)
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
        Me.lblInitialDrugType.Location = New System.Drawing.Point(6, 18)
        Me.lblInitialDrugType.Name = "lblInitialDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInitialDrugType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInitialDrugType, "")
        Me.lblInitialDrugType.Size = New System.Drawing.Size(57, 13)
        Me.lblInitialDrugType.TabIndex = 3
        Me.lblInitialDrugType.Text = "Drug Type"
        '
        'lblArrestName
        '
        Me.lblArrestName.AutoSize = True
        Me.lblArrestName.Location = New System.Drawing.Point(11, 123)
        Me.lblArrestName.Name = "lblArrestName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblArrestName, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestName, "")
        Me.lblArrestName.Size = New System.Drawing.Size(77, 13)
        Me.lblArrestName.TabIndex = 15
        Me.lblArrestName.Text = "Name at Arrest"
        '
        'lblOffenseDate
        '
        Me.lblOffenseDate.AutoSize = True
        Me.lblOffenseDate.Location = New System.Drawing.Point(14, 76)
        Me.lblOffenseDate.Name = "lblOffenseDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOffenseDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOffenseDate, "")
        Me.lblOffenseDate.Size = New System.Drawing.Size(70, 13)
        Me.lblOffenseDate.TabIndex = 13
        Me.lblOffenseDate.Text = "Offense Date"
        '
        'otlInititalStatute
        '
        Me.otlInititalStatute.AutoSize = True
        Me.otlInititalStatute.BackColor = System.Drawing.Color.Transparent
        Me.otlInititalStatute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.otlInititalStatute.Location = New System.Drawing.Point(76, 3)
        Me.otlInititalStatute.Name = "otlInititalStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.otlInititalStatute, "InitialStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.otlInititalStatute, "CaseCharge")
        Me.otlInititalStatute.FENRIZADisplayClass = "g.Statutes"
        Me.otlInititalStatute.FENRIZADisplayField = "StatuteNumber"
        Me.otlInititalStatute.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.otlInititalStatute.FENRIZAFilter.Field = Nothing
        Me.otlInititalStatute.FENRIZAFilter.Value = Nothing
        Me.otlInititalStatute.FENRIZAValueMember = "StatuteID"
        Me.otlInititalStatute.Size = New System.Drawing.Size(81, 13)
        Me.otlInititalStatute.TabIndex = 22
        Me.otlInititalStatute.Text = "ISN 1234567"
        Me.otlInititalStatute.Value = Nothing
        '
        'pttInitialStatuteDescription
        '
        Me.pttInitialStatuteDescription.AutoEllipsis = True
        Me.pttInitialStatuteDescription.AutoSize = True
        Me.pttInitialStatuteDescription.BackColor = System.Drawing.Color.Transparent
        Me.pttInitialStatuteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pttInitialStatuteDescription.Location = New System.Drawing.Point(163, 2)
        Me.pttInitialStatuteDescription.Name = "pttInitialStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialStatuteDescription, "InitialStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialStatuteDescription, "CaseCharge")
        Me.pttInitialStatuteDescription.FENRIZADisplayClass = "g.Statutes"
        Me.pttInitialStatuteDescription.FENRIZADisplayField = "StatuteLongDescription"
        Me.pttInitialStatuteDescription.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttInitialStatuteDescription.FENRIZAFilter.Field = Nothing
        Me.pttInitialStatuteDescription.FENRIZAFilter.Value = Nothing
        Me.pttInitialStatuteDescription.FENRIZAValueMember = "StatuteID"
        Me.pttInitialStatuteDescription.Size = New System.Drawing.Size(151, 13)
        Me.pttInitialStatuteDescription.TabIndex = 0
        Me.pttInitialStatuteDescription.Text = "Initial Statute Description"
        Me.pttInitialStatuteDescription.Value = Nothing
        '
        'lblProsecutorFileDate
        '
        Me.lblProsecutorFileDate.AutoSize = True
        Me.lblProsecutorFileDate.Location = New System.Drawing.Point(29, 74)
        Me.lblProsecutorFileDate.Name = "lblProsecutorFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorFileDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorFileDate, "")
        Me.lblProsecutorFileDate.Size = New System.Drawing.Size(57, 13)
        Me.lblProsecutorFileDate.TabIndex = 15
        Me.lblProsecutorFileDate.Text = "Filing Date"
        '
        'ugInitialPhase
        '
        Appearance2.BackColorAlpha = CType(2, Infragistics.Win.Alpha)
        Me.ugInitialPhase.Appearance = Appearance2
        Me.ugInitialPhase.Controls.Add(Me.otlInititalStatute)
        Me.ugInitialPhase.Controls.Add(Me.pttInitialStatuteDescription)
        Me.ugInitialPhase.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugInitialPhase.Location = New System.Drawing.Point(0, 0)
        Me.ugInitialPhase.Name = "ugInitialPhase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugInitialPhase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugInitialPhase, "")
        Me.ugInitialPhase.Size = New System.Drawing.Size(727, 20)
        Me.ugInitialPhase.TabIndex = 0
        Me.ugInitialPhase.Text = "&Initial Phase"
        Me.ugInitialPhase.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'ugProsecutorPhase
        '
        Me.ugProsecutorPhase.Controls.Add(Me.FenrizaTranslatedLabel5)
        Me.ugProsecutorPhase.Controls.Add(Me.ptlProsecutorStatuteDescription)
        Me.ugProsecutorPhase.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugProsecutorPhase.Location = New System.Drawing.Point(0, 165)
        Me.ugProsecutorPhase.Name = "ugProsecutorPhase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugProsecutorPhase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugProsecutorPhase, "")
        Me.ugProsecutorPhase.Size = New System.Drawing.Size(727, 20)
        Me.ugProsecutorPhase.TabIndex = 2
        Me.ugProsecutorPhase.Text = "&Prosecutor Phase"
        Me.ugProsecutorPhase.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'FenrizaTranslatedLabel5
        '
        Me.FenrizaTranslatedLabel5.AutoSize = True
        Me.FenrizaTranslatedLabel5.BackColor = System.Drawing.Color.Transparent
        Me.FenrizaTranslatedLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel5.Location = New System.Drawing.Point(103, 2)
        Me.FenrizaTranslatedLabel5.Name = "FenrizaTranslatedLabel5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel5, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel5, "CaseCharge")
        Me.FenrizaTranslatedLabel5.FENRIZADisplayClass = "g.Statutes"
        Me.FenrizaTranslatedLabel5.FENRIZADisplayField = "StatuteNumber"
        Me.FenrizaTranslatedLabel5.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.FenrizaTranslatedLabel5.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel5.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel5.FENRIZAValueMember = "StatuteID"
        Me.FenrizaTranslatedLabel5.Size = New System.Drawing.Size(85, 13)
        Me.FenrizaTranslatedLabel5.TabIndex = 32
        Me.FenrizaTranslatedLabel5.Text = "PSN 1234567"
        Me.FenrizaTranslatedLabel5.Value = Nothing
        '
        'ptlProsecutorStatuteDescription
        '
        Me.ptlProsecutorStatuteDescription.AutoEllipsis = True
        Me.ptlProsecutorStatuteDescription.AutoSize = True
        Me.ptlProsecutorStatuteDescription.BackColor = System.Drawing.Color.Transparent
        Me.ptlProsecutorStatuteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlProsecutorStatuteDescription.Location = New System.Drawing.Point(194, 2)
        Me.ptlProsecutorStatuteDescription.Name = "ptlProsecutorStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlProsecutorStatuteDescription, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlProsecutorStatuteDescription, "CaseCharge")
        Me.ptlProsecutorStatuteDescription.FENRIZADisplayClass = "g.Statutes"
        Me.ptlProsecutorStatuteDescription.FENRIZADisplayField = "StatuteLongDescription"
        Me.ptlProsecutorStatuteDescription.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlProsecutorStatuteDescription.FENRIZAFilter.Field = Nothing
        Me.ptlProsecutorStatuteDescription.FENRIZAFilter.Value = Nothing
        Me.ptlProsecutorStatuteDescription.FENRIZAValueMember = "StatuteID"
        Me.ptlProsecutorStatuteDescription.Size = New System.Drawing.Size(181, 13)
        Me.ptlProsecutorStatuteDescription.TabIndex = 30
        Me.ptlProsecutorStatuteDescription.Text = "Prosecutor Statute Description"
        Me.ptlProsecutorStatuteDescription.Value = Nothing
        '
        'pnlProsecutorPhase
        '
        Me.pnlProsecutorPhase.AutoScroll = True
        Me.pnlProsecutorPhase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlProsecutorPhase.Controls.Add(Me.txtSAOCaseNumber)
        Me.pnlProsecutorPhase.Controls.Add(Me.lblSAOCaseNumber)
        Me.pnlProsecutorPhase.Controls.Add(Me.ptlProsecutorFinalAction)
        Me.pnlProsecutorPhase.Controls.Add(Me.pttProsecutorFinalAction)
        Me.pnlProsecutorPhase.Controls.Add(Me.ptlProsecutorChargeStatus)
        Me.pnlProsecutorPhase.Controls.Add(Me.pdbProsecutorFileDate)
        Me.pnlProsecutorPhase.Controls.Add(Me.pttProsecutorChargeStatus)
        Me.pnlProsecutorPhase.Controls.Add(Me.pttProsecutorStatuteCode)
        Me.pnlProsecutorPhase.Controls.Add(Me.pdbProsecutorFinalDecisionDate)
        Me.pnlProsecutorPhase.Controls.Add(Me.ugProsecutorChargeQualifiers)
        Me.pnlProsecutorPhase.Controls.Add(Me.lblProsecutorFinalDecisionDate)
        Me.pnlProsecutorPhase.Controls.Add(Me.lblProsecutorFinalAction)
        Me.pnlProsecutorPhase.Controls.Add(Me.lblProsecutorFileDate)
        Me.pnlProsecutorPhase.Controls.Add(Me.lblProsecutorChargeStatute)
        Me.pnlProsecutorPhase.Controls.Add(Me.lblProsecutorChargeStatus)
        Me.pnlProsecutorPhase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlProsecutorPhase.Location = New System.Drawing.Point(0, 185)
        Me.pnlProsecutorPhase.Name = "pnlProsecutorPhase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlProsecutorPhase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlProsecutorPhase, "")
        Me.pnlProsecutorPhase.Size = New System.Drawing.Size(727, 142)
        Me.pnlProsecutorPhase.TabIndex = 3
        '
        'txtSAOCaseNumber
        '
        Me.txtSAOCaseNumber.Location = New System.Drawing.Point(94, 49)
        Me.txtSAOCaseNumber.Name = "txtSAOCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSAOCaseNumber, "SAOCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSAOCaseNumber, "CaseCharge")
        Me.txtSAOCaseNumber.Size = New System.Drawing.Size(98, 20)
        Me.txtSAOCaseNumber.TabIndex = 2
        '
        'lblSAOCaseNumber
        '
        Me.lblSAOCaseNumber.AutoSize = True
        Me.lblSAOCaseNumber.Location = New System.Drawing.Point(19, 52)
        Me.lblSAOCaseNumber.Name = "lblSAOCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSAOCaseNumber, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSAOCaseNumber, "")
        Me.lblSAOCaseNumber.Size = New System.Drawing.Size(69, 13)
        Me.lblSAOCaseNumber.TabIndex = 35
        Me.lblSAOCaseNumber.Text = "SAO Case #:"
        '
        'ptlProsecutorFinalAction
        '
        Me.ptlProsecutorFinalAction.AutoSize = True
        Me.ptlProsecutorFinalAction.BackColor = System.Drawing.Color.Transparent
        Me.ptlProsecutorFinalAction.Location = New System.Drawing.Point(147, 98)
        Me.ptlProsecutorFinalAction.Name = "ptlProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlProsecutorFinalAction, "ProsecutorFinalAction")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlProsecutorFinalAction, "CaseCharge")
        Me.ptlProsecutorFinalAction.FENRIZADisplayClass = "G.ProsecutorFinalActions"
        Me.ptlProsecutorFinalAction.FENRIZADisplayField = "Description"
        Me.ptlProsecutorFinalAction.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlProsecutorFinalAction.FENRIZAFilter.Field = Nothing
        Me.ptlProsecutorFinalAction.FENRIZAFilter.Value = Nothing
        Me.ptlProsecutorFinalAction.FENRIZAValueMember = "ProsecutorCode"
        Me.ptlProsecutorFinalAction.Size = New System.Drawing.Size(172, 13)
        Me.ptlProsecutorFinalAction.TabIndex = 34
        Me.ptlProsecutorFinalAction.Text = "Prosecutor Final Action Description"
        Me.ptlProsecutorFinalAction.Value = Nothing
        '
        'pttProsecutorFinalAction
        '
        Me.pttProsecutorFinalAction.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttProsecutorFinalAction.BackColor = System.Drawing.SystemColors.Window
        Me.pttProsecutorFinalAction.DisplayClassObject = Nothing
        Me.pttProsecutorFinalAction.Location = New System.Drawing.Point(94, 95)
        Me.pttProsecutorFinalAction.Name = "pttProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorFinalAction, "ProsecutorFinalAction")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorFinalAction, "CaseCharge")
        Me.pttProsecutorFinalAction.FENRIZADisplayClass = "G.ProsecutorFinalActions"
        Me.pttProsecutorFinalAction.FENRIZADisplayMember = "ProsecutorCode"
        Me.pttProsecutorFinalAction.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutorFinalAction.FENRIZAFilter.Field = Nothing
        Me.pttProsecutorFinalAction.FENRIZAFilter.Value = Nothing
        Me.pttProsecutorFinalAction.FENRIZAValueMember = "ProsecutorCode"
        Me.pttProsecutorFinalAction.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorFinalAction.Size = New System.Drawing.Size(29, 20)
        Me.pttProsecutorFinalAction.TabIndex = 4
        Me.pttProsecutorFinalAction.Value = ""
        '
        'ptlProsecutorChargeStatus
        '
        Me.ptlProsecutorChargeStatus.AutoSize = True
        Me.ptlProsecutorChargeStatus.BackColor = System.Drawing.Color.Transparent
        Me.ptlProsecutorChargeStatus.Location = New System.Drawing.Point(150, 6)
        Me.ptlProsecutorChargeStatus.Name = "ptlProsecutorChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlProsecutorChargeStatus, "ProsecutorChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlProsecutorChargeStatus, "CaseCharge")
        Me.ptlProsecutorChargeStatus.FENRIZADisplayClass = "g.Lookups"
        Me.ptlProsecutorChargeStatus.FENRIZADisplayField = "Description"
        Me.ptlProsecutorChargeStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlProsecutorChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlProsecutorChargeStatus.FENRIZAFilter.Value = "ProsecutorChargeStatus"
        Me.ptlProsecutorChargeStatus.FENRIZAValueMember = "Code"
        Me.ptlProsecutorChargeStatus.Size = New System.Drawing.Size(184, 13)
        Me.ptlProsecutorChargeStatus.TabIndex = 31
        Me.ptlProsecutorChargeStatus.Text = "Prosecutor Charge Status Description"
        Me.ptlProsecutorChargeStatus.Value = Nothing
        '
        'pdbProsecutorFileDate
        '
        Me.pdbProsecutorFileDate.Location = New System.Drawing.Point(94, 72)
        Me.pdbProsecutorFileDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbProsecutorFileDate.Name = "pdbProsecutorFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorFileDate, "ProsecutorFileDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorFileDate, "CaseCharge")
        Me.pdbProsecutorFileDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorFileDate.TabIndex = 3
        '
        'pttProsecutorChargeStatus
        '
        Me.pttProsecutorChargeStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttProsecutorChargeStatus.BackColor = System.Drawing.SystemColors.Window
        Me.pttProsecutorChargeStatus.DisplayClassObject = Nothing
        Me.pttProsecutorChargeStatus.Location = New System.Drawing.Point(94, 3)
        Me.pttProsecutorChargeStatus.Name = "pttProsecutorChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorChargeStatus, "ProsecutorChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorChargeStatus, "CaseCharge")
        Me.pttProsecutorChargeStatus.FENRIZADisplayClass = "G.Lookups"
        Me.pttProsecutorChargeStatus.FENRIZADisplayMember = "Code"
        Me.pttProsecutorChargeStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutorChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.pttProsecutorChargeStatus.FENRIZAFilter.Value = "ProsecutorChargeStatus"
        Me.pttProsecutorChargeStatus.FENRIZAForceUpperCase = True
        Me.pttProsecutorChargeStatus.FENRIZAValueMember = "Code"
        Me.pttProsecutorChargeStatus.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorChargeStatus.Size = New System.Drawing.Size(29, 20)
        Me.pttProsecutorChargeStatus.TabIndex = 0
        Me.pttProsecutorChargeStatus.Value = ""
        '
        'pttProsecutorStatuteCode
        '
        Me.pttProsecutorStatuteCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProsecutorStatuteCode.DisplayClassObject = Nothing
        Me.pttProsecutorStatuteCode.Location = New System.Drawing.Point(94, 26)
        Me.pttProsecutorStatuteCode.Name = "pttProsecutorStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorStatuteCode, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorStatuteCode, "CaseCharge")
        Me.pttProsecutorStatuteCode.FENRIZADisplayClass = "g.Statutes"
        Me.pttProsecutorStatuteCode.FENRIZADisplayMember = "UserDefinedCode"
        Me.pttProsecutorStatuteCode.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutorStatuteCode.FENRIZAFilter.Field = Nothing
        Me.pttProsecutorStatuteCode.FENRIZAFilter.Value = Nothing
        Me.pttProsecutorStatuteCode.FENRIZAForceUpperCase = True
        Me.pttProsecutorStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttProsecutorStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorStatuteCode.Size = New System.Drawing.Size(59, 20)
        Me.pttProsecutorStatuteCode.TabIndex = 1
        Me.pttProsecutorStatuteCode.Value = ""
        '
        'pdbProsecutorFinalDecisionDate
        '
        Me.pdbProsecutorFinalDecisionDate.Location = New System.Drawing.Point(94, 118)
        Me.pdbProsecutorFinalDecisionDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbProsecutorFinalDecisionDate.Name = "pdbProsecutorFinalDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorFinalDecisionDate, "ProsecutorFinalDecisionDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorFinalDecisionDate, "CaseCharge")
        Me.pdbProsecutorFinalDecisionDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorFinalDecisionDate.TabIndex = 5
        '
        'ugProsecutorChargeQualifiers
        '
        Me.ugProsecutorChargeQualifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Appearance3.BackColorAlpha = CType(2, Infragistics.Win.Alpha)
        Me.ugProsecutorChargeQualifiers.Appearance = Appearance3
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.pttProsecutorUnits)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.pttProsecutorChargeRange)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.pttProsecutorWeapon)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.pttProsecutroDrugType)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.ptbProsecutorChargeAmount)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.ptlUnitDescriptionProsecutor)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.ptlRangeDescriptionProsecutor)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.ptlWeaponDescriptionProsecutor)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.ptlDrugTypeDescriptionProsecutor)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.lblProsecutorChargeUnit)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.lblProsecutorChargeAmount)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.lblProsecutorChargeRange)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.lblProsecutorChargeWeapons)
        Me.ugProsecutorChargeQualifiers.Controls.Add(Me.lblProsecutorDrugType)
        Me.ugProsecutorChargeQualifiers.Location = New System.Drawing.Point(418, 3)
        Me.ugProsecutorChargeQualifiers.Name = "ugProsecutorChargeQualifiers"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugProsecutorChargeQualifiers, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugProsecutorChargeQualifiers, "")
        Me.ugProsecutorChargeQualifiers.Size = New System.Drawing.Size(306, 133)
        Me.ugProsecutorChargeQualifiers.TabIndex = 6
        Me.ugProsecutorChargeQualifiers.Text = "Charge &Qualifiers"
        '
        'pttProsecutorUnits
        '
        Me.pttProsecutorUnits.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProsecutorUnits.DisplayClassObject = Nothing
        Me.pttProsecutorUnits.Location = New System.Drawing.Point(65, 108)
        Me.pttProsecutorUnits.Name = "pttProsecutorUnits"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorUnits, "ProsecutorChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorUnits, "CaseCharge")
        Me.pttProsecutorUnits.FENRIZADisplayClass = "G.Lookups"
        Me.pttProsecutorUnits.FENRIZADisplayMember = "Code"
        Me.pttProsecutorUnits.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutorUnits.FENRIZAFilter.Field = "LookupGroup"
        Me.pttProsecutorUnits.FENRIZAFilter.Value = "ChargeUnit"
        Me.pttProsecutorUnits.FENRIZAValueMember = "Code"
        Me.pttProsecutorUnits.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorUnits.Size = New System.Drawing.Size(29, 20)
        Me.pttProsecutorUnits.TabIndex = 4
        Me.pttProsecutorUnits.Value = ""
        '
        'pttProsecutorChargeRange
        '
        Me.pttProsecutorChargeRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProsecutorChargeRange.DisplayClassObject = Nothing
        Me.pttProsecutorChargeRange.Location = New System.Drawing.Point(65, 62)
        Me.pttProsecutorChargeRange.Name = "pttProsecutorChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorChargeRange, "ProsecutorChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorChargeRange, "CaseCharge")
        Me.pttProsecutorChargeRange.FENRIZADisplayClass = "G.Lookups"
        Me.pttProsecutorChargeRange.FENRIZADisplayMember = "Code"
        Me.pttProsecutorChargeRange.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutorChargeRange.FENRIZAFilter.Field = "LookupGroup"
        Me.pttProsecutorChargeRange.FENRIZAFilter.Value = "ChargeRange"
        Me.pttProsecutorChargeRange.FENRIZAValueMember = "Code"
        Me.pttProsecutorChargeRange.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorChargeRange.Size = New System.Drawing.Size(29, 20)
        Me.pttProsecutorChargeRange.TabIndex = 2
        Me.pttProsecutorChargeRange.Value = ""
        '
        'pttProsecutorWeapon
        '
        Me.pttProsecutorWeapon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProsecutorWeapon.DisplayClassObject = Nothing
        Me.pttProsecutorWeapon.Location = New System.Drawing.Point(65, 39)
        Me.pttProsecutorWeapon.Name = "pttProsecutorWeapon"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorWeapon, "ProsecutorChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorWeapon, "CaseCharge")
        Me.pttProsecutorWeapon.FENRIZADisplayClass = "G.Lookups"
        Me.pttProsecutorWeapon.FENRIZADisplayMember = "Code"
        Me.pttProsecutorWeapon.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutorWeapon.FENRIZAFilter.Field = "LookupGroup"
        Me.pttProsecutorWeapon.FENRIZAFilter.Value = "Weapon"
        Me.pttProsecutorWeapon.FENRIZAValueMember = "Code"
        Me.pttProsecutorWeapon.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorWeapon.Size = New System.Drawing.Size(29, 20)
        Me.pttProsecutorWeapon.TabIndex = 1
        Me.pttProsecutorWeapon.Value = ""
        '
        'pttProsecutroDrugType
        '
        Me.pttProsecutroDrugType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProsecutroDrugType.DisplayClassObject = Nothing
        Me.pttProsecutroDrugType.Location = New System.Drawing.Point(65, 16)
        Me.pttProsecutroDrugType.Name = "pttProsecutroDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutroDrugType, "ProsecutorDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutroDrugType, "CaseCharge")
        Me.pttProsecutroDrugType.FENRIZADisplayClass = "G.Lookups"
        Me.pttProsecutroDrugType.FENRIZADisplayMember = "Code"
        Me.pttProsecutroDrugType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProsecutroDrugType.FENRIZAFilter.Field = "LookupGroup"
        Me.pttProsecutroDrugType.FENRIZAFilter.Value = "DrugType"
        Me.pttProsecutroDrugType.FENRIZAValueMember = "Code"
        Me.pttProsecutroDrugType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutroDrugType.Size = New System.Drawing.Size(29, 20)
        Me.pttProsecutroDrugType.TabIndex = 0
        Me.pttProsecutroDrugType.Value = ""
        '
        'ptbProsecutorChargeAmount
        '
        Me.ptbProsecutorChargeAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.cNumbers
        Me.ptbProsecutorChargeAmount.Location = New System.Drawing.Point(65, 85)
        Me.ptbProsecutorChargeAmount.Name = "ptbProsecutorChargeAmount"
        Me.ptbProsecutorChargeAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptbProsecutorChargeAmount, "ProsecutorChargeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptbProsecutorChargeAmount, "CaseCharge")
        Me.ptbProsecutorChargeAmount.Size = New System.Drawing.Size(67, 20)
        Me.ptbProsecutorChargeAmount.TabIndex = 3
        '
        'ptlUnitDescriptionProsecutor
        '
        Me.ptlUnitDescriptionProsecutor.AutoSize = True
        Me.ptlUnitDescriptionProsecutor.Location = New System.Drawing.Point(116, 111)
        Me.ptlUnitDescriptionProsecutor.Name = "ptlUnitDescriptionProsecutor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlUnitDescriptionProsecutor, "ProsecutorChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlUnitDescriptionProsecutor, "CaseCharge")
        Me.ptlUnitDescriptionProsecutor.FENRIZADisplayClass = "g.Lookups"
        Me.ptlUnitDescriptionProsecutor.FENRIZADisplayField = "Description"
        Me.ptlUnitDescriptionProsecutor.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlUnitDescriptionProsecutor.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlUnitDescriptionProsecutor.FENRIZAFilter.Value = "ChargeUnit"
        Me.ptlUnitDescriptionProsecutor.FENRIZAValueMember = "Code"
        Me.ptlUnitDescriptionProsecutor.Size = New System.Drawing.Size(116, 13)
        Me.ptlUnitDescriptionProsecutor.TabIndex = 20
        Me.ptlUnitDescriptionProsecutor.Text = "ChargeUnit Description"
        Me.ptlUnitDescriptionProsecutor.Value = Nothing
        '
        'ptlRangeDescriptionProsecutor
        '
        Me.ptlRangeDescriptionProsecutor.AutoSize = True
        Me.ptlRangeDescriptionProsecutor.Location = New System.Drawing.Point(116, 64)
        Me.ptlRangeDescriptionProsecutor.Name = "ptlRangeDescriptionProsecutor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlRangeDescriptionProsecutor, "ProsecutorChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlRangeDescriptionProsecutor, "CaseCharge")
        Me.ptlRangeDescriptionProsecutor.FENRIZADisplayClass = "g.Lookups"
        Me.ptlRangeDescriptionProsecutor.FENRIZADisplayField = "Description"
        Me.ptlRangeDescriptionProsecutor.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlRangeDescriptionProsecutor.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlRangeDescriptionProsecutor.FENRIZAFilter.Value = "ChargeRange"
        Me.ptlRangeDescriptionProsecutor.FENRIZAValueMember = "Code"
        Me.ptlRangeDescriptionProsecutor.Size = New System.Drawing.Size(98, 13)
        Me.ptlRangeDescriptionProsecutor.TabIndex = 19
        Me.ptlRangeDescriptionProsecutor.Text = "Range  Description"
        Me.ptlRangeDescriptionProsecutor.Value = Nothing
        '
        'ptlWeaponDescriptionProsecutor
        '
        Me.ptlWeaponDescriptionProsecutor.AutoSize = True
        Me.ptlWeaponDescriptionProsecutor.Location = New System.Drawing.Point(116, 42)
        Me.ptlWeaponDescriptionProsecutor.Name = "ptlWeaponDescriptionProsecutor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlWeaponDescriptionProsecutor, "ProsecutorChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlWeaponDescriptionProsecutor, "CaseCharge")
        Me.ptlWeaponDescriptionProsecutor.FENRIZADisplayClass = "g.Lookups"
        Me.ptlWeaponDescriptionProsecutor.FENRIZADisplayField = "Description"
        Me.ptlWeaponDescriptionProsecutor.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlWeaponDescriptionProsecutor.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlWeaponDescriptionProsecutor.FENRIZAFilter.Value = "Weapon"
        Me.ptlWeaponDescriptionProsecutor.FENRIZAValueMember = "Code"
        Me.ptlWeaponDescriptionProsecutor.Size = New System.Drawing.Size(107, 13)
        Me.ptlWeaponDescriptionProsecutor.TabIndex = 18
        Me.ptlWeaponDescriptionProsecutor.Text = "Weapon  Description"
        Me.ptlWeaponDescriptionProsecutor.Value = Nothing
        '
        'ptlDrugTypeDescriptionProsecutor
        '
        Me.ptlDrugTypeDescriptionProsecutor.AutoSize = True
        Me.ptlDrugTypeDescriptionProsecutor.Location = New System.Drawing.Point(116, 19)
        Me.ptlDrugTypeDescriptionProsecutor.Name = "ptlDrugTypeDescriptionProsecutor"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlDrugTypeDescriptionProsecutor, "ProsecutorDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlDrugTypeDescriptionProsecutor, "CaseCharge")
        Me.ptlDrugTypeDescriptionProsecutor.FENRIZADisplayClass = "g.Lookups"
        Me.ptlDrugTypeDescriptionProsecutor.FENRIZADisplayField = "Description"
        Me.ptlDrugTypeDescriptionProsecutor.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlDrugTypeDescriptionProsecutor.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlDrugTypeDescriptionProsecutor.FENRIZAFilter.Value = "DrugType"
        Me.ptlDrugTypeDescriptionProsecutor.FENRIZAValueMember = "Code"
        Me.ptlDrugTypeDescriptionProsecutor.Size = New System.Drawing.Size(110, 13)
        Me.ptlDrugTypeDescriptionProsecutor.TabIndex = 17
        Me.ptlDrugTypeDescriptionProsecutor.Text = "DrugType Description"
        Me.ptlDrugTypeDescriptionProsecutor.Value = Nothing
        '
        'lblProsecutorChargeUnit
        '
        Me.lblProsecutorChargeUnit.AutoSize = True
        Me.lblProsecutorChargeUnit.Location = New System.Drawing.Point(6, 111)
        Me.lblProsecutorChargeUnit.Name = "lblProsecutorChargeUnit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorChargeUnit, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorChargeUnit, "")
        Me.lblProsecutorChargeUnit.Size = New System.Drawing.Size(31, 13)
        Me.lblProsecutorChargeUnit.TabIndex = 11
        Me.lblProsecutorChargeUnit.Text = "Units"
        '
        'lblProsecutorChargeAmount
        '
        Me.lblProsecutorChargeAmount.AutoSize = True
        Me.lblProsecutorChargeAmount.Location = New System.Drawing.Point(6, 88)
        Me.lblProsecutorChargeAmount.Name = "lblProsecutorChargeAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorChargeAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorChargeAmount, "")
        Me.lblProsecutorChargeAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblProsecutorChargeAmount.TabIndex = 9
        Me.lblProsecutorChargeAmount.Text = "Amount"
        '
        'lblProsecutorChargeRange
        '
        Me.lblProsecutorChargeRange.AutoSize = True
        Me.lblProsecutorChargeRange.Location = New System.Drawing.Point(6, 64)
        Me.lblProsecutorChargeRange.Name = "lblProsecutorChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorChargeRange, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorChargeRange, "")
        Me.lblProsecutorChargeRange.Size = New System.Drawing.Size(39, 13)
        Me.lblProsecutorChargeRange.TabIndex = 7
        Me.lblProsecutorChargeRange.Text = "Range"
        '
        'lblProsecutorChargeWeapons
        '
        Me.lblProsecutorChargeWeapons.AutoSize = True
        Me.lblProsecutorChargeWeapons.Location = New System.Drawing.Point(6, 42)
        Me.lblProsecutorChargeWeapons.Name = "lblProsecutorChargeWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorChargeWeapons, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorChargeWeapons, "")
        Me.lblProsecutorChargeWeapons.Size = New System.Drawing.Size(53, 13)
        Me.lblProsecutorChargeWeapons.TabIndex = 5
        Me.lblProsecutorChargeWeapons.Text = "Weapons"
        '
        'lblProsecutorDrugType
        '
        Me.lblProsecutorDrugType.AutoSize = True
        Me.lblProsecutorDrugType.Location = New System.Drawing.Point(6, 19)
        Me.lblProsecutorDrugType.Name = "lblProsecutorDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorDrugType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorDrugType, "")
        Me.lblProsecutorDrugType.Size = New System.Drawing.Size(57, 13)
        Me.lblProsecutorDrugType.TabIndex = 3
        Me.lblProsecutorDrugType.Text = "Drug Type"
        '
        'lblProsecutorFinalDecisionDate
        '
        Me.lblProsecutorFinalDecisionDate.AutoSize = True
        Me.lblProsecutorFinalDecisionDate.Location = New System.Drawing.Point(54, 121)
        Me.lblProsecutorFinalDecisionDate.Name = "lblProsecutorFinalDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorFinalDecisionDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorFinalDecisionDate, "")
        Me.lblProsecutorFinalDecisionDate.Size = New System.Drawing.Size(30, 13)
        Me.lblProsecutorFinalDecisionDate.TabIndex = 27
        Me.lblProsecutorFinalDecisionDate.Text = "Date"
        '
        'lblProsecutorFinalAction
        '
        Me.lblProsecutorFinalAction.AutoSize = True
        Me.lblProsecutorFinalAction.Location = New System.Drawing.Point(26, 98)
        Me.lblProsecutorFinalAction.Name = "lblProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorFinalAction, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorFinalAction, "")
        Me.lblProsecutorFinalAction.Size = New System.Drawing.Size(62, 13)
        Me.lblProsecutorFinalAction.TabIndex = 25
        Me.lblProsecutorFinalAction.Text = "Final Action"
        '
        'lblProsecutorChargeStatute
        '
        Me.lblProsecutorChargeStatute.AutoSize = True
        Me.lblProsecutorChargeStatute.Location = New System.Drawing.Point(47, 29)
        Me.lblProsecutorChargeStatute.Name = "lblProsecutorChargeStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorChargeStatute, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorChargeStatute, "")
        Me.lblProsecutorChargeStatute.Size = New System.Drawing.Size(41, 13)
        Me.lblProsecutorChargeStatute.TabIndex = 12
        Me.lblProsecutorChargeStatute.Text = "Statute"
        '
        'lblProsecutorChargeStatus
        '
        Me.lblProsecutorChargeStatus.AutoSize = True
        Me.lblProsecutorChargeStatus.Location = New System.Drawing.Point(51, 6)
        Me.lblProsecutorChargeStatus.Name = "lblProsecutorChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProsecutorChargeStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProsecutorChargeStatus, "")
        Me.lblProsecutorChargeStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblProsecutorChargeStatus.TabIndex = 19
        Me.lblProsecutorChargeStatus.Text = "Status"
        '
        'ugCourtPhase
        '
        Appearance1.AlphaLevel = CType(255, Short)
        Appearance1.BackColorAlpha = CType(2, Infragistics.Win.Alpha)
        Me.ugCourtPhase.Appearance = Appearance1
        Me.ugCourtPhase.Controls.Add(Me.FenrizaTranslatedLabel6)
        Me.ugCourtPhase.Controls.Add(Me.ptlCourtStatuteDescription)
        Me.ugCourtPhase.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugCourtPhase.Location = New System.Drawing.Point(0, 327)
        Me.ugCourtPhase.Name = "ugCourtPhase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugCourtPhase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugCourtPhase, "")
        Me.ugCourtPhase.Size = New System.Drawing.Size(727, 20)
        Me.ugCourtPhase.TabIndex = 4
        Me.ugCourtPhase.Text = "C&ourt Phase"
        Me.ugCourtPhase.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'FenrizaTranslatedLabel6
        '
        Me.FenrizaTranslatedLabel6.AutoSize = True
        Me.FenrizaTranslatedLabel6.BackColor = System.Drawing.Color.Transparent
        Me.FenrizaTranslatedLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel6.Location = New System.Drawing.Point(103, 2)
        Me.FenrizaTranslatedLabel6.Name = "FenrizaTranslatedLabel6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel6, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel6, "CaseCharge")
        Me.FenrizaTranslatedLabel6.FENRIZADisplayClass = "g.Statutes"
        Me.FenrizaTranslatedLabel6.FENRIZADisplayField = "StatuteNumber"
        Me.FenrizaTranslatedLabel6.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.FenrizaTranslatedLabel6.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel6.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel6.FENRIZAValueMember = "StatuteID"
        Me.FenrizaTranslatedLabel6.Size = New System.Drawing.Size(85, 13)
        Me.FenrizaTranslatedLabel6.TabIndex = 38
        Me.FenrizaTranslatedLabel6.Text = "CSN 1234567"
        Me.FenrizaTranslatedLabel6.Value = Nothing
        '
        'ptlCourtStatuteDescription
        '
        Me.ptlCourtStatuteDescription.AutoEllipsis = True
        Me.ptlCourtStatuteDescription.AutoSize = True
        Me.ptlCourtStatuteDescription.BackColor = System.Drawing.Color.Transparent
        Me.ptlCourtStatuteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlCourtStatuteDescription.Location = New System.Drawing.Point(194, 2)
        Me.ptlCourtStatuteDescription.Name = "ptlCourtStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlCourtStatuteDescription, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlCourtStatuteDescription, "CaseCharge")
        Me.ptlCourtStatuteDescription.FENRIZADisplayClass = "g.Statutes"
        Me.ptlCourtStatuteDescription.FENRIZADisplayField = "StatuteLongDescription"
        Me.ptlCourtStatuteDescription.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlCourtStatuteDescription.FENRIZAFilter.Field = Nothing
        Me.ptlCourtStatuteDescription.FENRIZAFilter.Value = Nothing
        Me.ptlCourtStatuteDescription.FENRIZAValueMember = "StatuteID"
        Me.ptlCourtStatuteDescription.Size = New System.Drawing.Size(150, 13)
        Me.ptlCourtStatuteDescription.TabIndex = 36
        Me.ptlCourtStatuteDescription.Text = "Court Statute Description"
        Me.ptlCourtStatuteDescription.Value = Nothing
        '
        'pnlCourtPhase
        '
        Me.pnlCourtPhase.AutoScroll = True
        Me.pnlCourtPhase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCourtPhase.Controls.Add(Me.ptlCourtActionTaken)
        Me.pnlCourtPhase.Controls.Add(Me.ptlCourtFinalPlea)
        Me.pnlCourtPhase.Controls.Add(Me.pttCourtFinalPlea)
        Me.pnlCourtPhase.Controls.Add(Me.pttCourtActionTaken)
        Me.pnlCourtPhase.Controls.Add(Me.ptlCourtChargeStatus)
        Me.pnlCourtPhase.Controls.Add(Me.pttCourtChargeStatus)
        Me.pnlCourtPhase.Controls.Add(Me.pttCourtStatuteCode)
        Me.pnlCourtPhase.Controls.Add(Me.pdbCourtDecisionDate)
        Me.pnlCourtPhase.Controls.Add(Me.cboDispositionPartyName)
        Me.pnlCourtPhase.Controls.Add(Me.ugCourtChargeQualifiers)
        Me.pnlCourtPhase.Controls.Add(Me.lblDispositionName)
        Me.pnlCourtPhase.Controls.Add(Me.lblCourtFinalPlea)
        Me.pnlCourtPhase.Controls.Add(Me.lblCourtDecisionDate)
        Me.pnlCourtPhase.Controls.Add(Me.lblCourtActionTaken)
        Me.pnlCourtPhase.Controls.Add(Me.lblCourtChargeStatute)
        Me.pnlCourtPhase.Controls.Add(Me.lblCourtChargeStatus)
        Me.pnlCourtPhase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCourtPhase.Location = New System.Drawing.Point(0, 347)
        Me.pnlCourtPhase.Name = "pnlCourtPhase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCourtPhase, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCourtPhase, "")
        Me.pnlCourtPhase.Size = New System.Drawing.Size(727, 147)
        Me.pnlCourtPhase.TabIndex = 5
        '
        'ptlCourtActionTaken
        '
        Me.ptlCourtActionTaken.AutoSize = True
        Me.ptlCourtActionTaken.BackColor = System.Drawing.Color.AliceBlue
        Me.ptlCourtActionTaken.Location = New System.Drawing.Point(150, 75)
        Me.ptlCourtActionTaken.Name = "ptlCourtActionTaken"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlCourtActionTaken, "CourtActionTaken")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlCourtActionTaken, "CaseCharge")
        Me.ptlCourtActionTaken.FENRIZADisplayClass = "g.Lookups"
        Me.ptlCourtActionTaken.FENRIZADisplayField = "Description"
        Me.ptlCourtActionTaken.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlCourtActionTaken.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlCourtActionTaken.FENRIZAFilter.Value = "CourtActionTaken"
        Me.ptlCourtActionTaken.FENRIZAValueMember = "Code"
        Me.ptlCourtActionTaken.Size = New System.Drawing.Size(155, 13)
        Me.ptlCourtActionTaken.TabIndex = 42
        Me.ptlCourtActionTaken.Text = "Court Action Taken Description"
        Me.ptlCourtActionTaken.Value = Nothing
        '
        'ptlCourtFinalPlea
        '
        Me.ptlCourtFinalPlea.AutoSize = True
        Me.ptlCourtFinalPlea.BackColor = System.Drawing.Color.AliceBlue
        Me.ptlCourtFinalPlea.Location = New System.Drawing.Point(150, 52)
        Me.ptlCourtFinalPlea.Name = "ptlCourtFinalPlea"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlCourtFinalPlea, "CourtFinalPlea")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlCourtFinalPlea, "CaseCharge")
        Me.ptlCourtFinalPlea.FENRIZADisplayClass = "g.Lookups"
        Me.ptlCourtFinalPlea.FENRIZADisplayField = "Description"
        Me.ptlCourtFinalPlea.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlCourtFinalPlea.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlCourtFinalPlea.FENRIZAFilter.Value = "CourtFinalPlea"
        Me.ptlCourtFinalPlea.FENRIZAValueMember = "Code"
        Me.ptlCourtFinalPlea.Size = New System.Drawing.Size(137, 13)
        Me.ptlCourtFinalPlea.TabIndex = 41
        Me.ptlCourtFinalPlea.Text = "Court Final Plea Description"
        Me.ptlCourtFinalPlea.Value = Nothing
        '
        'pttCourtFinalPlea
        '
        Me.pttCourtFinalPlea.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttCourtFinalPlea.BackColor = System.Drawing.SystemColors.Window
        Me.pttCourtFinalPlea.DisplayClassObject = Nothing
        Me.pttCourtFinalPlea.Location = New System.Drawing.Point(94, 49)
        Me.pttCourtFinalPlea.Name = "pttCourtFinalPlea"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtFinalPlea, "CourtFinalPlea")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtFinalPlea, "CaseCharge")
        Me.pttCourtFinalPlea.FENRIZADisplayClass = "G.Lookups"
        Me.pttCourtFinalPlea.FENRIZADisplayMember = "Code"
        Me.pttCourtFinalPlea.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtFinalPlea.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCourtFinalPlea.FENRIZAFilter.Value = "CourtFinalPlea"
        Me.pttCourtFinalPlea.FENRIZAForceUpperCase = True
        Me.pttCourtFinalPlea.FENRIZAValueMember = "Code"
        Me.pttCourtFinalPlea.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtFinalPlea.Size = New System.Drawing.Size(29, 20)
        Me.pttCourtFinalPlea.TabIndex = 2
        Me.pttCourtFinalPlea.Value = ""
        '
        'pttCourtActionTaken
        '
        Me.pttCourtActionTaken.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttCourtActionTaken.BackColor = System.Drawing.SystemColors.Window
        Me.pttCourtActionTaken.DisplayClassObject = Nothing
        Me.pttCourtActionTaken.Location = New System.Drawing.Point(94, 72)
        Me.pttCourtActionTaken.Name = "pttCourtActionTaken"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtActionTaken, "CourtActionTaken")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtActionTaken, "CaseCharge")
        Me.pttCourtActionTaken.FENRIZADisplayClass = "G.Lookups"
        Me.pttCourtActionTaken.FENRIZADisplayMember = "Code"
        Me.pttCourtActionTaken.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtActionTaken.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCourtActionTaken.FENRIZAFilter.Value = "CourtActionTaken"
        Me.pttCourtActionTaken.FENRIZAForceUpperCase = True
        Me.pttCourtActionTaken.FENRIZAValueMember = "Code"
        Me.pttCourtActionTaken.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtActionTaken.Size = New System.Drawing.Size(29, 20)
        Me.pttCourtActionTaken.TabIndex = 3
        Me.pttCourtActionTaken.Value = ""
        '
        'ptlCourtChargeStatus
        '
        Me.ptlCourtChargeStatus.AutoSize = True
        Me.ptlCourtChargeStatus.BackColor = System.Drawing.Color.AliceBlue
        Me.ptlCourtChargeStatus.Location = New System.Drawing.Point(142, 6)
        Me.ptlCourtChargeStatus.Name = "ptlCourtChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlCourtChargeStatus, "CourtChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlCourtChargeStatus, "CaseCharge")
        Me.ptlCourtChargeStatus.FENRIZADisplayClass = "g.Lookups"
        Me.ptlCourtChargeStatus.FENRIZADisplayField = "Description"
        Me.ptlCourtChargeStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.ptlCourtChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlCourtChargeStatus.FENRIZAFilter.Value = "CourtChargeStatus"
        Me.ptlCourtChargeStatus.FENRIZAValueMember = "Code"
        Me.ptlCourtChargeStatus.Size = New System.Drawing.Size(158, 13)
        Me.ptlCourtChargeStatus.TabIndex = 37
        Me.ptlCourtChargeStatus.Text = "Court Charge Status Description"
        Me.ptlCourtChargeStatus.Value = Nothing
        '
        'pttCourtChargeStatus
        '
        Me.pttCourtChargeStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pttCourtChargeStatus.BackColor = System.Drawing.SystemColors.Window
        Me.pttCourtChargeStatus.DisplayClassObject = Nothing
        Me.pttCourtChargeStatus.Location = New System.Drawing.Point(94, 3)
        Me.pttCourtChargeStatus.Name = "pttCourtChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtChargeStatus, "CourtChargeStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtChargeStatus, "CaseCharge")
        Me.pttCourtChargeStatus.FENRIZADisplayClass = "G.Lookups"
        Me.pttCourtChargeStatus.FENRIZADisplayMember = "Code"
        Me.pttCourtChargeStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCourtChargeStatus.FENRIZAFilter.Value = "CourtChargeStatus"
        Me.pttCourtChargeStatus.FENRIZAForceUpperCase = True
        Me.pttCourtChargeStatus.FENRIZAValueMember = "Code"
        Me.pttCourtChargeStatus.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtChargeStatus.Size = New System.Drawing.Size(29, 20)
        Me.pttCourtChargeStatus.TabIndex = 0
        Me.pttCourtChargeStatus.Value = ""
        '
        'pttCourtStatuteCode
        '
        Me.pttCourtStatuteCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttCourtStatuteCode.DisplayClassObject = Nothing
        Me.pttCourtStatuteCode.Location = New System.Drawing.Point(94, 26)
        Me.pttCourtStatuteCode.Name = "pttCourtStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtStatuteCode, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtStatuteCode, "CaseCharge")
        Me.pttCourtStatuteCode.FENRIZADisplayClass = "g.Statutes"
        Me.pttCourtStatuteCode.FENRIZADisplayMember = "UserDefinedCode"
        Me.pttCourtStatuteCode.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtStatuteCode.FENRIZAFilter.Field = Nothing
        Me.pttCourtStatuteCode.FENRIZAFilter.Value = Nothing
        Me.pttCourtStatuteCode.FENRIZAForceUpperCase = True
        Me.pttCourtStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttCourtStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtStatuteCode.Size = New System.Drawing.Size(59, 20)
        Me.pttCourtStatuteCode.TabIndex = 1
        Me.pttCourtStatuteCode.Value = ""
        '
        'pdbCourtDecisionDate
        '
        Me.pdbCourtDecisionDate.Location = New System.Drawing.Point(94, 95)
        Me.pdbCourtDecisionDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbCourtDecisionDate.Name = "pdbCourtDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCourtDecisionDate, "CourtDecisionDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCourtDecisionDate, "CaseCharge")
        Me.pdbCourtDecisionDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbCourtDecisionDate.TabIndex = 4
        '
        'cboDispositionPartyName
        '
        Me.cboDispositionPartyName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDispositionPartyName.FormattingEnabled = True
        Me.cboDispositionPartyName.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboDispositionPartyName.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboDispositionPartyName.Location = New System.Drawing.Point(94, 118)
        Me.cboDispositionPartyName.Name = "cboDispositionPartyName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboDispositionPartyName, "DispositionPartyNameID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboDispositionPartyName, "CaseCharge")
        Me.cboDispositionPartyName.FENRIZADisplayClass = "PartyNames"
        Me.cboDispositionPartyName.FENRIZADisplayMember = "DisplayName"
        Me.cboDispositionPartyName.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.cboDispositionPartyName.FENRIZAFilter.Field = Nothing
        Me.cboDispositionPartyName.FENRIZAFilter.Value = Nothing
        Me.cboDispositionPartyName.FENRIZAValueMember = "PartyNameID"
        Me.cboDispositionPartyName.Size = New System.Drawing.Size(195, 21)
        Me.cboDispositionPartyName.TabIndex = 5
        '
        'ugCourtChargeQualifiers
        '
        Me.ugCourtChargeQualifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance9.BackColor = System.Drawing.Color.AliceBlue
        Appearance9.BackColorAlpha = CType(2, Infragistics.Win.Alpha)
        Me.ugCourtChargeQualifiers.Appearance = Appearance9
        Me.ugCourtChargeQualifiers.Controls.Add(Me.pttCourtUnits)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.pttCourtChargeRange)
        Me.ugCourtChargeQualifiers.Controls.Add(pttCourtWeapons)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.pttCourtDrugType)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.ptbCourtAmount)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.FenrizaTranslatedLabel1)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.FenrizaTranslatedLabel2)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.FenrizaTranslatedLabel3)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.FenrizaTranslatedLabel4)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.lblCourtChargeUnit)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.lblCourtChargeAmount)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.lblCourtChargeRange)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.lblCourtChargeWeapons)
        Me.ugCourtChargeQualifiers.Controls.Add(Me.lblCourtDrugType)
        Me.ugCourtChargeQualifiers.Location = New System.Drawing.Point(418, 3)
        Me.ugCourtChargeQualifiers.Name = "ugCourtChargeQualifiers"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugCourtChargeQualifiers, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugCourtChargeQualifiers, "")
        Me.ugCourtChargeQualifiers.Size = New System.Drawing.Size(306, 133)
        Me.ugCourtChargeQualifiers.TabIndex = 6
        Me.ugCourtChargeQualifiers.Text = "Charge &Qualifiers"
        '
        'pttCourtUnits
        '
        Me.pttCourtUnits.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttCourtUnits.DisplayClassObject = Nothing
        Me.pttCourtUnits.Location = New System.Drawing.Point(65, 108)
        Me.pttCourtUnits.Name = "pttCourtUnits"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtUnits, "CourtChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtUnits, "CaseCharge")
        Me.pttCourtUnits.FENRIZADisplayClass = "G.Lookups"
        Me.pttCourtUnits.FENRIZADisplayMember = "Code"
        Me.pttCourtUnits.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtUnits.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCourtUnits.FENRIZAFilter.Value = "ChargeUnit"
        Me.pttCourtUnits.FENRIZAValueMember = "Code"
        Me.pttCourtUnits.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtUnits.Size = New System.Drawing.Size(29, 20)
        Me.pttCourtUnits.TabIndex = 4
        Me.pttCourtUnits.Value = ""
        '
        'pttCourtChargeRange
        '
        Me.pttCourtChargeRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttCourtChargeRange.DisplayClassObject = Nothing
        Me.pttCourtChargeRange.Location = New System.Drawing.Point(65, 62)
        Me.pttCourtChargeRange.Name = "pttCourtChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtChargeRange, "CourtChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtChargeRange, "CaseCharge")
        Me.pttCourtChargeRange.FENRIZADisplayClass = "G.Lookups"
        Me.pttCourtChargeRange.FENRIZADisplayMember = "Code"
        Me.pttCourtChargeRange.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtChargeRange.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCourtChargeRange.FENRIZAFilter.Value = "ChargeRange"
        Me.pttCourtChargeRange.FENRIZAValueMember = "Code"
        Me.pttCourtChargeRange.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtChargeRange.Size = New System.Drawing.Size(29, 20)
        Me.pttCourtChargeRange.TabIndex = 2
        Me.pttCourtChargeRange.Value = ""
        '
        'pttCourtDrugType
        '
        Me.pttCourtDrugType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttCourtDrugType.DisplayClassObject = Nothing
        Me.pttCourtDrugType.Location = New System.Drawing.Point(65, 16)
        Me.pttCourtDrugType.Name = "pttCourtDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtDrugType, "CourtDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtDrugType, "CaseCharge")
        Me.pttCourtDrugType.FENRIZADisplayClass = "G.Lookups"
        Me.pttCourtDrugType.FENRIZADisplayMember = "Code"
        Me.pttCourtDrugType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttCourtDrugType.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCourtDrugType.FENRIZAFilter.Value = "DrugType"
        Me.pttCourtDrugType.FENRIZAValueMember = "Code"
        Me.pttCourtDrugType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtDrugType.Size = New System.Drawing.Size(29, 20)
        Me.pttCourtDrugType.TabIndex = 0
        Me.pttCourtDrugType.Value = ""
        '
        'ptbCourtAmount
        '
        Me.ptbCourtAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.cNumbers
        Me.ptbCourtAmount.Location = New System.Drawing.Point(65, 85)
        Me.ptbCourtAmount.Name = "ptbCourtAmount"
        Me.ptbCourtAmount.NumberFormat = "0.###"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptbCourtAmount, "CourtChargeAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptbCourtAmount, "CaseCharge")
        Me.ptbCourtAmount.Size = New System.Drawing.Size(67, 20)
        Me.ptbCourtAmount.TabIndex = 3
        '
        'FenrizaTranslatedLabel1
        '
        Me.FenrizaTranslatedLabel1.AutoSize = True
        Me.FenrizaTranslatedLabel1.Location = New System.Drawing.Point(116, 111)
        Me.FenrizaTranslatedLabel1.Name = "FenrizaTranslatedLabel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel1, "CourtChargeUnit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel1, "CaseCharge")
        Me.FenrizaTranslatedLabel1.FENRIZADisplayClass = "g.Lookups"
        Me.FenrizaTranslatedLabel1.FENRIZADisplayField = "Description"
        Me.FenrizaTranslatedLabel1.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.FenrizaTranslatedLabel1.FENRIZAFilter.Field = "LookupGroup"
        Me.FenrizaTranslatedLabel1.FENRIZAFilter.Value = "ChargeUnit"
        Me.FenrizaTranslatedLabel1.FENRIZAValueMember = "Code"
        Me.FenrizaTranslatedLabel1.Size = New System.Drawing.Size(116, 13)
        Me.FenrizaTranslatedLabel1.TabIndex = 24
        Me.FenrizaTranslatedLabel1.Text = "ChargeUnit Description"
        Me.FenrizaTranslatedLabel1.Value = Nothing
        '
        'FenrizaTranslatedLabel2
        '
        Me.FenrizaTranslatedLabel2.AutoSize = True
        Me.FenrizaTranslatedLabel2.Location = New System.Drawing.Point(116, 65)
        Me.FenrizaTranslatedLabel2.Name = "FenrizaTranslatedLabel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel2, "CourtChargeRange")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel2, "CaseCharge")
        Me.FenrizaTranslatedLabel2.FENRIZADisplayClass = "g.Lookups"
        Me.FenrizaTranslatedLabel2.FENRIZADisplayField = "Description"
        Me.FenrizaTranslatedLabel2.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.FenrizaTranslatedLabel2.FENRIZAFilter.Field = "LookupGroup"
        Me.FenrizaTranslatedLabel2.FENRIZAFilter.Value = "ChargeRange"
        Me.FenrizaTranslatedLabel2.FENRIZAValueMember = "Code"
        Me.FenrizaTranslatedLabel2.Size = New System.Drawing.Size(98, 13)
        Me.FenrizaTranslatedLabel2.TabIndex = 23
        Me.FenrizaTranslatedLabel2.Text = "Range  Description"
        Me.FenrizaTranslatedLabel2.Value = Nothing
        '
        'FenrizaTranslatedLabel3
        '
        Me.FenrizaTranslatedLabel3.AutoSize = True
        Me.FenrizaTranslatedLabel3.Location = New System.Drawing.Point(116, 42)
        Me.FenrizaTranslatedLabel3.Name = "FenrizaTranslatedLabel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel3, "CourtChargeWeapons")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel3, "CaseCharge")
        Me.FenrizaTranslatedLabel3.FENRIZADisplayClass = "g.Lookups"
        Me.FenrizaTranslatedLabel3.FENRIZADisplayField = "Description"
        Me.FenrizaTranslatedLabel3.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.FenrizaTranslatedLabel3.FENRIZAFilter.Field = "LookupGroup"
        Me.FenrizaTranslatedLabel3.FENRIZAFilter.Value = "Weapon"
        Me.FenrizaTranslatedLabel3.FENRIZAValueMember = "Code"
        Me.FenrizaTranslatedLabel3.Size = New System.Drawing.Size(107, 13)
        Me.FenrizaTranslatedLabel3.TabIndex = 22
        Me.FenrizaTranslatedLabel3.Text = "Weapon  Description"
        Me.FenrizaTranslatedLabel3.Value = Nothing
        '
        'FenrizaTranslatedLabel4
        '
        Me.FenrizaTranslatedLabel4.AutoSize = True
        Me.FenrizaTranslatedLabel4.Location = New System.Drawing.Point(116, 20)
        Me.FenrizaTranslatedLabel4.Name = "FenrizaTranslatedLabel4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel4, "CourtDrugType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel4, "CaseCharge")
        Me.FenrizaTranslatedLabel4.FENRIZADisplayClass = "g.Lookups"
        Me.FenrizaTranslatedLabel4.FENRIZADisplayField = "Description"
        Me.FenrizaTranslatedLabel4.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.FenrizaTranslatedLabel4.FENRIZAFilter.Field = "LookupGroup"
        Me.FenrizaTranslatedLabel4.FENRIZAFilter.Value = "DrugType"
        Me.FenrizaTranslatedLabel4.FENRIZAValueMember = "Code"
        Me.FenrizaTranslatedLabel4.Size = New System.Drawing.Size(110, 13)
        Me.FenrizaTranslatedLabel4.TabIndex = 21
        Me.FenrizaTranslatedLabel4.Text = "DrugType Description"
        Me.FenrizaTranslatedLabel4.Value = Nothing
        '
        'lblCourtChargeUnit
        '
        Me.lblCourtChargeUnit.AutoSize = True
        Me.lblCourtChargeUnit.Location = New System.Drawing.Point(6, 111)
        Me.lblCourtChargeUnit.Name = "lblCourtChargeUnit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtChargeUnit, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtChargeUnit, "")
        Me.lblCourtChargeUnit.Size = New System.Drawing.Size(31, 13)
        Me.lblCourtChargeUnit.TabIndex = 11
        Me.lblCourtChargeUnit.Text = "Units"
        '
        'lblCourtChargeAmount
        '
        Me.lblCourtChargeAmount.AutoSize = True
        Me.lblCourtChargeAmount.Location = New System.Drawing.Point(6, 88)
        Me.lblCourtChargeAmount.Name = "lblCourtChargeAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtChargeAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtChargeAmount, "")
        Me.lblCourtChargeAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblCourtChargeAmount.TabIndex = 9
        Me.lblCourtChargeAmount.Text = "Amount"
        '
        'lblCourtChargeRange
        '
        Me.lblCourtChargeRange.AutoSize = True
        Me.lblCourtChargeRange.Location = New System.Drawing.Point(6, 65)
        Me.lblCourtChargeRange.Name = "lblCourtChargeRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtChargeRange, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtChargeRange, "")
        Me.lblCourtChargeRange.Size = New System.Drawing.Size(39, 13)
        Me.lblCourtChargeRange.TabIndex = 7
        Me.lblCourtChargeRange.Text = "Range"
        '
        'lblCourtChargeWeapons
        '
        Me.lblCourtChargeWeapons.AutoSize = True
        Me.lblCourtChargeWeapons.Location = New System.Drawing.Point(6, 42)
        Me.lblCourtChargeWeapons.Name = "lblCourtChargeWeapons"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtChargeWeapons, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtChargeWeapons, "")
        Me.lblCourtChargeWeapons.Size = New System.Drawing.Size(53, 13)
        Me.lblCourtChargeWeapons.TabIndex = 5
        Me.lblCourtChargeWeapons.Text = "Weapons"
        '
        'lblCourtDrugType
        '
        Me.lblCourtDrugType.AutoSize = True
        Me.lblCourtDrugType.Location = New System.Drawing.Point(6, 19)
        Me.lblCourtDrugType.Name = "lblCourtDrugType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtDrugType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtDrugType, "")
        Me.lblCourtDrugType.Size = New System.Drawing.Size(57, 13)
        Me.lblCourtDrugType.TabIndex = 3
        Me.lblCourtDrugType.Text = "Drug Type"
        '
        'lblDispositionName
        '
        Me.lblDispositionName.AutoSize = True
        Me.lblDispositionName.Location = New System.Drawing.Point(13, 121)
        Me.lblDispositionName.Name = "lblDispositionName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDispositionName, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDispositionName, "")
        Me.lblDispositionName.Size = New System.Drawing.Size(71, 13)
        Me.lblDispositionName.TabIndex = 33
        Me.lblDispositionName.Text = "Name at Disp"
        '
        'lblCourtFinalPlea
        '
        Me.lblCourtFinalPlea.AutoSize = True
        Me.lblCourtFinalPlea.Location = New System.Drawing.Point(56, 52)
        Me.lblCourtFinalPlea.Name = "lblCourtFinalPlea"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtFinalPlea, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtFinalPlea, "")
        Me.lblCourtFinalPlea.Size = New System.Drawing.Size(28, 13)
        Me.lblCourtFinalPlea.TabIndex = 31
        Me.lblCourtFinalPlea.Text = "Plea"
        '
        'lblCourtDecisionDate
        '
        Me.lblCourtDecisionDate.AutoSize = True
        Me.lblCourtDecisionDate.Location = New System.Drawing.Point(54, 97)
        Me.lblCourtDecisionDate.Name = "lblCourtDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtDecisionDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtDecisionDate, "")
        Me.lblCourtDecisionDate.Size = New System.Drawing.Size(30, 13)
        Me.lblCourtDecisionDate.TabIndex = 29
        Me.lblCourtDecisionDate.Text = "Date"
        '
        'lblCourtActionTaken
        '
        Me.lblCourtActionTaken.AutoSize = True
        Me.lblCourtActionTaken.Location = New System.Drawing.Point(26, 75)
        Me.lblCourtActionTaken.Name = "lblCourtActionTaken"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtActionTaken, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtActionTaken, "")
        Me.lblCourtActionTaken.Size = New System.Drawing.Size(58, 13)
        Me.lblCourtActionTaken.TabIndex = 27
        Me.lblCourtActionTaken.Text = "Disposition"
        '
        'lblCourtChargeStatute
        '
        Me.lblCourtChargeStatute.AutoSize = True
        Me.lblCourtChargeStatute.Location = New System.Drawing.Point(47, 29)
        Me.lblCourtChargeStatute.Name = "lblCourtChargeStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtChargeStatute, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtChargeStatute, "")
        Me.lblCourtChargeStatute.Size = New System.Drawing.Size(41, 13)
        Me.lblCourtChargeStatute.TabIndex = 12
        Me.lblCourtChargeStatute.Text = "Statute"
        '
        'lblCourtChargeStatus
        '
        Me.lblCourtChargeStatus.AutoSize = True
        Me.lblCourtChargeStatus.Location = New System.Drawing.Point(51, 6)
        Me.lblCourtChargeStatus.Name = "lblCourtChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtChargeStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtChargeStatus, "")
        Me.lblCourtChargeStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblCourtChargeStatus.TabIndex = 19
        Me.lblCourtChargeStatus.Text = "Status"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ugbSentencing
        '
        Appearance4.BackColor = System.Drawing.Color.AliceBlue
        Appearance4.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugbSentencing.ContentAreaAppearance = Appearance4
        Me.ugbSentencing.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbSentencing.Location = New System.Drawing.Point(0, 494)
        Me.ugbSentencing.Name = "ugbSentencing"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbSentencing, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbSentencing, "")
        Me.ugbSentencing.Size = New System.Drawing.Size(727, 20)
        Me.ugbSentencing.TabIndex = 6
        Me.ugbSentencing.Text = "&Sentencing"
        Me.ugbSentencing.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlSentencing
        '
        Me.pnlSentencing.Controls.Add(Me.btnRestitution)
        Me.pnlSentencing.Controls.Add(Me.lblSentImpDate)
        Me.pnlSentencing.Controls.Add(Me.pttSentenceStatus)
        Me.pnlSentencing.Controls.Add(Me.lblStatus)
        Me.pnlSentencing.Controls.Add(Me.pttProbationType)
        Me.pnlSentencing.Controls.Add(Me.lblSentEffDate)
        Me.pnlSentencing.Controls.Add(Me.lblProbation)
        Me.pnlSentencing.Controls.Add(Me.lblConfinementMax)
        Me.pnlSentencing.Controls.Add(Me.lblFineAmount)
        Me.pnlSentencing.Controls.Add(Me.lblSuspended)
        Me.pnlSentencing.Controls.Add(Me.txtFineAmount)
        Me.pnlSentencing.Controls.Add(Me.lblCreditTimeServed)
        Me.pnlSentencing.Controls.Add(Me.txtCreditTimeServedDays)
        Me.pnlSentencing.Controls.Add(Me.lblDrugTerm)
        Me.pnlSentencing.Controls.Add(Me.txtCreditTimeServedMonths)
        Me.pnlSentencing.Controls.Add(Me.lblCommunityControl)
        Me.pnlSentencing.Controls.Add(Me.txtCreditTimeServedYears)
        Me.pnlSentencing.Controls.Add(Me.lblConfinementMin)
        Me.pnlSentencing.Controls.Add(Me.pptConfinementType)
        Me.pnlSentencing.Controls.Add(Me.lblDLSuspend)
        Me.pnlSentencing.Controls.Add(Me.pptCountyOfSupervision)
        Me.pnlSentencing.Controls.Add(Me.lblDLRestrict)
        Me.pnlSentencing.Controls.Add(Me.pptDLActionID)
        Me.pnlSentencing.Controls.Add(Me.lblCommunityServiceHours)
        Me.pnlSentencing.Controls.Add(Me.lblDays)
        Me.pnlSentencing.Controls.Add(Me.chkDLReExam)
        Me.pnlSentencing.Controls.Add(Me.lblMonths)
        Me.pnlSentencing.Controls.Add(Me.chkGdlnsWaived)
        Me.pnlSentencing.Controls.Add(Me.lblYears)
        Me.pnlSentencing.Controls.Add(Me.lblCountyOfSuper)
        Me.pnlSentencing.Controls.Add(Me.ptdSentenceImposedDate)
        Me.pnlSentencing.Controls.Add(Me.lblCostOfSupervision)
        Me.pnlSentencing.Controls.Add(Me.ptdSentenceEffectiveDate)
        Me.pnlSentencing.Controls.Add(Me.ugbSentenceProvisions)
        Me.pnlSentencing.Controls.Add(Me.txtCostOfSupervisionRate)
        Me.pnlSentencing.Controls.Add(Me.ugbSpecialSentenceProvisions)
        Me.pnlSentencing.Controls.Add(Me.txtMinConfinementDays)
        Me.pnlSentencing.Controls.Add(Me.lblJurisRet)
        Me.pnlSentencing.Controls.Add(Me.txtMinConfinementMonths)
        Me.pnlSentencing.Controls.Add(Me.txtCommunityServiceHours)
        Me.pnlSentencing.Controls.Add(Me.txtMinConfinementYears)
        Me.pnlSentencing.Controls.Add(Me.txtJurisdictionRetained)
        Me.pnlSentencing.Controls.Add(Me.txtLicenseSuspendedDays)
        Me.pnlSentencing.Controls.Add(Me.txtProbationLengthYears)
        Me.pnlSentencing.Controls.Add(Me.txtLicenseSuspendedMonths)
        Me.pnlSentencing.Controls.Add(Me.txtProbationLengthMonths)
        Me.pnlSentencing.Controls.Add(Me.txtLicenseSuspendedYears)
        Me.pnlSentencing.Controls.Add(Me.txtProbationLengthDays)
        Me.pnlSentencing.Controls.Add(Me.txtCommunityControlDays)
        Me.pnlSentencing.Controls.Add(Me.txtMaxConfinementYears)
        Me.pnlSentencing.Controls.Add(Me.txtCommunityControlMonths)
        Me.pnlSentencing.Controls.Add(Me.txtMaxConfinementMonths)
        Me.pnlSentencing.Controls.Add(Me.txtCommunityControlYears)
        Me.pnlSentencing.Controls.Add(Me.txtMaxConfinementDays)
        Me.pnlSentencing.Controls.Add(Me.txtDrugTraffickingTermDays)
        Me.pnlSentencing.Controls.Add(Me.txtSuspendConfinementYears)
        Me.pnlSentencing.Controls.Add(Me.txtDrugTraffickingTermMonths)
        Me.pnlSentencing.Controls.Add(Me.txtSuspendConfinementMonths)
        Me.pnlSentencing.Controls.Add(Me.txtDrugTraffickingTermYears)
        Me.pnlSentencing.Controls.Add(Me.txtSuspendConfinementDays)
        Me.pnlSentencing.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSentencing.Location = New System.Drawing.Point(0, 514)
        Me.pnlSentencing.Name = "pnlSentencing"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlSentencing, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSentencing, "")
        Me.pnlSentencing.Size = New System.Drawing.Size(727, 298)
        Me.pnlSentencing.TabIndex = 7
        '
        'btnRestitution
        '
        Me.btnRestitution.Location = New System.Drawing.Point(516, 44)
        Me.btnRestitution.Name = "btnRestitution"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnRestitution, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnRestitution, "")
        Me.btnRestitution.Size = New System.Drawing.Size(91, 23)
        Me.btnRestitution.TabIndex = 130
        Me.btnRestitution.Text = "Add Restitution"
        Me.btnRestitution.UseVisualStyleBackColor = True
        '
        'lblSentImpDate
        '
        Me.lblSentImpDate.AutoSize = True
        Me.lblSentImpDate.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSentImpDate.Location = New System.Drawing.Point(8, 25)
        Me.lblSentImpDate.Name = "lblSentImpDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSentImpDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentImpDate, "")
        Me.lblSentImpDate.Size = New System.Drawing.Size(73, 13)
        Me.lblSentImpDate.TabIndex = 29
        Me.lblSentImpDate.Text = "Imposed Date"
        '
        'pttSentenceStatus
        '
        Me.pttSentenceStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSentenceStatus.DisplayClassObject = Nothing
        Me.pttSentenceStatus.Location = New System.Drawing.Point(91, 83)
        Me.pttSentenceStatus.Name = "pttSentenceStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentenceStatus, "SentenceStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentenceStatus, "CaseCharge")
        Me.pttSentenceStatus.FENRIZADisplayClass = "G.Lookups"
        Me.pttSentenceStatus.FENRIZADisplayMember = "Code"
        Me.pttSentenceStatus.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSentenceStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSentenceStatus.FENRIZAFilter.Value = "SentenceStatus"
        Me.pttSentenceStatus.FENRIZAForceUpperCase = True
        Me.pttSentenceStatus.FENRIZAValueMember = "Code"
        Me.pttSentenceStatus.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentenceStatus.Size = New System.Drawing.Size(67, 20)
        Me.pttSentenceStatus.TabIndex = 2
        Me.pttSentenceStatus.Value = ""
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(8, 90)
        Me.lblStatus.Name = "lblStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, "")
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 33
        Me.lblStatus.Text = "Status"
        '
        'pttProbationType
        '
        Me.pttProbationType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProbationType.DisplayClassObject = Nothing
        Me.pttProbationType.Location = New System.Drawing.Point(275, 20)
        Me.pttProbationType.Name = "pttProbationType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProbationType, "ProbationTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProbationType, "CaseCharge")
        Me.pttProbationType.FENRIZADisplayClass = "G.Lookups"
        Me.pttProbationType.FENRIZADisplayMember = "Code"
        Me.pttProbationType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttProbationType.FENRIZAFilter.Field = "LookupGroup"
        Me.pttProbationType.FENRIZAFilter.Value = "ProbationType"
        Me.pttProbationType.FENRIZAValueMember = "Code"
        Me.pttProbationType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProbationType.Size = New System.Drawing.Size(30, 20)
        Me.pttProbationType.TabIndex = 7
        Me.pttProbationType.Value = ""
        '
        'lblSentEffDate
        '
        Me.lblSentEffDate.AutoSize = True
        Me.lblSentEffDate.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSentEffDate.Location = New System.Drawing.Point(8, 49)
        Me.lblSentEffDate.Name = "lblSentEffDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSentEffDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentEffDate, "")
        Me.lblSentEffDate.Size = New System.Drawing.Size(75, 13)
        Me.lblSentEffDate.TabIndex = 30
        Me.lblSentEffDate.Text = "Effective Date"
        '
        'lblProbation
        '
        Me.lblProbation.AutoSize = True
        Me.lblProbation.Location = New System.Drawing.Point(178, 24)
        Me.lblProbation.Name = "lblProbation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProbation, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProbation, "")
        Me.lblProbation.Size = New System.Drawing.Size(52, 13)
        Me.lblProbation.TabIndex = 35
        Me.lblProbation.Text = "Probation"
        '
        'lblConfinementMax
        '
        Me.lblConfinementMax.AutoSize = True
        Me.lblConfinementMax.Location = New System.Drawing.Point(178, 46)
        Me.lblConfinementMax.Name = "lblConfinementMax"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblConfinementMax, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblConfinementMax, "")
        Me.lblConfinementMax.Size = New System.Drawing.Size(94, 13)
        Me.lblConfinementMax.TabIndex = 36
        Me.lblConfinementMax.Text = "Confinement (max)"
        '
        'lblFineAmount
        '
        Me.lblFineAmount.AutoSize = True
        Me.lblFineAmount.Location = New System.Drawing.Point(513, 24)
        Me.lblFineAmount.Name = "lblFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFineAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFineAmount, "")
        Me.lblFineAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblFineAmount.TabIndex = 127
        Me.lblFineAmount.Text = "Fine Amount"
        '
        'lblSuspended
        '
        Me.lblSuspended.AutoSize = True
        Me.lblSuspended.Location = New System.Drawing.Point(178, 90)
        Me.lblSuspended.Name = "lblSuspended"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSuspended, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSuspended, "")
        Me.lblSuspended.Size = New System.Drawing.Size(61, 13)
        Me.lblSuspended.TabIndex = 37
        Me.lblSuspended.Text = "Suspended"
        '
        'txtFineAmount
        '
        Me.txtFineAmount.Location = New System.Drawing.Point(629, 21)
        Me.txtFineAmount.Name = "txtFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtFineAmount, "FineAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtFineAmount, "CaseCharge")
        Me.txtFineAmount.Size = New System.Drawing.Size(83, 20)
        Me.txtFineAmount.TabIndex = 33
        Me.txtFineAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCreditTimeServed
        '
        Me.lblCreditTimeServed.AutoSize = True
        Me.lblCreditTimeServed.Location = New System.Drawing.Point(178, 113)
        Me.lblCreditTimeServed.Name = "lblCreditTimeServed"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCreditTimeServed, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCreditTimeServed, "")
        Me.lblCreditTimeServed.Size = New System.Drawing.Size(97, 13)
        Me.lblCreditTimeServed.TabIndex = 38
        Me.lblCreditTimeServed.Text = "Credit Time Served"
        '
        'txtCreditTimeServedDays
        '
        Me.txtCreditTimeServedDays.Location = New System.Drawing.Point(445, 109)
        Me.txtCreditTimeServedDays.Name = "txtCreditTimeServedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedDays, "CreditTimeServedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedDays, "CaseCharge")
        Me.txtCreditTimeServedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedDays.TabIndex = 23
        Me.txtCreditTimeServedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDrugTerm
        '
        Me.lblDrugTerm.AutoSize = True
        Me.lblDrugTerm.Location = New System.Drawing.Point(178, 133)
        Me.lblDrugTerm.Name = "lblDrugTerm"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDrugTerm, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDrugTerm, "")
        Me.lblDrugTerm.Size = New System.Drawing.Size(57, 13)
        Me.lblDrugTerm.TabIndex = 39
        Me.lblDrugTerm.Text = "Drug Term"
        '
        'txtCreditTimeServedMonths
        '
        Me.txtCreditTimeServedMonths.Location = New System.Drawing.Point(388, 109)
        Me.txtCreditTimeServedMonths.Name = "txtCreditTimeServedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedMonths, "CreditTimeServedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedMonths, "CaseCharge")
        Me.txtCreditTimeServedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedMonths.TabIndex = 22
        Me.txtCreditTimeServedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCommunityControl
        '
        Me.lblCommunityControl.AutoSize = True
        Me.lblCommunityControl.Location = New System.Drawing.Point(178, 155)
        Me.lblCommunityControl.Name = "lblCommunityControl"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCommunityControl, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCommunityControl, "")
        Me.lblCommunityControl.Size = New System.Drawing.Size(94, 13)
        Me.lblCommunityControl.TabIndex = 40
        Me.lblCommunityControl.Text = "Community Control"
        '
        'txtCreditTimeServedYears
        '
        Me.txtCreditTimeServedYears.Location = New System.Drawing.Point(331, 109)
        Me.txtCreditTimeServedYears.Name = "txtCreditTimeServedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedYears, "CreditTimeServedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedYears, "CaseCharge")
        Me.txtCreditTimeServedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedYears.TabIndex = 21
        Me.txtCreditTimeServedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblConfinementMin
        '
        Me.lblConfinementMin.AutoSize = True
        Me.lblConfinementMin.Location = New System.Drawing.Point(178, 69)
        Me.lblConfinementMin.Name = "lblConfinementMin"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblConfinementMin, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblConfinementMin, "")
        Me.lblConfinementMin.Size = New System.Drawing.Size(94, 13)
        Me.lblConfinementMin.TabIndex = 68
        Me.lblConfinementMin.Text = "Confinement  (min)"
        '
        'pptConfinementType
        '
        Me.pptConfinementType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pptConfinementType.DisplayClassObject = Nothing
        Me.pptConfinementType.Location = New System.Drawing.Point(275, 44)
        Me.pptConfinementType.Name = "pptConfinementType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pptConfinementType, "ConfinementTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pptConfinementType, "CaseCharge")
        Me.pptConfinementType.FENRIZADisplayClass = "g.Lookups"
        Me.pptConfinementType.FENRIZADisplayMember = "Code"
        Me.pptConfinementType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pptConfinementType.FENRIZAFilter.Field = "LookupGroup"
        Me.pptConfinementType.FENRIZAFilter.Value = "ConfinementType"
        Me.pptConfinementType.FENRIZAValueMember = "Code"
        Me.pptConfinementType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pptConfinementType.Size = New System.Drawing.Size(31, 20)
        Me.pptConfinementType.TabIndex = 8
        Me.pptConfinementType.Value = ""
        '
        'lblDLSuspend
        '
        Me.lblDLSuspend.AutoSize = True
        Me.lblDLSuspend.Location = New System.Drawing.Point(8, 156)
        Me.lblDLSuspend.Name = "lblDLSuspend"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDLSuspend, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDLSuspend, "")
        Me.lblDLSuspend.Size = New System.Drawing.Size(79, 13)
        Me.lblDLSuspend.TabIndex = 69
        Me.lblDLSuspend.Text = "DL Suspension"
        '
        'pptCountyOfSupervision
        '
        Me.pptCountyOfSupervision.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pptCountyOfSupervision.DisplayClassObject = Nothing
        Me.pptCountyOfSupervision.Location = New System.Drawing.Point(629, 109)
        Me.pptCountyOfSupervision.Name = "pptCountyOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pptCountyOfSupervision, "CountyOfSupervision")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pptCountyOfSupervision, "CaseCharge")
        Me.pptCountyOfSupervision.FENRIZADisplayClass = "G.Counties"
        Me.pptCountyOfSupervision.FENRIZADisplayMember = "CountyName"
        Me.pptCountyOfSupervision.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pptCountyOfSupervision.FENRIZAFilter.Field = Nothing
        Me.pptCountyOfSupervision.FENRIZAFilter.Value = Nothing
        Me.pptCountyOfSupervision.FENRIZAValueMember = "CountyID"
        Me.pptCountyOfSupervision.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pptCountyOfSupervision.Size = New System.Drawing.Size(83, 20)
        Me.pptCountyOfSupervision.TabIndex = 36
        Me.pptCountyOfSupervision.Value = ""
        '
        'lblDLRestrict
        '
        Me.lblDLRestrict.AutoSize = True
        Me.lblDLRestrict.Location = New System.Drawing.Point(181, 176)
        Me.lblDLRestrict.Name = "lblDLRestrict"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDLRestrict, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDLRestrict, "")
        Me.lblDLRestrict.Size = New System.Drawing.Size(74, 13)
        Me.lblDLRestrict.TabIndex = 70
        Me.lblDLRestrict.Text = "DL Restriction"
        Me.lblDLRestrict.Visible = False
        '
        'pptDLActionID
        '
        Me.pptDLActionID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pptDLActionID.DisplayClassObject = Nothing
        Me.pptDLActionID.Location = New System.Drawing.Point(91, 152)
        Me.pptDLActionID.Name = "pptDLActionID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pptDLActionID, "DLActionCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pptDLActionID, "CaseCharge")
        Me.pptDLActionID.FENRIZADisplayClass = "G.Lookups"
        Me.pptDLActionID.FENRIZADisplayMember = "Code"
        Me.pptDLActionID.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pptDLActionID.FENRIZAFilter.Field = "LookupGroup"
        Me.pptDLActionID.FENRIZAFilter.Value = "DLAction"
        Me.pptDLActionID.FENRIZAValueMember = "Code"
        Me.pptDLActionID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pptDLActionID.Size = New System.Drawing.Size(32, 20)
        Me.pptDLActionID.TabIndex = 5
        Me.pptDLActionID.Value = ""
        '
        'lblCommunityServiceHours
        '
        Me.lblCommunityServiceHours.AutoSize = True
        Me.lblCommunityServiceHours.Location = New System.Drawing.Point(513, 156)
        Me.lblCommunityServiceHours.Name = "lblCommunityServiceHours"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCommunityServiceHours, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCommunityServiceHours, "")
        Me.lblCommunityServiceHours.Size = New System.Drawing.Size(128, 13)
        Me.lblCommunityServiceHours.TabIndex = 71
        Me.lblCommunityServiceHours.Text = "Community Service Hours"
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(454, 5)
        Me.lblDays.Name = "lblDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDays, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDays, "")
        Me.lblDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDays.TabIndex = 125
        Me.lblDays.Text = "Days"
        '
        'chkDLReExam
        '
        Me.chkDLReExam.AutoSize = True
        Me.chkDLReExam.Location = New System.Drawing.Point(91, 176)
        Me.chkDLReExam.Name = "chkDLReExam"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkDLReExam, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkDLReExam, "")
        Me.chkDLReExam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDLReExam.Size = New System.Drawing.Size(86, 17)
        Me.chkDLReExam.TabIndex = 6
        Me.chkDLReExam.Text = "DL Re-Exam"
        Me.chkDLReExam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDLReExam.UseVisualStyleBackColor = True
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(391, 5)
        Me.lblMonths.Name = "lblMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMonths, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMonths, "")
        Me.lblMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblMonths.TabIndex = 124
        Me.lblMonths.Text = "Months"
        '
        'chkGdlnsWaived
        '
        Me.chkGdlnsWaived.AutoSize = True
        Me.chkGdlnsWaived.Location = New System.Drawing.Point(91, 133)
        Me.chkGdlnsWaived.Name = "chkGdlnsWaived"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkGdlnsWaived, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkGdlnsWaived, "")
        Me.chkGdlnsWaived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGdlnsWaived.Size = New System.Drawing.Size(82, 17)
        Me.chkGdlnsWaived.TabIndex = 4
        Me.chkGdlnsWaived.Text = "Gdl Wavied"
        Me.chkGdlnsWaived.UseVisualStyleBackColor = True
        '
        'lblYears
        '
        Me.lblYears.AutoSize = True
        Me.lblYears.Location = New System.Drawing.Point(338, 5)
        Me.lblYears.Name = "lblYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblYears, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblYears, "")
        Me.lblYears.Size = New System.Drawing.Size(34, 13)
        Me.lblYears.TabIndex = 123
        Me.lblYears.Text = "Years"
        '
        'lblCountyOfSuper
        '
        Me.lblCountyOfSuper.AutoSize = True
        Me.lblCountyOfSuper.Location = New System.Drawing.Point(513, 111)
        Me.lblCountyOfSuper.Name = "lblCountyOfSuper"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCountyOfSuper, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCountyOfSuper, "")
        Me.lblCountyOfSuper.Size = New System.Drawing.Size(112, 13)
        Me.lblCountyOfSuper.TabIndex = 35
        Me.lblCountyOfSuper.Text = "County Of Super&vision"
        '
        'ptdSentenceImposedDate
        '
        Me.ptdSentenceImposedDate.Location = New System.Drawing.Point(91, 20)
        Me.ptdSentenceImposedDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdSentenceImposedDate.Name = "ptdSentenceImposedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceImposedDate, "SentenceImposedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceImposedDate, "CaseCharge")
        Me.ptdSentenceImposedDate.Size = New System.Drawing.Size(83, 21)
        Me.ptdSentenceImposedDate.TabIndex = 0
        '
        'lblCostOfSupervision
        '
        Me.lblCostOfSupervision.AutoSize = True
        Me.lblCostOfSupervision.Location = New System.Drawing.Point(513, 134)
        Me.lblCostOfSupervision.Name = "lblCostOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCostOfSupervision, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCostOfSupervision, "")
        Me.lblCostOfSupervision.Size = New System.Drawing.Size(100, 13)
        Me.lblCostOfSupervision.TabIndex = 77
        Me.lblCostOfSupervision.Text = "Cost Of Supervision"
        '
        'ptdSentenceEffectiveDate
        '
        Me.ptdSentenceEffectiveDate.Location = New System.Drawing.Point(91, 46)
        Me.ptdSentenceEffectiveDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdSentenceEffectiveDate.Name = "ptdSentenceEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceEffectiveDate, "SentenceEffectiveDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceEffectiveDate, "CaseCharge")
        Me.ptdSentenceEffectiveDate.Size = New System.Drawing.Size(83, 21)
        Me.ptdSentenceEffectiveDate.TabIndex = 1
        '
        'ugbSentenceProvisions
        '
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Appearance7.BackColorAlpha = CType(2, Infragistics.Win.Alpha)
        Me.ugbSentenceProvisions.Appearance = Appearance7
        Me.ugbSentenceProvisions.Controls.Add(Me.pttSentenceProvision5)
        Me.ugbSentenceProvisions.Controls.Add(Me.pttSentenceProvision4)
        Me.ugbSentenceProvisions.Controls.Add(Me.pttSentenceProvision3)
        Me.ugbSentenceProvisions.Controls.Add(Me.pttSentenceProvision2)
        Me.ugbSentenceProvisions.Controls.Add(Me.pttSentenceProvision1)
        Me.ugbSentenceProvisions.Controls.Add(Me.lblSPFifth)
        Me.ugbSentenceProvisions.Controls.Add(Me.lblSPFourth)
        Me.ugbSentenceProvisions.Controls.Add(Me.lblSPThird)
        Me.ugbSentenceProvisions.Controls.Add(Me.lblSPSecond)
        Me.ugbSentenceProvisions.Controls.Add(Me.lblSP1)
        Me.ugbSentenceProvisions.Location = New System.Drawing.Point(11, 197)
        Me.ugbSentenceProvisions.Name = "ugbSentenceProvisions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbSentenceProvisions, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbSentenceProvisions, "")
        Me.ugbSentenceProvisions.Size = New System.Drawing.Size(326, 93)
        Me.ugbSentenceProvisions.TabIndex = 38
        Me.ugbSentenceProvisions.Text = "Sentence Provisions"
        '
        'pttSentenceProvision5
        '
        Me.pttSentenceProvision5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSentenceProvision5.DisplayClassObject = Nothing
        Me.pttSentenceProvision5.Location = New System.Drawing.Point(217, 42)
        Me.pttSentenceProvision5.Name = "pttSentenceProvision5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentenceProvision5, "SentenceProvision5")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentenceProvision5, "CaseCharge")
        Me.pttSentenceProvision5.FENRIZADisplayClass = "G.Lookups"
        Me.pttSentenceProvision5.FENRIZADisplayMember = "Code"
        Me.pttSentenceProvision5.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSentenceProvision5.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSentenceProvision5.FENRIZAFilter.Value = "SentenceProvision"
        Me.pttSentenceProvision5.FENRIZAForceUpperCase = True
        Me.pttSentenceProvision5.FENRIZAValueMember = "Code"
        Me.pttSentenceProvision5.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentenceProvision5.Size = New System.Drawing.Size(50, 20)
        Me.pttSentenceProvision5.TabIndex = 4
        Me.pttSentenceProvision5.Value = ""
        '
        'pttSentenceProvision4
        '
        Me.pttSentenceProvision4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSentenceProvision4.DisplayClassObject = Nothing
        Me.pttSentenceProvision4.Location = New System.Drawing.Point(217, 19)
        Me.pttSentenceProvision4.Name = "pttSentenceProvision4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentenceProvision4, "SentenceProvision4")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentenceProvision4, "CaseCharge")
        Me.pttSentenceProvision4.FENRIZADisplayClass = "G.Lookups"
        Me.pttSentenceProvision4.FENRIZADisplayMember = "Code"
        Me.pttSentenceProvision4.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSentenceProvision4.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSentenceProvision4.FENRIZAFilter.Value = "SentenceProvision"
        Me.pttSentenceProvision4.FENRIZAForceUpperCase = True
        Me.pttSentenceProvision4.FENRIZAValueMember = "Code"
        Me.pttSentenceProvision4.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentenceProvision4.Size = New System.Drawing.Size(50, 20)
        Me.pttSentenceProvision4.TabIndex = 3
        Me.pttSentenceProvision4.Value = ""
        '
        'pttSentenceProvision3
        '
        Me.pttSentenceProvision3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSentenceProvision3.DisplayClassObject = Nothing
        Me.pttSentenceProvision3.Location = New System.Drawing.Point(63, 65)
        Me.pttSentenceProvision3.Name = "pttSentenceProvision3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentenceProvision3, "SentenceProvision3")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentenceProvision3, "CaseCharge")
        Me.pttSentenceProvision3.FENRIZADisplayClass = "G.Lookups"
        Me.pttSentenceProvision3.FENRIZADisplayMember = "Code"
        Me.pttSentenceProvision3.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSentenceProvision3.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSentenceProvision3.FENRIZAFilter.Value = "SentenceProvision"
        Me.pttSentenceProvision3.FENRIZAForceUpperCase = True
        Me.pttSentenceProvision3.FENRIZAValueMember = "Code"
        Me.pttSentenceProvision3.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentenceProvision3.Size = New System.Drawing.Size(50, 20)
        Me.pttSentenceProvision3.TabIndex = 2
        Me.pttSentenceProvision3.Value = ""
        '
        'pttSentenceProvision2
        '
        Me.pttSentenceProvision2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSentenceProvision2.DisplayClassObject = Nothing
        Me.pttSentenceProvision2.Location = New System.Drawing.Point(63, 42)
        Me.pttSentenceProvision2.Name = "pttSentenceProvision2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentenceProvision2, "SentenceProvision2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentenceProvision2, "CaseCharge")
        Me.pttSentenceProvision2.FENRIZADisplayClass = "G.Lookups"
        Me.pttSentenceProvision2.FENRIZADisplayMember = "Code"
        Me.pttSentenceProvision2.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSentenceProvision2.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSentenceProvision2.FENRIZAFilter.Value = "SentenceProvision"
        Me.pttSentenceProvision2.FENRIZAForceUpperCase = True
        Me.pttSentenceProvision2.FENRIZAValueMember = "Code"
        Me.pttSentenceProvision2.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentenceProvision2.Size = New System.Drawing.Size(50, 20)
        Me.pttSentenceProvision2.TabIndex = 1
        Me.pttSentenceProvision2.Value = ""
        '
        'pttSentenceProvision1
        '
        Me.pttSentenceProvision1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSentenceProvision1.DisplayClassObject = Nothing
        Me.pttSentenceProvision1.Location = New System.Drawing.Point(63, 19)
        Me.pttSentenceProvision1.Name = "pttSentenceProvision1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentenceProvision1, "SentenceProvision1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentenceProvision1, "CaseCharge")
        Me.pttSentenceProvision1.FENRIZADisplayClass = "G.Lookups"
        Me.pttSentenceProvision1.FENRIZADisplayMember = "Code"
        Me.pttSentenceProvision1.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSentenceProvision1.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSentenceProvision1.FENRIZAFilter.Value = "SentenceProvision"
        Me.pttSentenceProvision1.FENRIZAForceUpperCase = True
        Me.pttSentenceProvision1.FENRIZAValueMember = "Code"
        Me.pttSentenceProvision1.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentenceProvision1.Size = New System.Drawing.Size(50, 20)
        Me.pttSentenceProvision1.TabIndex = 0
        Me.pttSentenceProvision1.Value = ""
        '
        'lblSPFifth
        '
        Me.lblSPFifth.AutoSize = True
        Me.lblSPFifth.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSPFifth.Location = New System.Drawing.Point(168, 45)
        Me.lblSPFifth.Name = "lblSPFifth"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSPFifth, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSPFifth, "")
        Me.lblSPFifth.Size = New System.Drawing.Size(27, 13)
        Me.lblSPFifth.TabIndex = 9
        Me.lblSPFifth.Text = "Fifth"
        '
        'lblSPFourth
        '
        Me.lblSPFourth.AutoSize = True
        Me.lblSPFourth.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSPFourth.Location = New System.Drawing.Point(168, 22)
        Me.lblSPFourth.Name = "lblSPFourth"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSPFourth, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSPFourth, "")
        Me.lblSPFourth.Size = New System.Drawing.Size(37, 13)
        Me.lblSPFourth.TabIndex = 8
        Me.lblSPFourth.Text = "Fourth"
        '
        'lblSPThird
        '
        Me.lblSPThird.AutoSize = True
        Me.lblSPThird.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSPThird.Location = New System.Drawing.Point(13, 70)
        Me.lblSPThird.Name = "lblSPThird"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSPThird, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSPThird, "")
        Me.lblSPThird.Size = New System.Drawing.Size(31, 13)
        Me.lblSPThird.TabIndex = 7
        Me.lblSPThird.Text = "Third"
        '
        'lblSPSecond
        '
        Me.lblSPSecond.AutoSize = True
        Me.lblSPSecond.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSPSecond.Location = New System.Drawing.Point(13, 45)
        Me.lblSPSecond.Name = "lblSPSecond"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSPSecond, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSPSecond, "")
        Me.lblSPSecond.Size = New System.Drawing.Size(44, 13)
        Me.lblSPSecond.TabIndex = 6
        Me.lblSPSecond.Text = "Second"
        '
        'lblSP1
        '
        Me.lblSP1.AutoSize = True
        Me.lblSP1.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSP1.Location = New System.Drawing.Point(13, 22)
        Me.lblSP1.Name = "lblSP1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSP1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSP1, "")
        Me.lblSP1.Size = New System.Drawing.Size(26, 13)
        Me.lblSP1.TabIndex = 1
        Me.lblSP1.Text = "First"
        '
        'txtCostOfSupervisionRate
        '
        Me.txtCostOfSupervisionRate.Location = New System.Drawing.Point(629, 131)
        Me.txtCostOfSupervisionRate.Name = "txtCostOfSupervisionRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCostOfSupervisionRate, "CostOfSupervisionRate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCostOfSupervisionRate, "CaseCharge")
        Me.txtCostOfSupervisionRate.Size = New System.Drawing.Size(83, 20)
        Me.txtCostOfSupervisionRate.TabIndex = 37
        Me.txtCostOfSupervisionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ugbSpecialSentenceProvisions
        '
        Appearance8.BackColor = System.Drawing.Color.AliceBlue
        Appearance8.BackColorAlpha = CType(2, Infragistics.Win.Alpha)
        Me.ugbSpecialSentenceProvisions.Appearance = Appearance8
        Appearance6.BackColor = System.Drawing.Color.AliceBlue
        Appearance6.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugbSpecialSentenceProvisions.ContentAreaAppearance = Appearance6
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision7)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision6)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision5)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision4)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision3)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision2)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.pttSpecialSentenceProvision1)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPSeventh)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPSixth)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPFifth)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPFourth)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPThird)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPSecond)
        Me.ugbSpecialSentenceProvisions.Controls.Add(Me.lblSSPFirst)
        Me.ugbSpecialSentenceProvisions.Location = New System.Drawing.Point(343, 197)
        Me.ugbSpecialSentenceProvisions.Name = "ugbSpecialSentenceProvisions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbSpecialSentenceProvisions, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbSpecialSentenceProvisions, "")
        Me.ugbSpecialSentenceProvisions.Size = New System.Drawing.Size(350, 93)
        Me.ugbSpecialSentenceProvisions.TabIndex = 39
        Me.ugbSpecialSentenceProvisions.Text = "Special Sentence Provisions"
        '
        'pttSpecialSentenceProvision7
        '
        Me.pttSpecialSentenceProvision7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision7.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision7.Location = New System.Drawing.Point(264, 19)
        Me.pttSpecialSentenceProvision7.Name = "pttSpecialSentenceProvision7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision7, "SpecialSentenceProvision7")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision7, "CaseCharge")
        Me.pttSpecialSentenceProvision7.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision7.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision7.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision7.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision7.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision7.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision7.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision7.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision7.Size = New System.Drawing.Size(37, 20)
        Me.pttSpecialSentenceProvision7.TabIndex = 7
        Me.pttSpecialSentenceProvision7.Value = ""
        '
        'pttSpecialSentenceProvision6
        '
        Me.pttSpecialSentenceProvision6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision6.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision6.Location = New System.Drawing.Point(159, 65)
        Me.pttSpecialSentenceProvision6.Name = "pttSpecialSentenceProvision6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision6, "SpecialSentenceProvision6")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision6, "CaseCharge")
        Me.pttSpecialSentenceProvision6.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision6.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision6.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision6.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision6.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision6.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision6.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision6.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision6.Size = New System.Drawing.Size(35, 20)
        Me.pttSpecialSentenceProvision6.TabIndex = 6
        Me.pttSpecialSentenceProvision6.Value = ""
        '
        'pttSpecialSentenceProvision5
        '
        Me.pttSpecialSentenceProvision5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision5.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision5.Location = New System.Drawing.Point(159, 42)
        Me.pttSpecialSentenceProvision5.Name = "pttSpecialSentenceProvision5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision5, "SpecialSentenceProvision5")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision5, "CaseCharge")
        Me.pttSpecialSentenceProvision5.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision5.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision5.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision5.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision5.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision5.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision5.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision5.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision5.Size = New System.Drawing.Size(35, 20)
        Me.pttSpecialSentenceProvision5.TabIndex = 5
        Me.pttSpecialSentenceProvision5.Value = ""
        '
        'pttSpecialSentenceProvision4
        '
        Me.pttSpecialSentenceProvision4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision4.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision4.Location = New System.Drawing.Point(159, 19)
        Me.pttSpecialSentenceProvision4.Name = "pttSpecialSentenceProvision4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision4, "SpecialSentenceProvision4")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision4, "CaseCharge")
        Me.pttSpecialSentenceProvision4.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision4.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision4.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision4.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision4.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision4.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision4.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision4.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision4.Size = New System.Drawing.Size(35, 20)
        Me.pttSpecialSentenceProvision4.TabIndex = 4
        Me.pttSpecialSentenceProvision4.Value = ""
        '
        'pttSpecialSentenceProvision3
        '
        Me.pttSpecialSentenceProvision3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision3.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision3.Location = New System.Drawing.Point(56, 65)
        Me.pttSpecialSentenceProvision3.Name = "pttSpecialSentenceProvision3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision3, "SpecialSentenceProvision3")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision3, "CaseCharge")
        Me.pttSpecialSentenceProvision3.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision3.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision3.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision3.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision3.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision3.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision3.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision3.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision3.Size = New System.Drawing.Size(40, 20)
        Me.pttSpecialSentenceProvision3.TabIndex = 3
        Me.pttSpecialSentenceProvision3.Value = ""
        '
        'pttSpecialSentenceProvision2
        '
        Me.pttSpecialSentenceProvision2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision2.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision2.Location = New System.Drawing.Point(56, 42)
        Me.pttSpecialSentenceProvision2.Name = "pttSpecialSentenceProvision2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision2, "SpecialSentenceProvision2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision2, "CaseCharge")
        Me.pttSpecialSentenceProvision2.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision2.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision2.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision2.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision2.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision2.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision2.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision2.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision2.Size = New System.Drawing.Size(40, 20)
        Me.pttSpecialSentenceProvision2.TabIndex = 2
        Me.pttSpecialSentenceProvision2.Value = ""
        '
        'pttSpecialSentenceProvision1
        '
        Me.pttSpecialSentenceProvision1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttSpecialSentenceProvision1.DisplayClassObject = Nothing
        Me.pttSpecialSentenceProvision1.Location = New System.Drawing.Point(56, 19)
        Me.pttSpecialSentenceProvision1.Name = "pttSpecialSentenceProvision1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSpecialSentenceProvision1, "SpecialSentenceProvision1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSpecialSentenceProvision1, "CaseCharge")
        Me.pttSpecialSentenceProvision1.FENRIZADisplayClass = "G.Lookups"
        Me.pttSpecialSentenceProvision1.FENRIZADisplayMember = "Code"
        Me.pttSpecialSentenceProvision1.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cEquals
        Me.pttSpecialSentenceProvision1.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSpecialSentenceProvision1.FENRIZAFilter.Value = "SpecialSentenceProvision"
        Me.pttSpecialSentenceProvision1.FENRIZAForceUpperCase = True
        Me.pttSpecialSentenceProvision1.FENRIZAValueMember = "Code"
        Me.pttSpecialSentenceProvision1.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSpecialSentenceProvision1.Size = New System.Drawing.Size(40, 20)
        Me.pttSpecialSentenceProvision1.TabIndex = 1
        Me.pttSpecialSentenceProvision1.Value = ""
        '
        'lblSSPSeventh
        '
        Me.lblSSPSeventh.AutoSize = True
        Me.lblSSPSeventh.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPSeventh.Location = New System.Drawing.Point(216, 22)
        Me.lblSSPSeventh.Name = "lblSSPSeventh"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPSeventh, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPSeventh, "")
        Me.lblSSPSeventh.Size = New System.Drawing.Size(47, 13)
        Me.lblSSPSeventh.TabIndex = 13
        Me.lblSSPSeventh.Text = "Seventh"
        '
        'lblSSPSixth
        '
        Me.lblSSPSixth.AutoSize = True
        Me.lblSSPSixth.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPSixth.Location = New System.Drawing.Point(116, 70)
        Me.lblSSPSixth.Name = "lblSSPSixth"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPSixth, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPSixth, "")
        Me.lblSSPSixth.Size = New System.Drawing.Size(30, 13)
        Me.lblSSPSixth.TabIndex = 12
        Me.lblSSPSixth.Text = "Sixth"
        '
        'lblSSPFifth
        '
        Me.lblSSPFifth.AutoSize = True
        Me.lblSSPFifth.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPFifth.Location = New System.Drawing.Point(116, 45)
        Me.lblSSPFifth.Name = "lblSSPFifth"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPFifth, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPFifth, "")
        Me.lblSSPFifth.Size = New System.Drawing.Size(27, 13)
        Me.lblSSPFifth.TabIndex = 11
        Me.lblSSPFifth.Text = "Fifth"
        '
        'lblSSPFourth
        '
        Me.lblSSPFourth.AutoSize = True
        Me.lblSSPFourth.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPFourth.Location = New System.Drawing.Point(116, 22)
        Me.lblSSPFourth.Name = "lblSSPFourth"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPFourth, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPFourth, "")
        Me.lblSSPFourth.Size = New System.Drawing.Size(37, 13)
        Me.lblSSPFourth.TabIndex = 10
        Me.lblSSPFourth.Text = "Fourth"
        '
        'lblSSPThird
        '
        Me.lblSSPThird.AutoSize = True
        Me.lblSSPThird.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPThird.Location = New System.Drawing.Point(6, 68)
        Me.lblSSPThird.Name = "lblSSPThird"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPThird, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPThird, "")
        Me.lblSSPThird.Size = New System.Drawing.Size(31, 13)
        Me.lblSSPThird.TabIndex = 9
        Me.lblSSPThird.Text = "Third"
        '
        'lblSSPSecond
        '
        Me.lblSSPSecond.AutoSize = True
        Me.lblSSPSecond.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPSecond.Location = New System.Drawing.Point(6, 45)
        Me.lblSSPSecond.Name = "lblSSPSecond"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPSecond, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPSecond, "")
        Me.lblSSPSecond.Size = New System.Drawing.Size(44, 13)
        Me.lblSSPSecond.TabIndex = 8
        Me.lblSSPSecond.Text = "Second"
        '
        'lblSSPFirst
        '
        Me.lblSSPFirst.AutoSize = True
        Me.lblSSPFirst.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSSPFirst.Location = New System.Drawing.Point(6, 22)
        Me.lblSSPFirst.Name = "lblSSPFirst"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSSPFirst, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSSPFirst, "")
        Me.lblSSPFirst.Size = New System.Drawing.Size(26, 13)
        Me.lblSSPFirst.TabIndex = 7
        Me.lblSSPFirst.Text = "First"
        '
        'txtMinConfinementDays
        '
        Me.txtMinConfinementDays.Location = New System.Drawing.Point(445, 65)
        Me.txtMinConfinementDays.Name = "txtMinConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMinConfinementDays, "MinConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMinConfinementDays, "CaseCharge")
        Me.txtMinConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtMinConfinementDays.TabIndex = 17
        Me.txtMinConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJurisRet
        '
        Me.lblJurisRet.AutoSize = True
        Me.lblJurisRet.Location = New System.Drawing.Point(8, 113)
        Me.lblJurisRet.Name = "lblJurisRet"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJurisRet, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJurisRet, "")
        Me.lblJurisRet.Size = New System.Drawing.Size(79, 13)
        Me.lblJurisRet.TabIndex = 82
        Me.lblJurisRet.Text = "Jurisdiction Ret"
        '
        'txtMinConfinementMonths
        '
        Me.txtMinConfinementMonths.Location = New System.Drawing.Point(388, 65)
        Me.txtMinConfinementMonths.Name = "txtMinConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMinConfinementMonths, "MinConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMinConfinementMonths, "CaseCharge")
        Me.txtMinConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtMinConfinementMonths.TabIndex = 16
        Me.txtMinConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityServiceHours
        '
        Me.txtCommunityServiceHours.Location = New System.Drawing.Point(644, 153)
        Me.txtCommunityServiceHours.Name = "txtCommunityServiceHours"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityServiceHours, "CommunityServiceHours")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityServiceHours, "CaseCharge")
        Me.txtCommunityServiceHours.Size = New System.Drawing.Size(68, 20)
        Me.txtCommunityServiceHours.TabIndex = 38
        Me.txtCommunityServiceHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinConfinementYears
        '
        Me.txtMinConfinementYears.Location = New System.Drawing.Point(331, 65)
        Me.txtMinConfinementYears.Name = "txtMinConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMinConfinementYears, "MinConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMinConfinementYears, "CaseCharge")
        Me.txtMinConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtMinConfinementYears.TabIndex = 15
        Me.txtMinConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtJurisdictionRetained
        '
        Me.txtJurisdictionRetained.Location = New System.Drawing.Point(91, 109)
        Me.txtJurisdictionRetained.Name = "txtJurisdictionRetained"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtJurisdictionRetained, "JurisdictionRetained")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtJurisdictionRetained, "CaseCharge")
        Me.txtJurisdictionRetained.Size = New System.Drawing.Size(67, 20)
        Me.txtJurisdictionRetained.TabIndex = 3
        Me.txtJurisdictionRetained.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedDays
        '
        Me.txtLicenseSuspendedDays.Location = New System.Drawing.Point(445, 175)
        Me.txtLicenseSuspendedDays.Name = "txtLicenseSuspendedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedDays, "LicenseSuspendedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedDays, "CaseCharge")
        Me.txtLicenseSuspendedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedDays.TabIndex = 32
        Me.txtLicenseSuspendedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthYears
        '
        Me.txtProbationLengthYears.Location = New System.Drawing.Point(331, 21)
        Me.txtProbationLengthYears.Name = "txtProbationLengthYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthYears, "ProbationLengthYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthYears, "CaseCharge")
        Me.txtProbationLengthYears.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthYears.TabIndex = 9
        Me.txtProbationLengthYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedMonths
        '
        Me.txtLicenseSuspendedMonths.Location = New System.Drawing.Point(388, 175)
        Me.txtLicenseSuspendedMonths.Name = "txtLicenseSuspendedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedMonths, "LicenseSuspendedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedMonths, "CaseCharge")
        Me.txtLicenseSuspendedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedMonths.TabIndex = 31
        Me.txtLicenseSuspendedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthMonths
        '
        Me.txtProbationLengthMonths.Location = New System.Drawing.Point(388, 21)
        Me.txtProbationLengthMonths.Name = "txtProbationLengthMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthMonths, "ProbationLengthMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthMonths, "CaseCharge")
        Me.txtProbationLengthMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthMonths.TabIndex = 10
        Me.txtProbationLengthMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedYears
        '
        Me.txtLicenseSuspendedYears.Location = New System.Drawing.Point(331, 175)
        Me.txtLicenseSuspendedYears.Name = "txtLicenseSuspendedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedYears, "LicenseSuspendedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedYears, "CaseCharge")
        Me.txtLicenseSuspendedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedYears.TabIndex = 30
        Me.txtLicenseSuspendedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthDays
        '
        Me.txtProbationLengthDays.Location = New System.Drawing.Point(445, 21)
        Me.txtProbationLengthDays.Name = "txtProbationLengthDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthDays, "ProbationLengthDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthDays, "CaseCharge")
        Me.txtProbationLengthDays.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthDays.TabIndex = 11
        Me.txtProbationLengthDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityControlDays
        '
        Me.txtCommunityControlDays.Location = New System.Drawing.Point(445, 153)
        Me.txtCommunityControlDays.Name = "txtCommunityControlDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityControlDays, "CommunityControlDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityControlDays, "CaseCharge")
        Me.txtCommunityControlDays.Size = New System.Drawing.Size(51, 20)
        Me.txtCommunityControlDays.TabIndex = 29
        Me.txtCommunityControlDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementYears
        '
        Me.txtMaxConfinementYears.Location = New System.Drawing.Point(331, 43)
        Me.txtMaxConfinementYears.Name = "txtMaxConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementYears, "MaxConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementYears, "CaseCharge")
        Me.txtMaxConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementYears.TabIndex = 12
        Me.txtMaxConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityControlMonths
        '
        Me.txtCommunityControlMonths.Location = New System.Drawing.Point(388, 153)
        Me.txtCommunityControlMonths.Name = "txtCommunityControlMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityControlMonths, "CommunityControlMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityControlMonths, "CaseCharge")
        Me.txtCommunityControlMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtCommunityControlMonths.TabIndex = 28
        Me.txtCommunityControlMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementMonths
        '
        Me.txtMaxConfinementMonths.Location = New System.Drawing.Point(388, 43)
        Me.txtMaxConfinementMonths.Name = "txtMaxConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementMonths, "MaxConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementMonths, "CaseCharge")
        Me.txtMaxConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementMonths.TabIndex = 13
        Me.txtMaxConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityControlYears
        '
        Me.txtCommunityControlYears.Location = New System.Drawing.Point(331, 153)
        Me.txtCommunityControlYears.Name = "txtCommunityControlYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityControlYears, "CommunityControlYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityControlYears, "CaseCharge")
        Me.txtCommunityControlYears.Size = New System.Drawing.Size(51, 20)
        Me.txtCommunityControlYears.TabIndex = 27
        Me.txtCommunityControlYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementDays
        '
        Me.txtMaxConfinementDays.Location = New System.Drawing.Point(445, 43)
        Me.txtMaxConfinementDays.Name = "txtMaxConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementDays, "MaxConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementDays, "CaseCharge")
        Me.txtMaxConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementDays.TabIndex = 14
        Me.txtMaxConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDrugTraffickingTermDays
        '
        Me.txtDrugTraffickingTermDays.Location = New System.Drawing.Point(445, 131)
        Me.txtDrugTraffickingTermDays.Name = "txtDrugTraffickingTermDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDrugTraffickingTermDays, "DrugTraffickingTermDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDrugTraffickingTermDays, "CaseCharge")
        Me.txtDrugTraffickingTermDays.Size = New System.Drawing.Size(51, 20)
        Me.txtDrugTraffickingTermDays.TabIndex = 26
        Me.txtDrugTraffickingTermDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuspendConfinementYears
        '
        Me.txtSuspendConfinementYears.Location = New System.Drawing.Point(331, 87)
        Me.txtSuspendConfinementYears.Name = "txtSuspendConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSuspendConfinementYears, "SuspendConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSuspendConfinementYears, "CaseCharge")
        Me.txtSuspendConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtSuspendConfinementYears.TabIndex = 18
        Me.txtSuspendConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDrugTraffickingTermMonths
        '
        Me.txtDrugTraffickingTermMonths.Location = New System.Drawing.Point(388, 131)
        Me.txtDrugTraffickingTermMonths.Name = "txtDrugTraffickingTermMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDrugTraffickingTermMonths, "DrugTraffickingTermMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDrugTraffickingTermMonths, "CaseCharge")
        Me.txtDrugTraffickingTermMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtDrugTraffickingTermMonths.TabIndex = 25
        Me.txtDrugTraffickingTermMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuspendConfinementMonths
        '
        Me.txtSuspendConfinementMonths.Location = New System.Drawing.Point(388, 87)
        Me.txtSuspendConfinementMonths.Name = "txtSuspendConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSuspendConfinementMonths, "SuspendConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSuspendConfinementMonths, "CaseCharge")
        Me.txtSuspendConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtSuspendConfinementMonths.TabIndex = 19
        Me.txtSuspendConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDrugTraffickingTermYears
        '
        Me.txtDrugTraffickingTermYears.Location = New System.Drawing.Point(331, 131)
        Me.txtDrugTraffickingTermYears.Name = "txtDrugTraffickingTermYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDrugTraffickingTermYears, "DrugTraffickingTermYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDrugTraffickingTermYears, "CaseCharge")
        Me.txtDrugTraffickingTermYears.Size = New System.Drawing.Size(51, 20)
        Me.txtDrugTraffickingTermYears.TabIndex = 24
        Me.txtDrugTraffickingTermYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuspendConfinementDays
        '
        Me.txtSuspendConfinementDays.Location = New System.Drawing.Point(445, 87)
        Me.txtSuspendConfinementDays.Name = "txtSuspendConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSuspendConfinementDays, "SuspendConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSuspendConfinementDays, "CaseCharge")
        Me.txtSuspendConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtSuspendConfinementDays.TabIndex = 20
        Me.txtSuspendConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucCaseCharge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClassType = GetType(FENRIZA.Court.Business.cCaseCharge)
        Me.Controls.Add(Me.pnlSentencing)
        Me.Controls.Add(Me.ugbSentencing)
        Me.Controls.Add(Me.pnlCourtPhase)
        Me.Controls.Add(Me.ugCourtPhase)
        Me.Controls.Add(Me.pnlProsecutorPhase)
        Me.Controls.Add(Me.ugProsecutorPhase)
        Me.Controls.Add(Me.pnlInitialPhase)
        Me.Controls.Add(Me.ugInitialPhase)
        Me.Name = "ucCaseCharge"
        Me.Size = New System.Drawing.Size(727, 812)
        Me.pnlInitialPhase.ResumeLayout(False)
        Me.pnlInitialPhase.PerformLayout()
        CType(Me.ugInitialChargeQualifiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugInitialChargeQualifiers.ResumeLayout(False)
        Me.ugInitialChargeQualifiers.PerformLayout()
        CType(Me.ugInitialPhase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugInitialPhase.ResumeLayout(False)
        Me.ugInitialPhase.PerformLayout()
        CType(Me.ugProsecutorPhase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugProsecutorPhase.ResumeLayout(False)
        Me.ugProsecutorPhase.PerformLayout()
        Me.pnlProsecutorPhase.ResumeLayout(False)
        Me.pnlProsecutorPhase.PerformLayout()
        CType(Me.ugProsecutorChargeQualifiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugProsecutorChargeQualifiers.ResumeLayout(False)
        Me.ugProsecutorChargeQualifiers.PerformLayout()
        CType(Me.ugCourtPhase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugCourtPhase.ResumeLayout(False)
        Me.ugCourtPhase.PerformLayout()
        Me.pnlCourtPhase.ResumeLayout(False)
        Me.pnlCourtPhase.PerformLayout()
        CType(Me.ugCourtChargeQualifiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugCourtChargeQualifiers.ResumeLayout(False)
        Me.ugCourtChargeQualifiers.PerformLayout()
        CType(Me.ugbSentencing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSentencing.ResumeLayout(False)
        Me.pnlSentencing.PerformLayout()
        CType(Me.ugbSentenceProvisions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSentenceProvisions.ResumeLayout(False)
        Me.ugbSentenceProvisions.PerformLayout()
        CType(Me.ugbSpecialSentenceProvisions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSpecialSentenceProvisions.ResumeLayout(False)
        Me.ugbSpecialSentenceProvisions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
