Partial Class ucCriminalSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ISentencing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.UltraGroupBox11 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cdbProbationEndDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblProbationEndDate = New System.Windows.Forms.Label()
        Me.cdbProbationStartDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblProbationStartDate = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ptdSentenceImposedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptdSentenceEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboChargeCount = New System.Windows.Forms.ComboBox()
        Me.luSentenceStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSentenceStatusCaseNumber = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LengthGroupBox = New System.Windows.Forms.GroupBox()
        Me.picJail = New System.Windows.Forms.PictureBox()
        Me.picProbation = New System.Windows.Forms.PictureBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.luDLActionCode = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luConfinementType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lu = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.btnDLRestriction = New System.Windows.Forms.Button()
        Me.btnDLSuspension = New System.Windows.Forms.Button()
        Me.btnCommunityControl = New System.Windows.Forms.Button()
        Me.btnDrugTerm = New System.Windows.Forms.Button()
        Me.btnCreditTimeServed = New System.Windows.Forms.Button()
        Me.btnSuspended = New System.Windows.Forms.Button()
        Me.btnConfinementMin = New System.Windows.Forms.Button()
        Me.btnConfinementMax = New System.Windows.Forms.Button()
        Me.btnProbation = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboProbationCode = New System.Windows.Forms.ComboBox()
        Me.cboCreditTimeServedCode = New System.Windows.Forms.ComboBox()
        Me.cboLicenseRestrictedCode = New System.Windows.Forms.ComboBox()
        Me.cboLicenseSuspendedCode = New System.Windows.Forms.ComboBox()
        Me.cboMinConfinementCode = New System.Windows.Forms.ComboBox()
        Me.cboMaxConfinementCode = New System.Windows.Forms.ComboBox()
        Me.txtLicenseRestrictedDays = New System.Windows.Forms.TextBox()
        Me.txtLicenseRestrictedMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseRestrictedYears = New System.Windows.Forms.TextBox()
        Me.txtCreditTimeServedDays = New System.Windows.Forms.TextBox()
        Me.txtCreditTimeServedMonths = New System.Windows.Forms.TextBox()
        Me.txtCreditTimeServedYears = New System.Windows.Forms.TextBox()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.txtMinConfinementDays = New System.Windows.Forms.TextBox()
        Me.txtMinConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtMinConfinementYears = New System.Windows.Forms.TextBox()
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
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.UltraGroupBox12 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.UltraGroupBox10 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkLicenseReceivedByCourt = New System.Windows.Forms.CheckBox()
        Me.chkDLReExam = New System.Windows.Forms.CheckBox()
        Me.chkGdlnsWaived = New System.Windows.Forms.CheckBox()
        Me.lblSentencingJudge = New System.Windows.Forms.Label()
        Me.ptlJudgeName = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttSentencingJudgeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.CourtCostFinesUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtRestitutionAmountSentencing = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotalCCFine = New System.Windows.Forms.TextBox()
        Me.lblTotalAmt = New System.Windows.Forms.Label()
        Me.txtCourtCostAmount = New System.Windows.Forms.TextBox()
        Me.lblCCAmt = New System.Windows.Forms.Label()
        Me.txtFineAmount = New System.Windows.Forms.TextBox()
        Me.lblFineAmount = New System.Windows.Forms.Label()
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pptCountyOfSupervision = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblCommunityServiceHours = New System.Windows.Forms.Label()
        Me.lblCountyOfSuper = New System.Windows.Forms.Label()
        Me.lblCostOfSupervision = New System.Windows.Forms.Label()
        Me.txtCostOfSupervisionRate = New System.Windows.Forms.TextBox()
        Me.txtCommunityServiceHours = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnSpecialProvisionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstSpecialProvisions = New System.Windows.Forms.ListBox()
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnProvisionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstProvisions = New System.Windows.Forms.ListBox()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnProbationConditionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstProbationConditions = New System.Windows.Forms.ListBox()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        Me.LengthGroupBox.SuspendLayout()
        CType(Me.picJail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProbation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox12.SuspendLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox10.SuspendLayout()
        CType(Me.CourtCostFinesUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CourtCostFinesUltraGroupBox.SuspendLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.btnSpecialProvisionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.btnProvisionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.btnProbationConditionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'UltraGroupBox11
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox11.Appearance = Appearance1
        Me.UltraGroupBox11.Controls.Add(Me.cdbProbationEndDate)
        Me.UltraGroupBox11.Controls.Add(Me.lblProbationEndDate)
        Me.UltraGroupBox11.Controls.Add(Me.cdbProbationStartDate)
        Me.UltraGroupBox11.Controls.Add(Me.lblProbationStartDate)
        Me.UltraGroupBox11.Controls.Add(Me.Label19)
        Me.UltraGroupBox11.Controls.Add(Me.ptdSentenceImposedDate)
        Me.UltraGroupBox11.Controls.Add(Me.ptdSentenceEffectiveDate)
        Me.UltraGroupBox11.Controls.Add(Me.Label22)
        Me.UltraGroupBox11.Location = New System.Drawing.Point(246, 3)
        Me.UltraGroupBox11.Name = "UltraGroupBox11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox11, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox11, "")
        Me.UltraGroupBox11.Size = New System.Drawing.Size(203, 126)
        Me.UltraGroupBox11.TabIndex = 1
        Me.UltraGroupBox11.Text = "Dates"
        Me.UltraGroupBox11.UseMnemonic = False
        '
        'cdbProbationEndDate
        '
        Me.cdbProbationEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbProbationEndDate.IsInFrmScanBatch = False
        Me.cdbProbationEndDate.Location = New System.Drawing.Point(87, 97)
        Me.cdbProbationEndDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.cdbProbationEndDate.MinDate = New Date(CType(0, Long))
        Me.cdbProbationEndDate.Name = "cdbProbationEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbProbationEndDate, "ProbationEndDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbProbationEndDate, "ClassObject")
        Me.cdbProbationEndDate.Size = New System.Drawing.Size(110, 21)
        Me.cdbProbationEndDate.TabIndex = 43
        Me.cdbProbationEndDate.Value = New Date(CType(0, Long))
        '
        'lblProbationEndDate
        '
        Me.lblProbationEndDate.AutoSize = True
        Me.lblProbationEndDate.BackColor = System.Drawing.Color.Transparent
        Me.lblProbationEndDate.Location = New System.Drawing.Point(7, 101)
        Me.lblProbationEndDate.Name = "lblProbationEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProbationEndDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProbationEndDate, "")
        Me.lblProbationEndDate.Size = New System.Drawing.Size(74, 13)
        Me.lblProbationEndDate.TabIndex = 44
        Me.lblProbationEndDate.Text = "Probation End"
        '
        'cdbProbationStartDate
        '
        Me.cdbProbationStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbProbationStartDate.IsInFrmScanBatch = False
        Me.cdbProbationStartDate.Location = New System.Drawing.Point(87, 70)
        Me.cdbProbationStartDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.cdbProbationStartDate.MinDate = New Date(CType(0, Long))
        Me.cdbProbationStartDate.Name = "cdbProbationStartDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbProbationStartDate, "ProbationStartDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbProbationStartDate, "ClassObject")
        Me.cdbProbationStartDate.Size = New System.Drawing.Size(110, 21)
        Me.cdbProbationStartDate.TabIndex = 38
        Me.cdbProbationStartDate.Value = New Date(CType(0, Long))
        '
        'lblProbationStartDate
        '
        Me.lblProbationStartDate.AutoSize = True
        Me.lblProbationStartDate.BackColor = System.Drawing.Color.Transparent
        Me.lblProbationStartDate.Location = New System.Drawing.Point(4, 73)
        Me.lblProbationStartDate.Name = "lblProbationStartDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProbationStartDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProbationStartDate, "")
        Me.lblProbationStartDate.Size = New System.Drawing.Size(77, 13)
        Me.lblProbationStartDate.TabIndex = 42
        Me.lblProbationStartDate.Text = "Probation Start"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(8, 20)
        Me.Label19.Name = "Label19"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label19, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label19, "")
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Imposed Date"
        '
        'ptdSentenceImposedDate
        '
        Me.ptdSentenceImposedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdSentenceImposedDate.IsInFrmScanBatch = False
        Me.ptdSentenceImposedDate.Location = New System.Drawing.Point(87, 16)
        Me.ptdSentenceImposedDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdSentenceImposedDate.MinDate = New Date(CType(0, Long))
        Me.ptdSentenceImposedDate.Name = "ptdSentenceImposedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceImposedDate, "SentenceImposedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceImposedDate, "ClassObject")
        Me.ptdSentenceImposedDate.Size = New System.Drawing.Size(110, 21)
        Me.ptdSentenceImposedDate.TabIndex = 36
        Me.ptdSentenceImposedDate.Value = New Date(CType(0, Long))
        '
        'ptdSentenceEffectiveDate
        '
        Me.ptdSentenceEffectiveDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdSentenceEffectiveDate.IsInFrmScanBatch = False
        Me.ptdSentenceEffectiveDate.Location = New System.Drawing.Point(87, 43)
        Me.ptdSentenceEffectiveDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdSentenceEffectiveDate.MinDate = New Date(CType(0, Long))
        Me.ptdSentenceEffectiveDate.Name = "ptdSentenceEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceEffectiveDate, "SentenceEffectiveDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceEffectiveDate, "ClassObject")
        Me.ptdSentenceEffectiveDate.Size = New System.Drawing.Size(110, 21)
        Me.ptdSentenceEffectiveDate.TabIndex = 37
        Me.ptdSentenceEffectiveDate.Value = New Date(CType(0, Long))
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(6, 47)
        Me.Label22.Name = "Label22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label22, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label22, "")
        Me.Label22.Size = New System.Drawing.Size(75, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Effective Date"
        '
        'UltraGroupBox5
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox5.Appearance = Appearance2
        Me.UltraGroupBox5.Controls.Add(Me.cboChargeCount)
        Me.UltraGroupBox5.Controls.Add(Me.luSentenceStatus)
        Me.UltraGroupBox5.Controls.Add(Me.Label25)
        Me.UltraGroupBox5.Controls.Add(Me.txtSentenceStatusCaseNumber)
        Me.UltraGroupBox5.Controls.Add(Me.Label23)
        Me.UltraGroupBox5.Controls.Add(Me.Label39)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(0, 3)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox5, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox5, "")
        Me.UltraGroupBox5.Size = New System.Drawing.Size(240, 126)
        Me.UltraGroupBox5.TabIndex = 0
        Me.UltraGroupBox5.Text = "Statute & Status"
        Me.UltraGroupBox5.UseMnemonic = False
        '
        'cboChargeCount
        '
        Me.cboChargeCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeCount.DropDownWidth = 200
        Me.cboChargeCount.FormattingEnabled = True
        Me.cboChargeCount.Location = New System.Drawing.Point(72, 74)
        Me.cboChargeCount.Name = "cboChargeCount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboChargeCount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboChargeCount, "")
        Me.cboChargeCount.Size = New System.Drawing.Size(71, 21)
        Me.cboChargeCount.TabIndex = 2
        '
        'luSentenceStatus
        '
        Me.luSentenceStatus.AllowedLookupCodes = ""
        Me.luSentenceStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luSentenceStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.ActiveOnly
        Me.luSentenceStatus.InGrid = False
        Me.luSentenceStatus.Location = New System.Drawing.Point(72, 25)
        Me.luSentenceStatus.LookupGroup = "SentenceStatus"
        Me.luSentenceStatus.MaxWidth = 150
        Me.luSentenceStatus.Name = "luSentenceStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luSentenceStatus, "SentenceStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luSentenceStatus, "ClassObject")
        Me.luSentenceStatus.ReadOnly = False
        Me.luSentenceStatus.SelectedCode = ""
        Me.luSentenceStatus.SelectedItem = Nothing
        Me.luSentenceStatus.SelectedValue = ""
        Me.luSentenceStatus.Size = New System.Drawing.Size(150, 21)
        Me.luSentenceStatus.TabAfterSelection = False
        Me.luSentenceStatus.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(25, 80)
        Me.Label25.Name = "Label25"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label25, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label25, "")
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "Charge"
        '
        'txtSentenceStatusCaseNumber
        '
        Me.txtSentenceStatusCaseNumber.Location = New System.Drawing.Point(72, 51)
        Me.txtSentenceStatusCaseNumber.Name = "txtSentenceStatusCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSentenceStatusCaseNumber, "SentenceStatusCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSentenceStatusCaseNumber, "ClassObject")
        Me.txtSentenceStatusCaseNumber.Size = New System.Drawing.Size(150, 20)
        Me.txtSentenceStatusCaseNumber.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(28, 54)
        Me.Label23.Name = "Label23"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label23, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label23, "")
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "Case #"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(32, 28)
        Me.Label39.Name = "Label39"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label39, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label39, "")
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 42
        Me.Label39.Text = "Status"
        '
        'LengthGroupBox
        '
        Me.LengthGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LengthGroupBox.Controls.Add(Me.picJail)
        Me.LengthGroupBox.Controls.Add(Me.picProbation)
        Me.LengthGroupBox.Controls.Add(Me.lblType)
        Me.LengthGroupBox.Controls.Add(Me.luDLActionCode)
        Me.LengthGroupBox.Controls.Add(Me.luConfinementType)
        Me.LengthGroupBox.Controls.Add(Me.lu)
        Me.LengthGroupBox.Controls.Add(Me.btnDLRestriction)
        Me.LengthGroupBox.Controls.Add(Me.btnDLSuspension)
        Me.LengthGroupBox.Controls.Add(Me.btnCommunityControl)
        Me.LengthGroupBox.Controls.Add(Me.btnDrugTerm)
        Me.LengthGroupBox.Controls.Add(Me.btnCreditTimeServed)
        Me.LengthGroupBox.Controls.Add(Me.btnSuspended)
        Me.LengthGroupBox.Controls.Add(Me.btnConfinementMin)
        Me.LengthGroupBox.Controls.Add(Me.btnConfinementMax)
        Me.LengthGroupBox.Controls.Add(Me.btnProbation)
        Me.LengthGroupBox.Controls.Add(Me.Label38)
        Me.LengthGroupBox.Controls.Add(Me.cboProbationCode)
        Me.LengthGroupBox.Controls.Add(Me.cboCreditTimeServedCode)
        Me.LengthGroupBox.Controls.Add(Me.cboLicenseRestrictedCode)
        Me.LengthGroupBox.Controls.Add(Me.cboLicenseSuspendedCode)
        Me.LengthGroupBox.Controls.Add(Me.cboMinConfinementCode)
        Me.LengthGroupBox.Controls.Add(Me.cboMaxConfinementCode)
        Me.LengthGroupBox.Controls.Add(Me.txtLicenseRestrictedDays)
        Me.LengthGroupBox.Controls.Add(Me.txtLicenseRestrictedMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtLicenseRestrictedYears)
        Me.LengthGroupBox.Controls.Add(Me.txtCreditTimeServedDays)
        Me.LengthGroupBox.Controls.Add(Me.txtCreditTimeServedMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtCreditTimeServedYears)
        Me.LengthGroupBox.Controls.Add(Me.lblDays)
        Me.LengthGroupBox.Controls.Add(Me.lblMonths)
        Me.LengthGroupBox.Controls.Add(Me.lblYears)
        Me.LengthGroupBox.Controls.Add(Me.txtMinConfinementDays)
        Me.LengthGroupBox.Controls.Add(Me.txtMinConfinementMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtMinConfinementYears)
        Me.LengthGroupBox.Controls.Add(Me.txtLicenseSuspendedDays)
        Me.LengthGroupBox.Controls.Add(Me.txtProbationLengthYears)
        Me.LengthGroupBox.Controls.Add(Me.txtLicenseSuspendedMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtProbationLengthMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtLicenseSuspendedYears)
        Me.LengthGroupBox.Controls.Add(Me.txtProbationLengthDays)
        Me.LengthGroupBox.Controls.Add(Me.txtCommunityControlDays)
        Me.LengthGroupBox.Controls.Add(Me.txtMaxConfinementYears)
        Me.LengthGroupBox.Controls.Add(Me.txtCommunityControlMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtMaxConfinementMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtCommunityControlYears)
        Me.LengthGroupBox.Controls.Add(Me.txtMaxConfinementDays)
        Me.LengthGroupBox.Controls.Add(Me.txtDrugTraffickingTermDays)
        Me.LengthGroupBox.Controls.Add(Me.txtSuspendConfinementYears)
        Me.LengthGroupBox.Controls.Add(Me.txtDrugTraffickingTermMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtSuspendConfinementMonths)
        Me.LengthGroupBox.Controls.Add(Me.txtDrugTraffickingTermYears)
        Me.LengthGroupBox.Controls.Add(Me.txtSuspendConfinementDays)
        Me.LengthGroupBox.Controls.Add(Me.Label21)
        Me.LengthGroupBox.Controls.Add(Me.Label32)
        Me.LengthGroupBox.Controls.Add(Me.Label33)
        Me.LengthGroupBox.Controls.Add(Me.Label34)
        Me.LengthGroupBox.Controls.Add(Me.Label35)
        Me.LengthGroupBox.Controls.Add(Me.Label36)
        Me.LengthGroupBox.Controls.Add(Me.Label37)
        Me.LengthGroupBox.Controls.Add(Me.Label20)
        Me.LengthGroupBox.Location = New System.Drawing.Point(0, 130)
        Me.LengthGroupBox.Name = "LengthGroupBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.LengthGroupBox, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.LengthGroupBox, "")
        Me.LengthGroupBox.Size = New System.Drawing.Size(449, 264)
        Me.LengthGroupBox.TabIndex = 2
        Me.LengthGroupBox.TabStop = False
        Me.LengthGroupBox.Text = " Terms"
        '
        'picJail
        '
        Me.picJail.Image = My.Resources.Resources.Citation_16
        Me.picJail.Location = New System.Drawing.Point(3, 54)
        Me.picJail.Name = "picJail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picJail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picJail, Nothing)
        Me.picJail.Size = New System.Drawing.Size(13, 16)
        Me.picJail.TabIndex = 182
        Me.picJail.TabStop = False
        Me.picJail.Tag = "JA"
        Me.BaseTooltip.SetToolTip(Me.picJail, "Sentence Status - JAIL")
        '
        'picProbation
        '
        Me.picProbation.Image = My.Resources.Resources.Citation_16
        Me.picProbation.Location = New System.Drawing.Point(3, 29)
        Me.picProbation.Name = "picProbation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picProbation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picProbation, Nothing)
        Me.picProbation.Size = New System.Drawing.Size(13, 16)
        Me.picProbation.TabIndex = 181
        Me.picProbation.TabStop = False
        Me.picProbation.Tag = "PB"
        Me.BaseTooltip.SetToolTip(Me.picProbation, "Sentence Status - PROBATION")
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(139, 12)
        Me.lblType.Name = "lblType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblType, "")
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 180
        Me.lblType.Text = "Type"
        '
        'luDLActionCode
        '
        Me.luDLActionCode.AllowedLookupCodes = ""
        Me.luDLActionCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luDLActionCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.ActiveOnly
        Me.luDLActionCode.DropDownWidth = 200
        Me.luDLActionCode.FormattingEnabled = True
        Me.luDLActionCode.InGrid = False
        Me.luDLActionCode.Location = New System.Drawing.Point(119, 203)
        Me.luDLActionCode.LookupGroup = "DLAction"
        Me.luDLActionCode.MaxWidth = 73
        Me.luDLActionCode.Name = "luDLActionCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luDLActionCode, "DLActionCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luDLActionCode, "ClassObject")
        Me.luDLActionCode.ReadOnly = False
        Me.luDLActionCode.SelectedCode = ""
        Me.luDLActionCode.SelectedItem = Nothing
        Me.luDLActionCode.SelectedValue = ""
        Me.luDLActionCode.Size = New System.Drawing.Size(73, 21)
        Me.luDLActionCode.TabAfterSelection = False
        Me.luDLActionCode.TabIndex = 27
        '
        'luConfinementType
        '
        Me.luConfinementType.AllowedLookupCodes = ""
        Me.luConfinementType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luConfinementType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.ActiveOnly
        Me.luConfinementType.DropDownWidth = 200
        Me.luConfinementType.FormattingEnabled = True
        Me.luConfinementType.InGrid = False
        Me.luConfinementType.Location = New System.Drawing.Point(119, 53)
        Me.luConfinementType.LookupGroup = "ConfinementType"
        Me.luConfinementType.MaxWidth = 73
        Me.luConfinementType.Name = "luConfinementType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luConfinementType, "ConfinementTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luConfinementType, "ClassObject")
        Me.luConfinementType.ReadOnly = False
        Me.luConfinementType.SelectedCode = ""
        Me.luConfinementType.SelectedItem = Nothing
        Me.luConfinementType.SelectedValue = ""
        Me.luConfinementType.Size = New System.Drawing.Size(73, 21)
        Me.luConfinementType.TabAfterSelection = False
        Me.luConfinementType.TabIndex = 5
        '
        'lu
        '
        Me.lu.AllowedLookupCodes = ""
        Me.lu.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.lu.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.ActiveOnly
        Me.lu.DropDownWidth = 200
        Me.lu.FormattingEnabled = True
        Me.lu.InGrid = False
        Me.lu.Location = New System.Drawing.Point(119, 27)
        Me.lu.LookupGroup = "ProbationType"
        Me.lu.MaxWidth = 73
        Me.lu.Name = "lu"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lu, "ProbationTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lu, "ClassObject")
        Me.lu.ReadOnly = False
        Me.lu.SelectedCode = ""
        Me.lu.SelectedItem = Nothing
        Me.lu.SelectedValue = ""
        Me.lu.Size = New System.Drawing.Size(73, 21)
        Me.lu.TabAfterSelection = False
        Me.lu.TabIndex = 0
        '
        'btnDLRestriction
        '
        Me.btnDLRestriction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDLRestriction.BackColor = System.Drawing.Color.Transparent
        Me.btnDLRestriction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLRestriction.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnDLRestriction.FlatAppearance.BorderSize = 0
        Me.btnDLRestriction.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnDLRestriction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnDLRestriction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDLRestriction.Location = New System.Drawing.Point(6, 226)
        Me.btnDLRestriction.Name = "btnDLRestriction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDLRestriction, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDLRestriction, Nothing)
        Me.btnDLRestriction.Size = New System.Drawing.Size(107, 23)
        Me.btnDLRestriction.TabIndex = 178
        Me.btnDLRestriction.Tag = "DLRestriction"
        Me.btnDLRestriction.Text = "DL Restriction"
        Me.btnDLRestriction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDLRestriction.UseVisualStyleBackColor = False
        '
        'btnDLSuspension
        '
        Me.btnDLSuspension.BackColor = System.Drawing.Color.Transparent
        Me.btnDLSuspension.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLSuspension.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnDLSuspension.FlatAppearance.BorderSize = 0
        Me.btnDLSuspension.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnDLSuspension.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnDLSuspension.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDLSuspension.Location = New System.Drawing.Point(7, 201)
        Me.btnDLSuspension.Name = "btnDLSuspension"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDLSuspension, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDLSuspension, Nothing)
        Me.btnDLSuspension.Size = New System.Drawing.Size(107, 23)
        Me.btnDLSuspension.TabIndex = 177
        Me.btnDLSuspension.Tag = "DLSuspension"
        Me.btnDLSuspension.Text = "DL Suspension"
        Me.btnDLSuspension.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDLSuspension.UseVisualStyleBackColor = False
        '
        'btnCommunityControl
        '
        Me.btnCommunityControl.BackColor = System.Drawing.Color.Transparent
        Me.btnCommunityControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCommunityControl.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnCommunityControl.FlatAppearance.BorderSize = 0
        Me.btnCommunityControl.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnCommunityControl.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnCommunityControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCommunityControl.Location = New System.Drawing.Point(7, 176)
        Me.btnCommunityControl.Name = "btnCommunityControl"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnCommunityControl, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnCommunityControl, Nothing)
        Me.btnCommunityControl.Size = New System.Drawing.Size(107, 23)
        Me.btnCommunityControl.TabIndex = 176
        Me.btnCommunityControl.Tag = "CommunityControl"
        Me.btnCommunityControl.Text = "Community Control"
        Me.btnCommunityControl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCommunityControl.UseVisualStyleBackColor = False
        '
        'btnDrugTerm
        '
        Me.btnDrugTerm.BackColor = System.Drawing.Color.Transparent
        Me.btnDrugTerm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDrugTerm.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnDrugTerm.FlatAppearance.BorderSize = 0
        Me.btnDrugTerm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnDrugTerm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnDrugTerm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrugTerm.Location = New System.Drawing.Point(6, 151)
        Me.btnDrugTerm.Name = "btnDrugTerm"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDrugTerm, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDrugTerm, Nothing)
        Me.btnDrugTerm.Size = New System.Drawing.Size(107, 23)
        Me.btnDrugTerm.TabIndex = 175
        Me.btnDrugTerm.Tag = "DrugTerm"
        Me.btnDrugTerm.Text = "Drug Term"
        Me.btnDrugTerm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDrugTerm.UseVisualStyleBackColor = False
        '
        'btnCreditTimeServed
        '
        Me.btnCreditTimeServed.BackColor = System.Drawing.Color.Transparent
        Me.btnCreditTimeServed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCreditTimeServed.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnCreditTimeServed.FlatAppearance.BorderSize = 0
        Me.btnCreditTimeServed.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnCreditTimeServed.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnCreditTimeServed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreditTimeServed.Location = New System.Drawing.Point(6, 126)
        Me.btnCreditTimeServed.Name = "btnCreditTimeServed"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnCreditTimeServed, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnCreditTimeServed, Nothing)
        Me.btnCreditTimeServed.Size = New System.Drawing.Size(107, 23)
        Me.btnCreditTimeServed.TabIndex = 174
        Me.btnCreditTimeServed.Tag = "CreditTimeServed"
        Me.btnCreditTimeServed.Text = "Credit Time Served"
        Me.btnCreditTimeServed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCreditTimeServed.UseVisualStyleBackColor = False
        '
        'btnSuspended
        '
        Me.btnSuspended.BackColor = System.Drawing.Color.Transparent
        Me.btnSuspended.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSuspended.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnSuspended.FlatAppearance.BorderSize = 0
        Me.btnSuspended.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnSuspended.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnSuspended.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSuspended.Location = New System.Drawing.Point(6, 101)
        Me.btnSuspended.Name = "btnSuspended"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSuspended, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSuspended, Nothing)
        Me.btnSuspended.Size = New System.Drawing.Size(107, 23)
        Me.btnSuspended.TabIndex = 173
        Me.btnSuspended.Tag = "Suspended"
        Me.btnSuspended.Text = "Suspended"
        Me.btnSuspended.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSuspended.UseVisualStyleBackColor = False
        '
        'btnConfinementMin
        '
        Me.btnConfinementMin.BackColor = System.Drawing.Color.Transparent
        Me.btnConfinementMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConfinementMin.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnConfinementMin.FlatAppearance.BorderSize = 0
        Me.btnConfinementMin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnConfinementMin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnConfinementMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfinementMin.Location = New System.Drawing.Point(7, 76)
        Me.btnConfinementMin.Name = "btnConfinementMin"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnConfinementMin, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnConfinementMin, Nothing)
        Me.btnConfinementMin.Size = New System.Drawing.Size(107, 23)
        Me.btnConfinementMin.TabIndex = 172
        Me.btnConfinementMin.Tag = "ConfinementMin"
        Me.btnConfinementMin.Text = "Confinement (min)"
        Me.btnConfinementMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConfinementMin.UseVisualStyleBackColor = False
        '
        'btnConfinementMax
        '
        Me.btnConfinementMax.BackColor = System.Drawing.Color.Transparent
        Me.btnConfinementMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConfinementMax.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnConfinementMax.FlatAppearance.BorderSize = 0
        Me.btnConfinementMax.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnConfinementMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnConfinementMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfinementMax.Location = New System.Drawing.Point(6, 51)
        Me.btnConfinementMax.Name = "btnConfinementMax"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnConfinementMax, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnConfinementMax, Nothing)
        Me.btnConfinementMax.Size = New System.Drawing.Size(107, 23)
        Me.btnConfinementMax.TabIndex = 171
        Me.btnConfinementMax.Tag = "ConfinementMax"
        Me.btnConfinementMax.Text = "Confinement (max)"
        Me.btnConfinementMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConfinementMax.UseVisualStyleBackColor = False
        '
        'btnProbation
        '
        Me.btnProbation.BackColor = System.Drawing.Color.Transparent
        Me.btnProbation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProbation.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnProbation.FlatAppearance.BorderSize = 0
        Me.btnProbation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnProbation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnProbation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProbation.Location = New System.Drawing.Point(6, 26)
        Me.btnProbation.Name = "btnProbation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnProbation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnProbation, Nothing)
        Me.btnProbation.Size = New System.Drawing.Size(107, 23)
        Me.btnProbation.TabIndex = 170
        Me.btnProbation.Tag = "Probation"
        Me.btnProbation.Text = "Probation"
        Me.btnProbation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProbation.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(218, 12)
        Me.Label38.Name = "Label38"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label38, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label38, "")
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 169
        Me.Label38.Text = "Code"
        '
        'cboProbationCode
        '
        Me.cboProbationCode.DisplayMember = "Name"
        Me.cboProbationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProbationCode.DropDownWidth = 200
        Me.cboProbationCode.FormattingEnabled = True
        Me.cboProbationCode.Location = New System.Drawing.Point(198, 27)
        Me.cboProbationCode.Name = "cboProbationCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboProbationCode, "ProbationLengthCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboProbationCode, "ClassObject")
        Me.cboProbationCode.Size = New System.Drawing.Size(72, 21)
        Me.cboProbationCode.TabIndex = 1
        Me.cboProbationCode.ValueMember = "Value"
        '
        'cboCreditTimeServedCode
        '
        Me.cboCreditTimeServedCode.DisplayMember = "Name"
        Me.cboCreditTimeServedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCreditTimeServedCode.DropDownWidth = 200
        Me.cboCreditTimeServedCode.FormattingEnabled = True
        Me.cboCreditTimeServedCode.Location = New System.Drawing.Point(198, 128)
        Me.cboCreditTimeServedCode.Name = "cboCreditTimeServedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCreditTimeServedCode, "CreditTimeServedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCreditTimeServedCode, "ClassObject")
        Me.cboCreditTimeServedCode.Size = New System.Drawing.Size(72, 21)
        Me.cboCreditTimeServedCode.TabIndex = 17
        Me.cboCreditTimeServedCode.ValueMember = "Value"
        '
        'cboLicenseRestrictedCode
        '
        Me.cboLicenseRestrictedCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLicenseRestrictedCode.DisplayMember = "Name"
        Me.cboLicenseRestrictedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLicenseRestrictedCode.DropDownWidth = 200
        Me.cboLicenseRestrictedCode.FormattingEnabled = True
        Me.cboLicenseRestrictedCode.Location = New System.Drawing.Point(198, 228)
        Me.cboLicenseRestrictedCode.Name = "cboLicenseRestrictedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLicenseRestrictedCode, "LicenseRestrictedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLicenseRestrictedCode, "ClassObject")
        Me.cboLicenseRestrictedCode.Size = New System.Drawing.Size(72, 21)
        Me.cboLicenseRestrictedCode.TabIndex = 32
        Me.cboLicenseRestrictedCode.ValueMember = "Value"
        '
        'cboLicenseSuspendedCode
        '
        Me.cboLicenseSuspendedCode.DisplayMember = "Name"
        Me.cboLicenseSuspendedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLicenseSuspendedCode.DropDownWidth = 200
        Me.cboLicenseSuspendedCode.FormattingEnabled = True
        Me.cboLicenseSuspendedCode.Location = New System.Drawing.Point(198, 203)
        Me.cboLicenseSuspendedCode.Name = "cboLicenseSuspendedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLicenseSuspendedCode, "LicenseSuspendedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLicenseSuspendedCode, "ClassObject")
        Me.cboLicenseSuspendedCode.Size = New System.Drawing.Size(72, 21)
        Me.cboLicenseSuspendedCode.TabIndex = 28
        Me.cboLicenseSuspendedCode.ValueMember = "Value"
        '
        'cboMinConfinementCode
        '
        Me.cboMinConfinementCode.DisplayMember = "Name"
        Me.cboMinConfinementCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinConfinementCode.DropDownWidth = 200
        Me.cboMinConfinementCode.FormattingEnabled = True
        Me.cboMinConfinementCode.Location = New System.Drawing.Point(198, 78)
        Me.cboMinConfinementCode.Name = "cboMinConfinementCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboMinConfinementCode, "MinConfinementCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboMinConfinementCode, "ClassObject")
        Me.cboMinConfinementCode.Size = New System.Drawing.Size(72, 21)
        Me.cboMinConfinementCode.TabIndex = 10
        Me.cboMinConfinementCode.ValueMember = "Value"
        '
        'cboMaxConfinementCode
        '
        Me.cboMaxConfinementCode.DisplayMember = "Name"
        Me.cboMaxConfinementCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxConfinementCode.DropDownWidth = 200
        Me.cboMaxConfinementCode.FormattingEnabled = True
        Me.cboMaxConfinementCode.Location = New System.Drawing.Point(198, 53)
        Me.cboMaxConfinementCode.Name = "cboMaxConfinementCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboMaxConfinementCode, "MaxConfinementCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboMaxConfinementCode, "ClassObject")
        Me.cboMaxConfinementCode.Size = New System.Drawing.Size(72, 21)
        Me.cboMaxConfinementCode.TabIndex = 6
        Me.cboMaxConfinementCode.ValueMember = "Value"
        '
        'txtLicenseRestrictedDays
        '
        Me.txtLicenseRestrictedDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseRestrictedDays.Location = New System.Drawing.Point(392, 228)
        Me.txtLicenseRestrictedDays.Name = "txtLicenseRestrictedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseRestrictedDays, "LicenseRestrictedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseRestrictedDays, "ClassObject")
        Me.txtLicenseRestrictedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseRestrictedDays.TabIndex = 35
        Me.txtLicenseRestrictedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseRestrictedMonths
        '
        Me.txtLicenseRestrictedMonths.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseRestrictedMonths.Location = New System.Drawing.Point(333, 228)
        Me.txtLicenseRestrictedMonths.Name = "txtLicenseRestrictedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseRestrictedMonths, "LicenseRestrictedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseRestrictedMonths, "ClassObject")
        Me.txtLicenseRestrictedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseRestrictedMonths.TabIndex = 34
        Me.txtLicenseRestrictedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseRestrictedYears
        '
        Me.txtLicenseRestrictedYears.AcceptsReturn = True
        Me.txtLicenseRestrictedYears.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseRestrictedYears.Location = New System.Drawing.Point(276, 228)
        Me.txtLicenseRestrictedYears.Name = "txtLicenseRestrictedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseRestrictedYears, "LicenseRestrictedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseRestrictedYears, "ClassObject")
        Me.txtLicenseRestrictedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseRestrictedYears.TabIndex = 33
        Me.txtLicenseRestrictedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCreditTimeServedDays
        '
        Me.txtCreditTimeServedDays.Location = New System.Drawing.Point(392, 128)
        Me.txtCreditTimeServedDays.Name = "txtCreditTimeServedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedDays, "CreditTimeServedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedDays, "ClassObject")
        Me.txtCreditTimeServedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedDays.TabIndex = 20
        Me.txtCreditTimeServedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCreditTimeServedMonths
        '
        Me.txtCreditTimeServedMonths.Location = New System.Drawing.Point(333, 128)
        Me.txtCreditTimeServedMonths.Name = "txtCreditTimeServedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedMonths, "CreditTimeServedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedMonths, "ClassObject")
        Me.txtCreditTimeServedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedMonths.TabIndex = 19
        Me.txtCreditTimeServedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCreditTimeServedYears
        '
        Me.txtCreditTimeServedYears.Location = New System.Drawing.Point(276, 128)
        Me.txtCreditTimeServedYears.Name = "txtCreditTimeServedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedYears, "CreditTimeServedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedYears, "ClassObject")
        Me.txtCreditTimeServedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedYears.TabIndex = 18
        Me.txtCreditTimeServedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(402, 12)
        Me.lblDays.Name = "lblDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDays, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDays, "")
        Me.lblDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDays.TabIndex = 154
        Me.lblDays.Text = "Days"
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(337, 12)
        Me.lblMonths.Name = "lblMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMonths, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMonths, "")
        Me.lblMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblMonths.TabIndex = 153
        Me.lblMonths.Text = "Months"
        '
        'lblYears
        '
        Me.lblYears.AutoSize = True
        Me.lblYears.Location = New System.Drawing.Point(284, 12)
        Me.lblYears.Name = "lblYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblYears, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblYears, "")
        Me.lblYears.Size = New System.Drawing.Size(34, 13)
        Me.lblYears.TabIndex = 152
        Me.lblYears.Text = "Years"
        '
        'txtMinConfinementDays
        '
        Me.txtMinConfinementDays.Location = New System.Drawing.Point(392, 78)
        Me.txtMinConfinementDays.Name = "txtMinConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMinConfinementDays, "MinConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMinConfinementDays, "ClassObject")
        Me.txtMinConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtMinConfinementDays.TabIndex = 13
        Me.txtMinConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinConfinementMonths
        '
        Me.txtMinConfinementMonths.Location = New System.Drawing.Point(333, 78)
        Me.txtMinConfinementMonths.Name = "txtMinConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMinConfinementMonths, "MinConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMinConfinementMonths, "ClassObject")
        Me.txtMinConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtMinConfinementMonths.TabIndex = 12
        Me.txtMinConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinConfinementYears
        '
        Me.txtMinConfinementYears.Location = New System.Drawing.Point(276, 78)
        Me.txtMinConfinementYears.Name = "txtMinConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMinConfinementYears, "MinConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMinConfinementYears, "ClassObject")
        Me.txtMinConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtMinConfinementYears.TabIndex = 11
        Me.txtMinConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedDays
        '
        Me.txtLicenseSuspendedDays.Location = New System.Drawing.Point(392, 203)
        Me.txtLicenseSuspendedDays.Name = "txtLicenseSuspendedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedDays, "LicenseSuspendedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedDays, "ClassObject")
        Me.txtLicenseSuspendedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedDays.TabIndex = 31
        Me.txtLicenseSuspendedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthYears
        '
        Me.txtProbationLengthYears.Location = New System.Drawing.Point(276, 27)
        Me.txtProbationLengthYears.Name = "txtProbationLengthYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthYears, "ProbationLengthYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthYears, "ClassObject")
        Me.txtProbationLengthYears.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthYears.TabIndex = 2
        Me.txtProbationLengthYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedMonths
        '
        Me.txtLicenseSuspendedMonths.Location = New System.Drawing.Point(333, 203)
        Me.txtLicenseSuspendedMonths.Name = "txtLicenseSuspendedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedMonths, "LicenseSuspendedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedMonths, "ClassObject")
        Me.txtLicenseSuspendedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedMonths.TabIndex = 30
        Me.txtLicenseSuspendedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthMonths
        '
        Me.txtProbationLengthMonths.Location = New System.Drawing.Point(333, 27)
        Me.txtProbationLengthMonths.Name = "txtProbationLengthMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthMonths, "ProbationLengthMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthMonths, "ClassObject")
        Me.txtProbationLengthMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthMonths.TabIndex = 3
        Me.txtProbationLengthMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedYears
        '
        Me.txtLicenseSuspendedYears.Location = New System.Drawing.Point(276, 203)
        Me.txtLicenseSuspendedYears.Name = "txtLicenseSuspendedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedYears, "LicenseSuspendedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedYears, "ClassObject")
        Me.txtLicenseSuspendedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedYears.TabIndex = 29
        Me.txtLicenseSuspendedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthDays
        '
        Me.txtProbationLengthDays.Location = New System.Drawing.Point(392, 28)
        Me.txtProbationLengthDays.Name = "txtProbationLengthDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthDays, "ProbationLengthDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthDays, "ClassObject")
        Me.txtProbationLengthDays.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthDays.TabIndex = 4
        Me.txtProbationLengthDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityControlDays
        '
        Me.txtCommunityControlDays.Location = New System.Drawing.Point(392, 178)
        Me.txtCommunityControlDays.Name = "txtCommunityControlDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityControlDays, "CommunityControlDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityControlDays, "ClassObject")
        Me.txtCommunityControlDays.Size = New System.Drawing.Size(51, 20)
        Me.txtCommunityControlDays.TabIndex = 26
        Me.txtCommunityControlDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementYears
        '
        Me.txtMaxConfinementYears.Location = New System.Drawing.Point(276, 53)
        Me.txtMaxConfinementYears.Name = "txtMaxConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementYears, "MaxConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementYears, "ClassObject")
        Me.txtMaxConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementYears.TabIndex = 7
        Me.txtMaxConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityControlMonths
        '
        Me.txtCommunityControlMonths.Location = New System.Drawing.Point(333, 178)
        Me.txtCommunityControlMonths.Name = "txtCommunityControlMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityControlMonths, "CommunityControlMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityControlMonths, "ClassObject")
        Me.txtCommunityControlMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtCommunityControlMonths.TabIndex = 25
        Me.txtCommunityControlMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementMonths
        '
        Me.txtMaxConfinementMonths.Location = New System.Drawing.Point(333, 53)
        Me.txtMaxConfinementMonths.Name = "txtMaxConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementMonths, "MaxConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementMonths, "ClassObject")
        Me.txtMaxConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementMonths.TabIndex = 8
        Me.txtMaxConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityControlYears
        '
        Me.txtCommunityControlYears.Location = New System.Drawing.Point(276, 178)
        Me.txtCommunityControlYears.Name = "txtCommunityControlYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityControlYears, "CommunityControlYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityControlYears, "ClassObject")
        Me.txtCommunityControlYears.Size = New System.Drawing.Size(51, 20)
        Me.txtCommunityControlYears.TabIndex = 24
        Me.txtCommunityControlYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementDays
        '
        Me.txtMaxConfinementDays.Location = New System.Drawing.Point(392, 53)
        Me.txtMaxConfinementDays.Name = "txtMaxConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementDays, "MaxConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementDays, "ClassObject")
        Me.txtMaxConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementDays.TabIndex = 9
        Me.txtMaxConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDrugTraffickingTermDays
        '
        Me.txtDrugTraffickingTermDays.Location = New System.Drawing.Point(392, 153)
        Me.txtDrugTraffickingTermDays.Name = "txtDrugTraffickingTermDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDrugTraffickingTermDays, "DrugTraffickingTermDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDrugTraffickingTermDays, "ClassObject")
        Me.txtDrugTraffickingTermDays.Size = New System.Drawing.Size(51, 20)
        Me.txtDrugTraffickingTermDays.TabIndex = 23
        Me.txtDrugTraffickingTermDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuspendConfinementYears
        '
        Me.txtSuspendConfinementYears.Location = New System.Drawing.Point(276, 103)
        Me.txtSuspendConfinementYears.Name = "txtSuspendConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSuspendConfinementYears, "SuspendConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSuspendConfinementYears, "ClassObject")
        Me.txtSuspendConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtSuspendConfinementYears.TabIndex = 14
        Me.txtSuspendConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDrugTraffickingTermMonths
        '
        Me.txtDrugTraffickingTermMonths.Location = New System.Drawing.Point(333, 153)
        Me.txtDrugTraffickingTermMonths.Name = "txtDrugTraffickingTermMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDrugTraffickingTermMonths, "DrugTraffickingTermMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDrugTraffickingTermMonths, "ClassObject")
        Me.txtDrugTraffickingTermMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtDrugTraffickingTermMonths.TabIndex = 22
        Me.txtDrugTraffickingTermMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuspendConfinementMonths
        '
        Me.txtSuspendConfinementMonths.Location = New System.Drawing.Point(333, 103)
        Me.txtSuspendConfinementMonths.Name = "txtSuspendConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSuspendConfinementMonths, "SuspendConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSuspendConfinementMonths, "ClassObject")
        Me.txtSuspendConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtSuspendConfinementMonths.TabIndex = 15
        Me.txtSuspendConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDrugTraffickingTermYears
        '
        Me.txtDrugTraffickingTermYears.Location = New System.Drawing.Point(276, 153)
        Me.txtDrugTraffickingTermYears.Name = "txtDrugTraffickingTermYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDrugTraffickingTermYears, "DrugTraffickingTermYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDrugTraffickingTermYears, "ClassObject")
        Me.txtDrugTraffickingTermYears.Size = New System.Drawing.Size(51, 20)
        Me.txtDrugTraffickingTermYears.TabIndex = 21
        Me.txtDrugTraffickingTermYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuspendConfinementDays
        '
        Me.txtSuspendConfinementDays.Location = New System.Drawing.Point(392, 103)
        Me.txtSuspendConfinementDays.Name = "txtSuspendConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSuspendConfinementDays, "SuspendConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSuspendConfinementDays, "ClassObject")
        Me.txtSuspendConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtSuspendConfinementDays.TabIndex = 16
        Me.txtSuspendConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(17, 63)
        Me.Label21.Name = "Label21"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label21, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label21, "")
        Me.Label21.Size = New System.Drawing.Size(433, 13)
        Me.Label21.TabIndex = 162
        Me.Label21.Text = "_______________________________________________________________________"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(17, 88)
        Me.Label32.Name = "Label32"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label32, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label32, "")
        Me.Label32.Size = New System.Drawing.Size(433, 13)
        Me.Label32.TabIndex = 163
        Me.Label32.Text = "_______________________________________________________________________"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(17, 113)
        Me.Label33.Name = "Label33"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label33, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label33, "")
        Me.Label33.Size = New System.Drawing.Size(433, 13)
        Me.Label33.TabIndex = 164
        Me.Label33.Text = "_______________________________________________________________________"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(17, 138)
        Me.Label34.Name = "Label34"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label34, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label34, "")
        Me.Label34.Size = New System.Drawing.Size(433, 13)
        Me.Label34.TabIndex = 165
        Me.Label34.Text = "_______________________________________________________________________"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(17, 163)
        Me.Label35.Name = "Label35"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label35, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label35, "")
        Me.Label35.Size = New System.Drawing.Size(433, 13)
        Me.Label35.TabIndex = 166
        Me.Label35.Text = "_______________________________________________________________________"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(17, 188)
        Me.Label36.Name = "Label36"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label36, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label36, "")
        Me.Label36.Size = New System.Drawing.Size(433, 13)
        Me.Label36.TabIndex = 167
        Me.Label36.Text = "_______________________________________________________________________"
        '
        'Label37
        '
        Me.Label37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(17, 213)
        Me.Label37.Name = "Label37"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label37, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label37, "")
        Me.Label37.Size = New System.Drawing.Size(433, 13)
        Me.Label37.TabIndex = 168
        Me.Label37.Text = "_______________________________________________________________________"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(17, 38)
        Me.Label20.Name = "Label20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label20, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label20, "")
        Me.Label20.Size = New System.Drawing.Size(433, 13)
        Me.Label20.TabIndex = 179
        Me.Label20.Text = "_______________________________________________________________________"
        '
        'UltraGroupBox12
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox12.Appearance = Appearance3
        Me.UltraGroupBox12.Controls.Add(Me.TextBox3)
        Me.UltraGroupBox12.Controls.Add(Me.Label40)
        Me.UltraGroupBox12.Controls.Add(Me.TextBox2)
        Me.UltraGroupBox12.Controls.Add(Me.Label31)
        Me.UltraGroupBox12.Location = New System.Drawing.Point(737, 130)
        Me.UltraGroupBox12.Name = "UltraGroupBox12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox12, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox12, "")
        Me.UltraGroupBox12.Size = New System.Drawing.Size(256, 142)
        Me.UltraGroupBox12.TabIndex = 8
        Me.UltraGroupBox12.Text = "Failure Terms"
        Me.UltraGroupBox12.UseMnemonic = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(9, 60)
        Me.TextBox3.Name = "TextBox3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox3, "FailureTermCreditTimeServed")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox3, "ClassObject")
        Me.TextBox3.Size = New System.Drawing.Size(51, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(68, 63)
        Me.Label40.Name = "Label40"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label40, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label40, "")
        Me.Label40.Size = New System.Drawing.Size(97, 13)
        Me.Label40.TabIndex = 132
        Me.Label40.Text = "Credit Time Served"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(9, 34)
        Me.TextBox2.Name = "TextBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox2, "FailureTermDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox2, "ClassObject")
        Me.TextBox2.Size = New System.Drawing.Size(51, 20)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(68, 37)
        Me.Label31.Name = "Label31"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label31, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label31, "")
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 130
        Me.Label31.Text = "Days"
        '
        'UltraGroupBox10
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox10.Appearance = Appearance4
        Me.UltraGroupBox10.Controls.Add(Me.chkLicenseReceivedByCourt)
        Me.UltraGroupBox10.Controls.Add(Me.chkDLReExam)
        Me.UltraGroupBox10.Controls.Add(Me.chkGdlnsWaived)
        Me.UltraGroupBox10.Controls.Add(Me.lblSentencingJudge)
        Me.UltraGroupBox10.Controls.Add(Me.ptlJudgeName)
        Me.UltraGroupBox10.Controls.Add(Me.pttSentencingJudgeID)
        Me.UltraGroupBox10.Location = New System.Drawing.Point(737, 272)
        Me.UltraGroupBox10.Name = "UltraGroupBox10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox10, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox10, "")
        Me.UltraGroupBox10.Size = New System.Drawing.Size(256, 122)
        Me.UltraGroupBox10.TabIndex = 9
        Me.UltraGroupBox10.Text = "Other"
        Me.UltraGroupBox10.UseMnemonic = False
        '
        'chkLicenseReceivedByCourt
        '
        Me.chkLicenseReceivedByCourt.AutoSize = True
        Me.chkLicenseReceivedByCourt.Location = New System.Drawing.Point(23, 81)
        Me.chkLicenseReceivedByCourt.Name = "chkLicenseReceivedByCourt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkLicenseReceivedByCourt, "LicenseReceivedByCourt")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkLicenseReceivedByCourt, "ClassObject")
        Me.chkLicenseReceivedByCourt.Size = New System.Drawing.Size(155, 17)
        Me.chkLicenseReceivedByCourt.TabIndex = 5
        Me.chkLicenseReceivedByCourt.Text = "License Received By Court"
        Me.chkLicenseReceivedByCourt.UseVisualStyleBackColor = True
        '
        'chkDLReExam
        '
        Me.chkDLReExam.AutoSize = True
        Me.chkDLReExam.BackColor = System.Drawing.Color.Transparent
        Me.chkDLReExam.Location = New System.Drawing.Point(144, 19)
        Me.chkDLReExam.Name = "chkDLReExam"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkDLReExam, "DLReExam")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkDLReExam, "ClassObject")
        Me.chkDLReExam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDLReExam.Size = New System.Drawing.Size(86, 17)
        Me.chkDLReExam.TabIndex = 1
        Me.chkDLReExam.Text = "DL Re-Exam"
        Me.chkDLReExam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDLReExam.UseVisualStyleBackColor = False
        '
        'chkGdlnsWaived
        '
        Me.chkGdlnsWaived.AutoSize = True
        Me.chkGdlnsWaived.BackColor = System.Drawing.Color.Transparent
        Me.chkGdlnsWaived.Location = New System.Drawing.Point(23, 19)
        Me.chkGdlnsWaived.Name = "chkGdlnsWaived"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkGdlnsWaived, "GuidelinesWaived")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkGdlnsWaived, "ClassObject")
        Me.chkGdlnsWaived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGdlnsWaived.Size = New System.Drawing.Size(115, 17)
        Me.chkGdlnsWaived.TabIndex = 0
        Me.chkGdlnsWaived.Text = "Guidelines Waived"
        Me.chkGdlnsWaived.UseVisualStyleBackColor = False
        '
        'lblSentencingJudge
        '
        Me.lblSentencingJudge.AutoSize = True
        Me.lblSentencingJudge.Location = New System.Drawing.Point(20, 40)
        Me.lblSentencingJudge.Name = "lblSentencingJudge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSentencingJudge, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentencingJudge, Nothing)
        Me.lblSentencingJudge.Size = New System.Drawing.Size(93, 13)
        Me.lblSentencingJudge.TabIndex = 2
        Me.lblSentencingJudge.Text = "Sentencing Judge"
        '
        'ptlJudgeName
        '
        Me.ptlJudgeName.AutoSize = True
        Me.ptlJudgeName.Location = New System.Drawing.Point(87, 58)
        Me.ptlJudgeName.Name = "ptlJudgeName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlJudgeName, "SentencingJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlJudgeName, "ClassObject")
        Me.ptlJudgeName.FENRIZADisplayClass = "g.PartyJudges"
        Me.ptlJudgeName.FENRIZADisplayField = "DisplayName"
        Me.ptlJudgeName.FENRIZAFilter.Field = Nothing
        Me.ptlJudgeName.FENRIZAFilter.Value = Nothing
        Me.ptlJudgeName.FENRIZAValueMember = "PartyID"
        Me.ptlJudgeName.Size = New System.Drawing.Size(124, 13)
        Me.ptlJudgeName.TabIndex = 4
        Me.ptlJudgeName.Text = "Sentencing Judge Name"
        Me.ptlJudgeName.Value = Nothing
        '
        'pttSentencingJudgeID
        '
        Me.pttSentencingJudgeID.DisplayClassObject = Nothing
        Me.pttSentencingJudgeID.Location = New System.Drawing.Point(23, 55)
        Me.pttSentencingJudgeID.Name = "pttSentencingJudgeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentencingJudgeID, "SentencingJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentencingJudgeID, "ClassObject")
        Me.pttSentencingJudgeID.FENRIZADisplayClass = "tblCaseCharge.SentencingJudgeID"
        Me.pttSentencingJudgeID.FENRIZADisplayMember = "PartyCode"
        Me.pttSentencingJudgeID.FENRIZAFilter.Field = Nothing
        Me.pttSentencingJudgeID.FENRIZAFilter.Value = Nothing
        Me.pttSentencingJudgeID.FENRIZAForceUpperCase = True
        Me.pttSentencingJudgeID.FENRIZAValueMember = "PartyID"
        Me.pttSentencingJudgeID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentencingJudgeID.Size = New System.Drawing.Size(37, 20)
        Me.pttSentencingJudgeID.TabIndex = 3
        Me.pttSentencingJudgeID.Value = ""
        '
        'CourtCostFinesUltraGroupBox
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.CourtCostFinesUltraGroupBox.Appearance = Appearance5
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtRestitutionAmountSentencing)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.Label1)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtTotalCCFine)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblTotalAmt)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtCourtCostAmount)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblCCAmt)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtFineAmount)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblFineAmount)
        Me.CourtCostFinesUltraGroupBox.Location = New System.Drawing.Point(737, 3)
        Me.CourtCostFinesUltraGroupBox.Name = "CourtCostFinesUltraGroupBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtCostFinesUltraGroupBox, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtCostFinesUltraGroupBox, "")
        Me.CourtCostFinesUltraGroupBox.Size = New System.Drawing.Size(256, 126)
        Me.CourtCostFinesUltraGroupBox.TabIndex = 7
        Me.CourtCostFinesUltraGroupBox.Text = "Court Costs/Fines"
        Me.CourtCostFinesUltraGroupBox.UseMnemonic = False
        '
        'txtRestitutionAmountSentencing
        '
        Me.txtRestitutionAmountSentencing.Location = New System.Drawing.Point(171, 98)
        Me.txtRestitutionAmountSentencing.Name = "txtRestitutionAmountSentencing"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRestitutionAmountSentencing, "RestitutionAmountSentencing")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRestitutionAmountSentencing, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtRestitutionAmountSentencing, "0.00")
        Me.txtRestitutionAmountSentencing.Size = New System.Drawing.Size(55, 20)
        Me.txtRestitutionAmountSentencing.TabIndex = 135
        Me.txtRestitutionAmountSentencing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 101)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "Restitution"
        '
        'txtTotalCCFine
        '
        Me.txtTotalCCFine.Location = New System.Drawing.Point(171, 70)
        Me.txtTotalCCFine.Name = "txtTotalCCFine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtTotalCCFine, "TotalCourtCostsAndFine")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtTotalCCFine, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtTotalCCFine, "0.00")
        Me.txtTotalCCFine.Size = New System.Drawing.Size(55, 20)
        Me.txtTotalCCFine.TabIndex = 3
        Me.txtTotalCCFine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.AutoSize = True
        Me.lblTotalAmt.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAmt.Location = New System.Drawing.Point(6, 73)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAmt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAmt, "")
        Me.lblTotalAmt.Size = New System.Drawing.Size(120, 13)
        Me.lblTotalAmt.TabIndex = 133
        Me.lblTotalAmt.Text = "Total Court Costs + Fine"
        '
        'txtCourtCostAmount
        '
        Me.txtCourtCostAmount.Location = New System.Drawing.Point(171, 14)
        Me.txtCourtCostAmount.Name = "txtCourtCostAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCourtCostAmount, "CourtCostAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCourtCostAmount, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtCourtCostAmount, "0.00")
        Me.txtCourtCostAmount.Size = New System.Drawing.Size(55, 20)
        Me.txtCourtCostAmount.TabIndex = 0
        Me.txtCourtCostAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCCAmt
        '
        Me.lblCCAmt.AutoSize = True
        Me.lblCCAmt.BackColor = System.Drawing.Color.Transparent
        Me.lblCCAmt.Location = New System.Drawing.Point(6, 17)
        Me.lblCCAmt.Name = "lblCCAmt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCCAmt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCCAmt, "")
        Me.lblCCAmt.Size = New System.Drawing.Size(61, 13)
        Me.lblCCAmt.TabIndex = 131
        Me.lblCCAmt.Text = "Court Costs"
        '
        'txtFineAmount
        '
        Me.txtFineAmount.Location = New System.Drawing.Point(171, 42)
        Me.txtFineAmount.Name = "txtFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtFineAmount, "FineAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtFineAmount, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtFineAmount, "0.00")
        Me.txtFineAmount.Size = New System.Drawing.Size(55, 20)
        Me.txtFineAmount.TabIndex = 1
        Me.txtFineAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFineAmount
        '
        Me.lblFineAmount.AutoSize = True
        Me.lblFineAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblFineAmount.Location = New System.Drawing.Point(6, 45)
        Me.lblFineAmount.Name = "lblFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFineAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFineAmount, "")
        Me.lblFineAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblFineAmount.TabIndex = 129
        Me.lblFineAmount.Text = "Fine Amount"
        '
        'UltraGroupBox8
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox8.Appearance = Appearance6
        Me.UltraGroupBox8.Controls.Add(Me.pptCountyOfSupervision)
        Me.UltraGroupBox8.Controls.Add(Me.lblCommunityServiceHours)
        Me.UltraGroupBox8.Controls.Add(Me.lblCountyOfSuper)
        Me.UltraGroupBox8.Controls.Add(Me.lblCostOfSupervision)
        Me.UltraGroupBox8.Controls.Add(Me.txtCostOfSupervisionRate)
        Me.UltraGroupBox8.Controls.Add(Me.txtCommunityServiceHours)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(458, 272)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox8, "")
        Me.UltraGroupBox8.Size = New System.Drawing.Size(264, 122)
        Me.UltraGroupBox8.TabIndex = 6
        Me.UltraGroupBox8.Text = "Community Service"
        Me.UltraGroupBox8.UseMnemonic = False
        '
        'pptCountyOfSupervision
        '
        Me.pptCountyOfSupervision.DisplayClassObject = Nothing
        Me.pptCountyOfSupervision.Location = New System.Drawing.Point(140, 18)
        Me.pptCountyOfSupervision.Name = "pptCountyOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pptCountyOfSupervision, "CountyOfSupervision")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pptCountyOfSupervision, "ClassObject")
        Me.pptCountyOfSupervision.FENRIZADisplayClass = "G.Counties"
        Me.pptCountyOfSupervision.FENRIZADisplayMember = "CountyName"
        Me.pptCountyOfSupervision.FENRIZAFilter.Field = Nothing
        Me.pptCountyOfSupervision.FENRIZAFilter.Value = Nothing
        Me.pptCountyOfSupervision.FENRIZAValueMember = "CountyID"
        Me.pptCountyOfSupervision.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pptCountyOfSupervision.Size = New System.Drawing.Size(83, 20)
        Me.pptCountyOfSupervision.TabIndex = 0
        Me.pptCountyOfSupervision.Value = ""
        '
        'lblCommunityServiceHours
        '
        Me.lblCommunityServiceHours.AutoSize = True
        Me.lblCommunityServiceHours.Location = New System.Drawing.Point(6, 74)
        Me.lblCommunityServiceHours.Name = "lblCommunityServiceHours"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCommunityServiceHours, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCommunityServiceHours, "")
        Me.lblCommunityServiceHours.Size = New System.Drawing.Size(128, 13)
        Me.lblCommunityServiceHours.TabIndex = 82
        Me.lblCommunityServiceHours.Text = "Community Service Hours"
        '
        'lblCountyOfSuper
        '
        Me.lblCountyOfSuper.AutoSize = True
        Me.lblCountyOfSuper.Location = New System.Drawing.Point(22, 21)
        Me.lblCountyOfSuper.Name = "lblCountyOfSuper"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCountyOfSuper, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCountyOfSuper, "")
        Me.lblCountyOfSuper.Size = New System.Drawing.Size(112, 13)
        Me.lblCountyOfSuper.TabIndex = 78
        Me.lblCountyOfSuper.Text = "County Of Super&vision"
        '
        'lblCostOfSupervision
        '
        Me.lblCostOfSupervision.AutoSize = True
        Me.lblCostOfSupervision.Location = New System.Drawing.Point(34, 47)
        Me.lblCostOfSupervision.Name = "lblCostOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCostOfSupervision, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCostOfSupervision, "")
        Me.lblCostOfSupervision.Size = New System.Drawing.Size(100, 13)
        Me.lblCostOfSupervision.TabIndex = 83
        Me.lblCostOfSupervision.Text = "Cost Of Supervision"
        '
        'txtCostOfSupervisionRate
        '
        Me.txtCostOfSupervisionRate.Location = New System.Drawing.Point(140, 44)
        Me.txtCostOfSupervisionRate.Name = "txtCostOfSupervisionRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCostOfSupervisionRate, "CostOfSupervisionRate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCostOfSupervisionRate, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtCostOfSupervisionRate, "0.00")
        Me.txtCostOfSupervisionRate.Size = New System.Drawing.Size(83, 20)
        Me.txtCostOfSupervisionRate.TabIndex = 1
        Me.txtCostOfSupervisionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityServiceHours
        '
        Me.txtCommunityServiceHours.Location = New System.Drawing.Point(140, 70)
        Me.txtCommunityServiceHours.Name = "txtCommunityServiceHours"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityServiceHours, "CommunityServiceHours")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityServiceHours, "ClassObject")
        Me.txtCommunityServiceHours.Size = New System.Drawing.Size(83, 20)
        Me.txtCommunityServiceHours.TabIndex = 2
        Me.txtCommunityServiceHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraGroupBox7
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox7.Appearance = Appearance7
        Me.UltraGroupBox7.Controls.Add(Me.btnSpecialProvisionsEdit)
        Me.UltraGroupBox7.Controls.Add(Me.lstSpecialProvisions)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(458, 106)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox7, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox7, "")
        Me.UltraGroupBox7.Size = New System.Drawing.Size(264, 104)
        Me.UltraGroupBox7.TabIndex = 4
        Me.UltraGroupBox7.Text = "Special Provisions"
        Me.UltraGroupBox7.UseMnemonic = False
        '
        'btnSpecialProvisionsEdit
        '
        Me.btnSpecialProvisionsEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSpecialProvisionsEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpecialProvisionsEdit.Image = My.Resources.Resources.Window_Search_16
        Me.btnSpecialProvisionsEdit.Location = New System.Drawing.Point(229, 16)
        Me.btnSpecialProvisionsEdit.Name = "btnSpecialProvisionsEdit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSpecialProvisionsEdit, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSpecialProvisionsEdit, "")
        Me.btnSpecialProvisionsEdit.Size = New System.Drawing.Size(19, 19)
        Me.btnSpecialProvisionsEdit.TabIndex = 9
        Me.btnSpecialProvisionsEdit.TabStop = False
        '
        'lstSpecialProvisions
        '
        Me.lstSpecialProvisions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSpecialProvisions.BackColor = System.Drawing.Color.White
        Me.lstSpecialProvisions.FormattingEnabled = True
        Me.lstSpecialProvisions.Location = New System.Drawing.Point(6, 16)
        Me.lstSpecialProvisions.Name = "lstSpecialProvisions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lstSpecialProvisions, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lstSpecialProvisions, "")
        Me.lstSpecialProvisions.Size = New System.Drawing.Size(217, 82)
        Me.lstSpecialProvisions.TabIndex = 0
        '
        'UltraGroupBox6
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox6.Appearance = Appearance8
        Me.UltraGroupBox6.Controls.Add(Me.btnProvisionsEdit)
        Me.UltraGroupBox6.Controls.Add(Me.lstProvisions)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(458, 3)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox6, "")
        Me.UltraGroupBox6.Size = New System.Drawing.Size(264, 104)
        Me.UltraGroupBox6.TabIndex = 3
        Me.UltraGroupBox6.Text = "Provisions"
        Me.UltraGroupBox6.UseMnemonic = False
        '
        'btnProvisionsEdit
        '
        Me.btnProvisionsEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProvisionsEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProvisionsEdit.Image = My.Resources.Resources.Window_Search_16
        Me.btnProvisionsEdit.Location = New System.Drawing.Point(229, 17)
        Me.btnProvisionsEdit.Name = "btnProvisionsEdit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnProvisionsEdit, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnProvisionsEdit, "")
        Me.btnProvisionsEdit.Size = New System.Drawing.Size(19, 19)
        Me.btnProvisionsEdit.TabIndex = 9
        Me.btnProvisionsEdit.TabStop = False
        '
        'lstProvisions
        '
        Me.lstProvisions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstProvisions.BackColor = System.Drawing.Color.White
        Me.lstProvisions.FormattingEnabled = True
        Me.lstProvisions.Location = New System.Drawing.Point(6, 16)
        Me.lstProvisions.Name = "lstProvisions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lstProvisions, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lstProvisions, "")
        Me.lstProvisions.Size = New System.Drawing.Size(217, 82)
        Me.lstProvisions.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance9
        Me.UltraGroupBox1.Controls.Add(Me.btnProbationConditionsEdit)
        Me.UltraGroupBox1.Controls.Add(Me.lstProbationConditions)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(458, 209)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox1, "")
        Me.UltraGroupBox1.Size = New System.Drawing.Size(264, 64)
        Me.UltraGroupBox1.TabIndex = 5
        Me.UltraGroupBox1.Text = "Probation Conditions"
        Me.UltraGroupBox1.UseMnemonic = False
        '
        'btnProbationConditionsEdit
        '
        Me.btnProbationConditionsEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProbationConditionsEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProbationConditionsEdit.Image = My.Resources.Resources.Window_Search_16
        Me.btnProbationConditionsEdit.Location = New System.Drawing.Point(229, 16)
        Me.btnProbationConditionsEdit.Name = "btnProbationConditionsEdit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnProbationConditionsEdit, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnProbationConditionsEdit, "")
        Me.btnProbationConditionsEdit.Size = New System.Drawing.Size(19, 19)
        Me.btnProbationConditionsEdit.TabIndex = 9
        Me.btnProbationConditionsEdit.TabStop = False
        '
        'lstProbationConditions
        '
        Me.lstProbationConditions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstProbationConditions.BackColor = System.Drawing.Color.White
        Me.lstProbationConditions.FormattingEnabled = True
        Me.lstProbationConditions.Location = New System.Drawing.Point(6, 16)
        Me.lstProbationConditions.Name = "lstProbationConditions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lstProbationConditions, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lstProbationConditions, "")
        Me.lstProbationConditions.Size = New System.Drawing.Size(217, 43)
        Me.lstProbationConditions.TabIndex = 0
        '
        'ucCriminalSentencing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.UltraGroupBox12)
        Me.Controls.Add(Me.UltraGroupBox10)
        Me.Controls.Add(Me.CourtCostFinesUltraGroupBox)
        Me.Controls.Add(Me.UltraGroupBox8)
        Me.Controls.Add(Me.UltraGroupBox7)
        Me.Controls.Add(Me.UltraGroupBox6)
        Me.Controls.Add(Me.LengthGroupBox)
        Me.Controls.Add(Me.UltraGroupBox11)
        Me.Controls.Add(Me.UltraGroupBox5)
        Me.Name = "ucCriminalSentencing"
        Me.Size = New System.Drawing.Size(1000, 496)
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        Me.LengthGroupBox.ResumeLayout(False)
        Me.LengthGroupBox.PerformLayout()
        CType(Me.picJail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProbation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox12.ResumeLayout(False)
        Me.UltraGroupBox12.PerformLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox10.ResumeLayout(False)
        Me.UltraGroupBox10.PerformLayout()
        CType(Me.CourtCostFinesUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CourtCostFinesUltraGroupBox.ResumeLayout(False)
        Me.CourtCostFinesUltraGroupBox.PerformLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        CType(Me.btnSpecialProvisionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        CType(Me.btnProvisionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.btnProbationConditionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
