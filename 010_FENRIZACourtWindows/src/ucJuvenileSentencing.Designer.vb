<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucJuvenileSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                If (Not _DLSuspensionDatesHelper Is Nothing) Then
                    _DLSuspensionDatesHelper.RemoveControls(GroupBoxLength)
                    _DLSuspensionDatesHelper.Dispose()
                End If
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Me.GroupBoxLength = New System.Windows.Forms.GroupBox()
        Me.picJail = New System.Windows.Forms.PictureBox()
        Me.picProbation = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLicenseSuspendedDays = New System.Windows.Forms.TextBox()
        Me.cboLicenseSuspendedCode = New System.Windows.Forms.ComboBox()
        Me.cboMaxConfinementCode = New System.Windows.Forms.ComboBox()
        Me.txtMaxConfinementYears = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementDays = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboProbationCode = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.txtProbationLengthYears = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthMonths = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthDays = New System.Windows.Forms.TextBox()
        Me.btnDLSuspension = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLicenseSuspendedMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedYears = New System.Windows.Forms.TextBox()
        Me.chkNonJudicial = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.luDLActionCode = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkAltCourtSanction = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkJudicialWarning = New System.Windows.Forms.CheckBox()
        Me.cboCreditTimeServedCode = New System.Windows.Forms.ComboBox()
        Me.txtCreditTimeServedDays = New System.Windows.Forms.TextBox()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.luFollowedBy = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luCommitment = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luProbation = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.UltraGroupBox10 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkLicenseReceivedByCourt = New System.Windows.Forms.CheckBox()
        Me.chkDLReExam = New System.Windows.Forms.CheckBox()
        Me.chkGdlnsWaived = New System.Windows.Forms.CheckBox()
        Me.lblSentencingJudge = New System.Windows.Forms.Label()
        Me.ptlJudgeName = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttSentencingJudgeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pptCountyOfSupervision = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblCommunityServiceHours = New System.Windows.Forms.Label()
        Me.lblCountyOfSuper = New System.Windows.Forms.Label()
        Me.lblCostOfSupervision = New System.Windows.Forms.Label()
        Me.txtCostOfSupervisionRate = New System.Windows.Forms.TextBox()
        Me.txtCommunityServiceHours = New System.Windows.Forms.TextBox()
        Me.CourtCostFinesUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtRestitutionAmountSentencing = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTotalCCFine = New System.Windows.Forms.TextBox()
        Me.lblTotalAmt = New System.Windows.Forms.Label()
        Me.txtCourtCostAmount = New System.Windows.Forms.TextBox()
        Me.lblCCAmt = New System.Windows.Forms.Label()
        Me.txtFineAmount = New System.Windows.Forms.TextBox()
        Me.lblFineAmount = New System.Windows.Forms.Label()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnProbationConditionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstProbationConditions = New System.Windows.Forms.ListBox()
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnSpecialProvisionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstSpecialProvisions = New System.Windows.Forms.ListBox()
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnProvisionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstProvisions = New System.Windows.Forms.ListBox()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        Me.GroupBoxLength.SuspendLayout()
        CType(Me.picJail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProbation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox10.SuspendLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.CourtCostFinesUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CourtCostFinesUltraGroupBox.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.btnProbationConditionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.btnSpecialProvisionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.btnProvisionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.UltraGroupBox11.Location = New System.Drawing.Point(249, 3)
        Me.UltraGroupBox11.Name = "UltraGroupBox11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox11, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox11, "")
        Me.UltraGroupBox11.Size = New System.Drawing.Size(203, 125)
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
        Me.cdbProbationEndDate.TabIndex = 3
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
        Me.lblProbationEndDate.TabIndex = 46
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
        Me.cdbProbationStartDate.TabIndex = 2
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
        Me.lblProbationStartDate.TabIndex = 44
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
        Me.ptdSentenceImposedDate.TabIndex = 0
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
        Me.ptdSentenceEffectiveDate.TabIndex = 1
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
        Me.UltraGroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox5, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox5, "")
        Me.UltraGroupBox5.Size = New System.Drawing.Size(240, 125)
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
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboChargeCount, "SentenceStatusChargeCount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboChargeCount, "ClassObject")
        Me.cboChargeCount.Size = New System.Drawing.Size(71, 21)
        Me.cboChargeCount.TabIndex = 2
        '
        'luSentenceStatus
        '
        Me.luSentenceStatus.AllowedLookupCodes = ""
        Me.luSentenceStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luSentenceStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luSentenceStatus.FormattingEnabled = True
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
        'GroupBoxLength
        '
        Me.GroupBoxLength.Controls.Add(Me.picJail)
        Me.GroupBoxLength.Controls.Add(Me.picProbation)
        Me.GroupBoxLength.Controls.Add(Me.Label14)
        Me.GroupBoxLength.Controls.Add(Me.Label13)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseSuspendedDays)
        Me.GroupBoxLength.Controls.Add(Me.cboLicenseSuspendedCode)
        Me.GroupBoxLength.Controls.Add(Me.cboMaxConfinementCode)
        Me.GroupBoxLength.Controls.Add(Me.txtMaxConfinementYears)
        Me.GroupBoxLength.Controls.Add(Me.txtMaxConfinementMonths)
        Me.GroupBoxLength.Controls.Add(Me.txtMaxConfinementDays)
        Me.GroupBoxLength.Controls.Add(Me.Label38)
        Me.GroupBoxLength.Controls.Add(Me.cboProbationCode)
        Me.GroupBoxLength.Controls.Add(Me.Label12)
        Me.GroupBoxLength.Controls.Add(Me.lblMonths)
        Me.GroupBoxLength.Controls.Add(Me.lblYears)
        Me.GroupBoxLength.Controls.Add(Me.txtProbationLengthYears)
        Me.GroupBoxLength.Controls.Add(Me.txtProbationLengthMonths)
        Me.GroupBoxLength.Controls.Add(Me.txtProbationLengthDays)
        Me.GroupBoxLength.Controls.Add(Me.btnDLSuspension)
        Me.GroupBoxLength.Controls.Add(Me.Label10)
        Me.GroupBoxLength.Controls.Add(Me.Label9)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseSuspendedMonths)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseSuspendedYears)
        Me.GroupBoxLength.Controls.Add(Me.chkNonJudicial)
        Me.GroupBoxLength.Controls.Add(Me.Label8)
        Me.GroupBoxLength.Controls.Add(Me.luDLActionCode)
        Me.GroupBoxLength.Controls.Add(Me.Label37)
        Me.GroupBoxLength.Controls.Add(Me.chkAltCourtSanction)
        Me.GroupBoxLength.Controls.Add(Me.Label7)
        Me.GroupBoxLength.Controls.Add(Me.chkJudicialWarning)
        Me.GroupBoxLength.Controls.Add(Me.cboCreditTimeServedCode)
        Me.GroupBoxLength.Controls.Add(Me.txtCreditTimeServedDays)
        Me.GroupBoxLength.Controls.Add(Me.lblDays)
        Me.GroupBoxLength.Controls.Add(Me.Label5)
        Me.GroupBoxLength.Controls.Add(Me.Label4)
        Me.GroupBoxLength.Controls.Add(Me.Label3)
        Me.GroupBoxLength.Controls.Add(Me.Label2)
        Me.GroupBoxLength.Controls.Add(Me.luFollowedBy)
        Me.GroupBoxLength.Controls.Add(Me.luCommitment)
        Me.GroupBoxLength.Controls.Add(Me.Label1)
        Me.GroupBoxLength.Controls.Add(Me.luProbation)
        Me.GroupBoxLength.Controls.Add(Me.Label20)
        Me.GroupBoxLength.Controls.Add(Me.Label34)
        Me.GroupBoxLength.Controls.Add(Me.Label6)
        Me.GroupBoxLength.Location = New System.Drawing.Point(3, 134)
        Me.GroupBoxLength.Name = "GroupBoxLength"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.GroupBoxLength, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.GroupBoxLength, Nothing)
        Me.GroupBoxLength.Size = New System.Drawing.Size(449, 265)
        Me.GroupBoxLength.TabIndex = 2
        Me.GroupBoxLength.TabStop = False
        Me.GroupBoxLength.Text = "Terms"
        '
        'picJail
        '
        Me.picJail.Image = My.Resources.Resources.Citation_16
        Me.picJail.Location = New System.Drawing.Point(11, 55)
        Me.picJail.Name = "picJail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picJail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picJail, Nothing)
        Me.picJail.Size = New System.Drawing.Size(13, 16)
        Me.picJail.TabIndex = 226
        Me.picJail.TabStop = False
        Me.picJail.Tag = "JA"
        Me.BaseTooltip.SetToolTip(Me.picJail, "Sentence Status - JAIL")
        '
        'picProbation
        '
        Me.picProbation.Image = My.Resources.Resources.Citation_16
        Me.picProbation.Location = New System.Drawing.Point(11, 28)
        Me.picProbation.Name = "picProbation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picProbation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picProbation, Nothing)
        Me.picProbation.Size = New System.Drawing.Size(13, 16)
        Me.picProbation.TabIndex = 225
        Me.picProbation.TabStop = False
        Me.picProbation.Tag = "PB"
        Me.BaseTooltip.SetToolTip(Me.picProbation, "Sentence Status - PROBATION")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(208, 211)
        Me.Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label14, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, "")
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 224
        Me.Label14.Text = "Code"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(392, 211)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, "")
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 223
        Me.Label13.Text = "Days"
        '
        'txtLicenseSuspendedDays
        '
        Me.txtLicenseSuspendedDays.Location = New System.Drawing.Point(381, 228)
        Me.txtLicenseSuspendedDays.Name = "txtLicenseSuspendedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedDays, "LicenseSuspendedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedDays, "ClassObject")
        Me.txtLicenseSuspendedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedDays.TabIndex = 20
        Me.txtLicenseSuspendedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboLicenseSuspendedCode
        '
        Me.cboLicenseSuspendedCode.DisplayMember = "Name"
        Me.cboLicenseSuspendedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLicenseSuspendedCode.DropDownWidth = 200
        Me.cboLicenseSuspendedCode.FormattingEnabled = True
        Me.cboLicenseSuspendedCode.Location = New System.Drawing.Point(188, 227)
        Me.cboLicenseSuspendedCode.Name = "cboLicenseSuspendedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLicenseSuspendedCode, "LicenseSuspendedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLicenseSuspendedCode, "ClassObject")
        Me.cboLicenseSuspendedCode.Size = New System.Drawing.Size(72, 21)
        Me.cboLicenseSuspendedCode.TabIndex = 17
        Me.cboLicenseSuspendedCode.ValueMember = "Value"
        '
        'cboMaxConfinementCode
        '
        Me.cboMaxConfinementCode.DisplayMember = "Name"
        Me.cboMaxConfinementCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxConfinementCode.DropDownWidth = 200
        Me.cboMaxConfinementCode.FormattingEnabled = True
        Me.cboMaxConfinementCode.Location = New System.Drawing.Point(188, 79)
        Me.cboMaxConfinementCode.Name = "cboMaxConfinementCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboMaxConfinementCode, "MaxConfinementCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboMaxConfinementCode, "ClassObject")
        Me.cboMaxConfinementCode.Size = New System.Drawing.Size(72, 21)
        Me.cboMaxConfinementCode.TabIndex = 7
        Me.cboMaxConfinementCode.ValueMember = "Value"
        '
        'txtMaxConfinementYears
        '
        Me.txtMaxConfinementYears.Location = New System.Drawing.Point(266, 79)
        Me.txtMaxConfinementYears.Name = "txtMaxConfinementYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementYears, "MaxConfinementYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementYears, "ClassObject")
        Me.txtMaxConfinementYears.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementYears.TabIndex = 8
        Me.txtMaxConfinementYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementMonths
        '
        Me.txtMaxConfinementMonths.Location = New System.Drawing.Point(323, 79)
        Me.txtMaxConfinementMonths.Name = "txtMaxConfinementMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementMonths, "MaxConfinementMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementMonths, "ClassObject")
        Me.txtMaxConfinementMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementMonths.TabIndex = 9
        Me.txtMaxConfinementMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxConfinementDays
        '
        Me.txtMaxConfinementDays.Location = New System.Drawing.Point(382, 79)
        Me.txtMaxConfinementDays.Name = "txtMaxConfinementDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxConfinementDays, "MaxConfinementDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxConfinementDays, "ClassObject")
        Me.txtMaxConfinementDays.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxConfinementDays.TabIndex = 10
        Me.txtMaxConfinementDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(208, 12)
        Me.Label38.Name = "Label38"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label38, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label38, "")
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 216
        Me.Label38.Text = "Code"
        '
        'cboProbationCode
        '
        Me.cboProbationCode.DisplayMember = "Name"
        Me.cboProbationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProbationCode.DropDownWidth = 200
        Me.cboProbationCode.FormattingEnabled = True
        Me.cboProbationCode.Location = New System.Drawing.Point(188, 28)
        Me.cboProbationCode.Name = "cboProbationCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboProbationCode, "ProbationLengthCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboProbationCode, "ClassObject")
        Me.cboProbationCode.Size = New System.Drawing.Size(72, 21)
        Me.cboProbationCode.TabIndex = 1
        Me.cboProbationCode.ValueMember = "Value"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(392, 11)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, "")
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 215
        Me.Label12.Text = "Days"
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(327, 11)
        Me.lblMonths.Name = "lblMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMonths, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMonths, "")
        Me.lblMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblMonths.TabIndex = 214
        Me.lblMonths.Text = "Months"
        '
        'lblYears
        '
        Me.lblYears.AutoSize = True
        Me.lblYears.Location = New System.Drawing.Point(274, 11)
        Me.lblYears.Name = "lblYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblYears, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblYears, "")
        Me.lblYears.Size = New System.Drawing.Size(34, 13)
        Me.lblYears.TabIndex = 213
        Me.lblYears.Text = "Years"
        '
        'txtProbationLengthYears
        '
        Me.txtProbationLengthYears.Location = New System.Drawing.Point(266, 28)
        Me.txtProbationLengthYears.Name = "txtProbationLengthYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthYears, "ProbationLengthYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthYears, "ClassObject")
        Me.txtProbationLengthYears.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthYears.TabIndex = 2
        Me.txtProbationLengthYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthMonths
        '
        Me.txtProbationLengthMonths.Location = New System.Drawing.Point(323, 28)
        Me.txtProbationLengthMonths.Name = "txtProbationLengthMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthMonths, "ProbationLengthMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthMonths, "ClassObject")
        Me.txtProbationLengthMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthMonths.TabIndex = 3
        Me.txtProbationLengthMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthDays
        '
        Me.txtProbationLengthDays.Location = New System.Drawing.Point(381, 28)
        Me.txtProbationLengthDays.Name = "txtProbationLengthDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthDays, "ProbationLengthDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthDays, "ClassObject")
        Me.txtProbationLengthDays.Size = New System.Drawing.Size(51, 20)
        Me.txtProbationLengthDays.TabIndex = 4
        Me.txtProbationLengthDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDLSuspension
        '
        Me.btnDLSuspension.AutoSize = True
        Me.btnDLSuspension.Location = New System.Drawing.Point(26, 231)
        Me.btnDLSuspension.Name = "btnDLSuspension"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDLSuspension, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDLSuspension, "")
        Me.btnDLSuspension.Size = New System.Drawing.Size(79, 13)
        Me.btnDLSuspension.TabIndex = 208
        Me.btnDLSuspension.Text = "DL Suspension"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(327, 211)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, "")
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 207
        Me.Label10.Text = "Months"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(274, 211)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, "")
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 206
        Me.Label9.Text = "Years"
        '
        'txtLicenseSuspendedMonths
        '
        Me.txtLicenseSuspendedMonths.Location = New System.Drawing.Point(323, 228)
        Me.txtLicenseSuspendedMonths.Name = "txtLicenseSuspendedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedMonths, "LicenseSuspendedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedMonths, "ClassObject")
        Me.txtLicenseSuspendedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedMonths.TabIndex = 19
        Me.txtLicenseSuspendedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedYears
        '
        Me.txtLicenseSuspendedYears.Location = New System.Drawing.Point(266, 228)
        Me.txtLicenseSuspendedYears.Name = "txtLicenseSuspendedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedYears, "LicenseSuspendedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedYears, "ClassObject")
        Me.txtLicenseSuspendedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedYears.TabIndex = 18
        Me.txtLicenseSuspendedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkNonJudicial
        '
        Me.chkNonJudicial.AutoSize = True
        Me.chkNonJudicial.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNonJudicial.Location = New System.Drawing.Point(36, 186)
        Me.chkNonJudicial.Name = "chkNonJudicial"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkNonJudicial, "NonJudicial")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkNonJudicial, "ClassObject")
        Me.chkNonJudicial.Size = New System.Drawing.Size(87, 17)
        Me.chkNonJudicial.TabIndex = 15
        Me.chkNonJudicial.Text = "Non-Judicial "
        Me.chkNonJudicial.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(8, 195)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, "")
        Me.Label8.Size = New System.Drawing.Size(433, 13)
        Me.Label8.TabIndex = 203
        Me.Label8.Text = "_______________________________________________________________________"
        '
        'luDLActionCode
        '
        Me.luDLActionCode.AllowedLookupCodes = ""
        Me.luDLActionCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luDLActionCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luDLActionCode.DropDownWidth = 200
        Me.luDLActionCode.FormattingEnabled = True
        Me.luDLActionCode.InGrid = False
        Me.luDLActionCode.Location = New System.Drawing.Point(109, 227)
        Me.luDLActionCode.LookupGroup = "JuvenileDLAction"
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
        Me.luDLActionCode.TabIndex = 16
        '
        'Label37
        '
        Me.Label37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(8, 238)
        Me.Label37.Name = "Label37"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label37, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label37, "")
        Me.Label37.Size = New System.Drawing.Size(433, 13)
        Me.Label37.TabIndex = 200
        Me.Label37.Text = "_______________________________________________________________________"
        '
        'chkAltCourtSanction
        '
        Me.chkAltCourtSanction.AutoSize = True
        Me.chkAltCourtSanction.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAltCourtSanction.Location = New System.Drawing.Point(9, 160)
        Me.chkAltCourtSanction.Name = "chkAltCourtSanction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkAltCourtSanction, "AlternativeCourtSanction")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkAltCourtSanction, "ClassObject")
        Me.chkAltCourtSanction.Size = New System.Drawing.Size(114, 17)
        Me.chkAltCourtSanction.TabIndex = 14
        Me.chkAltCourtSanction.Text = "Alt. Court Sanction"
        Me.chkAltCourtSanction.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 169)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, "")
        Me.Label7.Size = New System.Drawing.Size(433, 13)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "_______________________________________________________________________"
        '
        'chkJudicialWarning
        '
        Me.chkJudicialWarning.AutoSize = True
        Me.chkJudicialWarning.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkJudicialWarning.Location = New System.Drawing.Point(19, 136)
        Me.chkJudicialWarning.Name = "chkJudicialWarning"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkJudicialWarning, "JudicialWarning")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkJudicialWarning, "ClassObject")
        Me.chkJudicialWarning.Size = New System.Drawing.Size(104, 17)
        Me.chkJudicialWarning.TabIndex = 13
        Me.chkJudicialWarning.Text = "Judicial Warning"
        Me.chkJudicialWarning.UseVisualStyleBackColor = True
        '
        'cboCreditTimeServedCode
        '
        Me.cboCreditTimeServedCode.DisplayMember = "Name"
        Me.cboCreditTimeServedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCreditTimeServedCode.DropDownWidth = 200
        Me.cboCreditTimeServedCode.FormattingEnabled = True
        Me.cboCreditTimeServedCode.Location = New System.Drawing.Point(109, 107)
        Me.cboCreditTimeServedCode.Name = "cboCreditTimeServedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCreditTimeServedCode, "CreditTimeServedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCreditTimeServedCode, "ClassObject")
        Me.cboCreditTimeServedCode.Size = New System.Drawing.Size(127, 21)
        Me.cboCreditTimeServedCode.TabIndex = 11
        Me.cboCreditTimeServedCode.ValueMember = "Value"
        '
        'txtCreditTimeServedDays
        '
        Me.txtCreditTimeServedDays.Location = New System.Drawing.Point(327, 107)
        Me.txtCreditTimeServedDays.Name = "txtCreditTimeServedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCreditTimeServedDays, "CreditTimeServedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCreditTimeServedDays, "ClassObject")
        Me.txtCreditTimeServedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtCreditTimeServedDays.TabIndex = 12
        Me.txtCreditTimeServedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(289, 111)
        Me.lblDays.Name = "lblDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDays, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDays, "")
        Me.lblDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDays.TabIndex = 193
        Me.lblDays.Text = "Days"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 111)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, "")
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "Credit Time Served"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(257, 60)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, "")
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 189
        Me.Label4.Text = "Followed By"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(41, 57)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, "")
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 188
        Me.Label3.Text = "Commitment"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(53, 31)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "")
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 187
        Me.Label2.Text = "Probation"
        '
        'luFollowedBy
        '
        Me.luFollowedBy.AllowedLookupCodes = ""
        Me.luFollowedBy.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luFollowedBy.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luFollowedBy.DropDownWidth = 200
        Me.luFollowedBy.FormattingEnabled = True
        Me.luFollowedBy.InGrid = False
        Me.luFollowedBy.Location = New System.Drawing.Point(327, 54)
        Me.luFollowedBy.LookupGroup = "JuvenileFollowedBy"
        Me.luFollowedBy.MaxWidth = 106
        Me.luFollowedBy.Name = "luFollowedBy"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luFollowedBy, "FollowedBy")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luFollowedBy, "ClassObject")
        Me.luFollowedBy.ReadOnly = False
        Me.luFollowedBy.SelectedCode = ""
        Me.luFollowedBy.SelectedItem = Nothing
        Me.luFollowedBy.SelectedValue = ""
        Me.luFollowedBy.Size = New System.Drawing.Size(106, 21)
        Me.luFollowedBy.TabAfterSelection = False
        Me.luFollowedBy.TabIndex = 6
        '
        'luCommitment
        '
        Me.luCommitment.AllowedLookupCodes = ""
        Me.luCommitment.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luCommitment.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCommitment.DropDownWidth = 200
        Me.luCommitment.FormattingEnabled = True
        Me.luCommitment.InGrid = False
        Me.luCommitment.Location = New System.Drawing.Point(109, 55)
        Me.luCommitment.LookupGroup = "JuvenileCommitment"
        Me.luCommitment.MaxWidth = 127
        Me.luCommitment.Name = "luCommitment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCommitment, "ConfinementTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCommitment, "ClassObject")
        Me.luCommitment.ReadOnly = False
        Me.luCommitment.SelectedCode = ""
        Me.luCommitment.SelectedItem = Nothing
        Me.luCommitment.SelectedValue = ""
        Me.luCommitment.Size = New System.Drawing.Size(127, 21)
        Me.luCommitment.TabAfterSelection = False
        Me.luCommitment.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 91)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(433, 13)
        Me.Label1.TabIndex = 185
        Me.Label1.Text = "_______________________________________________________________________"
        '
        'luProbation
        '
        Me.luProbation.AllowedLookupCodes = ""
        Me.luProbation.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luProbation.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luProbation.DropDownWidth = 200
        Me.luProbation.FormattingEnabled = True
        Me.luProbation.InGrid = False
        Me.luProbation.Location = New System.Drawing.Point(109, 28)
        Me.luProbation.LookupGroup = "JuvenileProbation"
        Me.luProbation.MaxWidth = 73
        Me.luProbation.Name = "luProbation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luProbation, "ProbationTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luProbation, "ClassObject")
        Me.luProbation.ReadOnly = False
        Me.luProbation.SelectedCode = ""
        Me.luProbation.SelectedItem = Nothing
        Me.luProbation.SelectedValue = ""
        Me.luProbation.Size = New System.Drawing.Size(73, 21)
        Me.luProbation.TabAfterSelection = False
        Me.luProbation.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(8, 38)
        Me.Label20.Name = "Label20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label20, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label20, "")
        Me.Label20.Size = New System.Drawing.Size(433, 13)
        Me.Label20.TabIndex = 182
        Me.Label20.Text = "_______________________________________________________________________"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(8, 117)
        Me.Label34.Name = "Label34"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label34, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label34, "")
        Me.Label34.Size = New System.Drawing.Size(433, 13)
        Me.Label34.TabIndex = 194
        Me.Label34.Text = "_______________________________________________________________________"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 143)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, "")
        Me.Label6.Size = New System.Drawing.Size(433, 13)
        Me.Label6.TabIndex = 196
        Me.Label6.Text = "_______________________________________________________________________"
        '
        'UltraGroupBox10
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox10.Appearance = Appearance3
        Me.UltraGroupBox10.Controls.Add(Me.chkLicenseReceivedByCourt)
        Me.UltraGroupBox10.Controls.Add(Me.chkDLReExam)
        Me.UltraGroupBox10.Controls.Add(Me.chkGdlnsWaived)
        Me.UltraGroupBox10.Controls.Add(Me.lblSentencingJudge)
        Me.UltraGroupBox10.Controls.Add(Me.ptlJudgeName)
        Me.UltraGroupBox10.Controls.Add(Me.pttSentencingJudgeID)
        Me.UltraGroupBox10.Location = New System.Drawing.Point(458, 265)
        Me.UltraGroupBox10.Name = "UltraGroupBox10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox10, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox10, "")
        Me.UltraGroupBox10.Size = New System.Drawing.Size(256, 134)
        Me.UltraGroupBox10.TabIndex = 5
        Me.UltraGroupBox10.Text = "Other"
        Me.UltraGroupBox10.UseMnemonic = False
        '
        'chkLicenseReceivedByCourt
        '
        Me.chkLicenseReceivedByCourt.AutoSize = True
        Me.chkLicenseReceivedByCourt.Location = New System.Drawing.Point(23, 86)
        Me.chkLicenseReceivedByCourt.Name = "chkLicenseReceivedByCourt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkLicenseReceivedByCourt, "LicenseReceivedByCourt")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkLicenseReceivedByCourt, "ClassObject")
        Me.chkLicenseReceivedByCourt.Size = New System.Drawing.Size(155, 17)
        Me.chkLicenseReceivedByCourt.TabIndex = 3
        Me.chkLicenseReceivedByCourt.Text = "License Received By Court"
        Me.chkLicenseReceivedByCourt.UseVisualStyleBackColor = True
        '
        'chkDLReExam
        '
        Me.chkDLReExam.AutoSize = True
        Me.chkDLReExam.BackColor = System.Drawing.Color.Transparent
        Me.chkDLReExam.Location = New System.Drawing.Point(144, 22)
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
        Me.chkGdlnsWaived.Location = New System.Drawing.Point(23, 22)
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
        Me.lblSentencingJudge.Location = New System.Drawing.Point(20, 44)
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
        Me.ptlJudgeName.Location = New System.Drawing.Point(87, 62)
        Me.ptlJudgeName.Name = "ptlJudgeName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlJudgeName, "SentencingJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlJudgeName, "CaseCharge")
        Me.ptlJudgeName.FENRIZADisplayClass = "g.PartyJudges"
        Me.ptlJudgeName.FENRIZADisplayField = "DisplayName"
        Me.ptlJudgeName.FENRIZAFilter.Field = Nothing
        Me.ptlJudgeName.FENRIZAFilter.Value = Nothing
        Me.ptlJudgeName.FENRIZAValueMember = "PartyID"
        Me.ptlJudgeName.Size = New System.Drawing.Size(93, 13)
        Me.ptlJudgeName.TabIndex = 4
        Me.ptlJudgeName.Text = "Sentencing Judge"
        Me.ptlJudgeName.Value = Nothing
        '
        'pttSentencingJudgeID
        '
        Me.pttSentencingJudgeID.DisplayClassObject = Nothing
        Me.pttSentencingJudgeID.Location = New System.Drawing.Point(23, 59)
        Me.pttSentencingJudgeID.Name = "pttSentencingJudgeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSentencingJudgeID, "SentencingJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSentencingJudgeID, "ClassObject")
        Me.pttSentencingJudgeID.FENRIZADisplayClass = "g.PartyJudges"
        Me.pttSentencingJudgeID.FENRIZADisplayMember = "PartyCode"
        Me.pttSentencingJudgeID.FENRIZAFilter.Field = Nothing
        Me.pttSentencingJudgeID.FENRIZAFilter.Value = Nothing
        Me.pttSentencingJudgeID.FENRIZAForceUpperCase = True
        Me.pttSentencingJudgeID.FENRIZAValueMember = "PartyID"
        Me.pttSentencingJudgeID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSentencingJudgeID.Size = New System.Drawing.Size(37, 20)
        Me.pttSentencingJudgeID.TabIndex = 2
        Me.pttSentencingJudgeID.Value = ""
        '
        'UltraGroupBox8
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox8.Appearance = Appearance4
        Me.UltraGroupBox8.Controls.Add(Me.pptCountyOfSupervision)
        Me.UltraGroupBox8.Controls.Add(Me.lblCommunityServiceHours)
        Me.UltraGroupBox8.Controls.Add(Me.lblCountyOfSuper)
        Me.UltraGroupBox8.Controls.Add(Me.lblCostOfSupervision)
        Me.UltraGroupBox8.Controls.Add(Me.txtCostOfSupervisionRate)
        Me.UltraGroupBox8.Controls.Add(Me.txtCommunityServiceHours)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(458, 134)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox8, "")
        Me.UltraGroupBox8.Size = New System.Drawing.Size(256, 125)
        Me.UltraGroupBox8.TabIndex = 4
        Me.UltraGroupBox8.Text = "Community Service"
        Me.UltraGroupBox8.UseMnemonic = False
        '
        'pptCountyOfSupervision
        '
        Me.pptCountyOfSupervision.DisplayClassObject = Nothing
        Me.pptCountyOfSupervision.Location = New System.Drawing.Point(146, 26)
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
        Me.lblCommunityServiceHours.Location = New System.Drawing.Point(12, 82)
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
        Me.lblCountyOfSuper.Location = New System.Drawing.Point(28, 29)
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
        Me.lblCostOfSupervision.Location = New System.Drawing.Point(40, 55)
        Me.lblCostOfSupervision.Name = "lblCostOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCostOfSupervision, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCostOfSupervision, "")
        Me.lblCostOfSupervision.Size = New System.Drawing.Size(100, 13)
        Me.lblCostOfSupervision.TabIndex = 83
        Me.lblCostOfSupervision.Text = "Cost Of Supervision"
        '
        'txtCostOfSupervisionRate
        '
        Me.txtCostOfSupervisionRate.Location = New System.Drawing.Point(146, 52)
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
        Me.txtCommunityServiceHours.Location = New System.Drawing.Point(146, 78)
        Me.txtCommunityServiceHours.Name = "txtCommunityServiceHours"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityServiceHours, "CommunityServiceHours")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityServiceHours, "ClassObject")
        Me.txtCommunityServiceHours.Size = New System.Drawing.Size(83, 20)
        Me.txtCommunityServiceHours.TabIndex = 2
        Me.txtCommunityServiceHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CourtCostFinesUltraGroupBox
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.CourtCostFinesUltraGroupBox.Appearance = Appearance5
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtRestitutionAmountSentencing)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.Label15)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtTotalCCFine)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblTotalAmt)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtCourtCostAmount)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblCCAmt)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtFineAmount)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblFineAmount)
        Me.CourtCostFinesUltraGroupBox.Location = New System.Drawing.Point(458, 3)
        Me.CourtCostFinesUltraGroupBox.Name = "CourtCostFinesUltraGroupBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtCostFinesUltraGroupBox, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtCostFinesUltraGroupBox, "")
        Me.CourtCostFinesUltraGroupBox.Size = New System.Drawing.Size(256, 125)
        Me.CourtCostFinesUltraGroupBox.TabIndex = 3
        Me.CourtCostFinesUltraGroupBox.Text = "Court Costs/Fines"
        Me.CourtCostFinesUltraGroupBox.UseMnemonic = False
        '
        'txtRestitutionAmountSentencing
        '
        Me.txtRestitutionAmountSentencing.Location = New System.Drawing.Point(185, 99)
        Me.txtRestitutionAmountSentencing.Name = "txtRestitutionAmountSentencing"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRestitutionAmountSentencing, "RestitutionAmountSentencing")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRestitutionAmountSentencing, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtRestitutionAmountSentencing, "0.00")
        Me.txtRestitutionAmountSentencing.Size = New System.Drawing.Size(55, 20)
        Me.txtRestitutionAmountSentencing.TabIndex = 137
        Me.txtRestitutionAmountSentencing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(20, 102)
        Me.Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label15, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, "")
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 136
        Me.Label15.Text = "Restitution"
        '
        'txtTotalCCFine
        '
        Me.txtTotalCCFine.Location = New System.Drawing.Point(185, 72)
        Me.txtTotalCCFine.Name = "txtTotalCCFine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtTotalCCFine, "TotalCourtCostsAndFine")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtTotalCCFine, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtTotalCCFine, "0.00")
        Me.txtTotalCCFine.Size = New System.Drawing.Size(55, 20)
        Me.txtTotalCCFine.TabIndex = 2
        Me.txtTotalCCFine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.AutoSize = True
        Me.lblTotalAmt.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAmt.Location = New System.Drawing.Point(20, 75)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAmt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAmt, "")
        Me.lblTotalAmt.Size = New System.Drawing.Size(120, 13)
        Me.lblTotalAmt.TabIndex = 133
        Me.lblTotalAmt.Text = "Total Court Costs + Fine"
        '
        'txtCourtCostAmount
        '
        Me.txtCourtCostAmount.Location = New System.Drawing.Point(185, 18)
        Me.txtCourtCostAmount.Name = "txtCourtCostAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCourtCostAmount, "CourtCostAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCourtCostAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtCourtCostAmount, "0.00")
        Me.txtCourtCostAmount.Size = New System.Drawing.Size(55, 20)
        Me.txtCourtCostAmount.TabIndex = 0
        Me.txtCourtCostAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCCAmt
        '
        Me.lblCCAmt.AutoSize = True
        Me.lblCCAmt.BackColor = System.Drawing.Color.Transparent
        Me.lblCCAmt.Location = New System.Drawing.Point(20, 21)
        Me.lblCCAmt.Name = "lblCCAmt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCCAmt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCCAmt, "")
        Me.lblCCAmt.Size = New System.Drawing.Size(61, 13)
        Me.lblCCAmt.TabIndex = 131
        Me.lblCCAmt.Text = "Court Costs"
        '
        'txtFineAmount
        '
        Me.txtFineAmount.Location = New System.Drawing.Point(185, 45)
        Me.txtFineAmount.Name = "txtFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtFineAmount, "FineAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtFineAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtFineAmount, "0.00")
        Me.txtFineAmount.Size = New System.Drawing.Size(55, 20)
        Me.txtFineAmount.TabIndex = 1
        Me.txtFineAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFineAmount
        '
        Me.lblFineAmount.AutoSize = True
        Me.lblFineAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblFineAmount.Location = New System.Drawing.Point(20, 52)
        Me.lblFineAmount.Name = "lblFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFineAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFineAmount, "")
        Me.lblFineAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblFineAmount.TabIndex = 129
        Me.lblFineAmount.Text = "Fine Amount"
        '
        'UltraGroupBox1
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance6
        Me.UltraGroupBox1.Controls.Add(Me.btnProbationConditionsEdit)
        Me.UltraGroupBox1.Controls.Add(Me.lstProbationConditions)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(726, 265)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox1, "")
        Me.UltraGroupBox1.Size = New System.Drawing.Size(264, 134)
        Me.UltraGroupBox1.TabIndex = 7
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
        Me.lstProbationConditions.Size = New System.Drawing.Size(217, 95)
        Me.lstProbationConditions.TabIndex = 0
        '
        'UltraGroupBox7
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox7.Appearance = Appearance7
        Me.UltraGroupBox7.Controls.Add(Me.btnSpecialProvisionsEdit)
        Me.UltraGroupBox7.Controls.Add(Me.lstSpecialProvisions)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(726, 134)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox7, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox7, "")
        Me.UltraGroupBox7.Size = New System.Drawing.Size(264, 125)
        Me.UltraGroupBox7.TabIndex = 6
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
        Me.lstSpecialProvisions.Size = New System.Drawing.Size(217, 95)
        Me.lstSpecialProvisions.TabIndex = 0
        '
        'UltraGroupBox6
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox6.Appearance = Appearance8
        Me.UltraGroupBox6.Controls.Add(Me.btnProvisionsEdit)
        Me.UltraGroupBox6.Controls.Add(Me.lstProvisions)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(726, 3)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox6, "")
        Me.UltraGroupBox6.Size = New System.Drawing.Size(264, 125)
        Me.UltraGroupBox6.TabIndex = 10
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
        Me.lstProvisions.Size = New System.Drawing.Size(217, 95)
        Me.lstProvisions.TabIndex = 0
        '
        'ucJuvenileSentencing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.UltraGroupBox6)
        Me.Controls.Add(Me.UltraGroupBox7)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.CourtCostFinesUltraGroupBox)
        Me.Controls.Add(Me.UltraGroupBox8)
        Me.Controls.Add(Me.UltraGroupBox10)
        Me.Controls.Add(Me.GroupBoxLength)
        Me.Controls.Add(Me.UltraGroupBox11)
        Me.Controls.Add(Me.UltraGroupBox5)
        Me.Name = "ucJuvenileSentencing"
        Me.Size = New System.Drawing.Size(1000, 416)
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        Me.GroupBoxLength.ResumeLayout(False)
        Me.GroupBoxLength.PerformLayout()
        CType(Me.picJail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProbation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox10.ResumeLayout(False)
        Me.UltraGroupBox10.PerformLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.CourtCostFinesUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CourtCostFinesUltraGroupBox.ResumeLayout(False)
        Me.CourtCostFinesUltraGroupBox.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.btnProbationConditionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        CType(Me.btnSpecialProvisionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        CType(Me.btnProvisionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents UltraGroupBox11 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboChargeCount As System.Windows.Forms.ComboBox
    Friend WithEvents luSentenceStatus As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSentenceStatusCaseNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxLength As System.Windows.Forms.GroupBox
    Friend WithEvents UltraGroupBox10 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkDLReExam As System.Windows.Forms.CheckBox
    Friend WithEvents chkGdlnsWaived As System.Windows.Forms.CheckBox
    Friend WithEvents lblSentencingJudge As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblCommunityServiceHours As System.Windows.Forms.Label
    Friend WithEvents lblCountyOfSuper As System.Windows.Forms.Label
    Friend WithEvents lblCostOfSupervision As System.Windows.Forms.Label
    Friend WithEvents txtCostOfSupervisionRate As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunityServiceHours As System.Windows.Forms.TextBox
    Friend WithEvents CourtCostFinesUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtTotalCCFine As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAmt As System.Windows.Forms.Label
    Friend WithEvents txtCourtCostAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCCAmt As System.Windows.Forms.Label
    Friend WithEvents txtFineAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblFineAmount As System.Windows.Forms.Label
    Friend WithEvents luProbation As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents luCommitment As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents luFollowedBy As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAltCourtSanction As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkJudicialWarning As System.Windows.Forms.CheckBox
    Friend WithEvents cboCreditTimeServedCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtCreditTimeServedDays As System.Windows.Forms.TextBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkNonJudicial As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents luDLActionCode As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnDLSuspension As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseSuspendedMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseSuspendedYears As System.Windows.Forms.TextBox
    Friend WithEvents chkLicenseReceivedByCourt As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboProbationCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblMonths As System.Windows.Forms.Label
    Friend WithEvents lblYears As System.Windows.Forms.Label
    Friend WithEvents txtProbationLengthYears As System.Windows.Forms.TextBox
    Friend WithEvents txtProbationLengthMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtProbationLengthDays As System.Windows.Forms.TextBox
    Friend WithEvents cboMaxConfinementCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaxConfinementYears As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxConfinementMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxConfinementDays As System.Windows.Forms.TextBox
    Friend WithEvents cboLicenseSuspendedCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtLicenseSuspendedDays As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnProbationConditionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstProbationConditions As System.Windows.Forms.ListBox
    Friend WithEvents UltraGroupBox7 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnSpecialProvisionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstSpecialProvisions As System.Windows.Forms.ListBox
    Friend WithEvents ptdSentenceImposedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptdSentenceEffectiveDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptlJudgeName As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pttSentencingJudgeID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents pptCountyOfSupervision As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents cdbProbationStartDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblProbationStartDate As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnProvisionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstProvisions As System.Windows.Forms.ListBox
    Friend WithEvents txtRestitutionAmountSentencing As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents picJail As System.Windows.Forms.PictureBox
    Friend WithEvents picProbation As System.Windows.Forms.PictureBox
    Friend WithEvents cdbProbationEndDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblProbationEndDate As System.Windows.Forms.Label

End Class
