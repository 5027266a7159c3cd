<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTrafficSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'Overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                If _DLSuspensionDatesHelper IsNot Nothing Then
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
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.UltraGroupBox11 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ptdSentenceImposedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptdSentenceEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CourtCostFinesUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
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
        Me.luDLActionCode = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.btnDLRestriction = New System.Windows.Forms.Button()
        Me.btnDLSuspension = New System.Windows.Forms.Button()
        Me.cboLicenseRestrictedCode = New System.Windows.Forms.ComboBox()
        Me.cboLicenseSuspendedCode = New System.Windows.Forms.ComboBox()
        Me.txtLicenseRestrictedDays = New System.Windows.Forms.TextBox()
        Me.txtLicenseRestrictedMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseRestrictedYears = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedDays = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedYears = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.GroupBoxLength = New System.Windows.Forms.GroupBox()
        Me.chkLicenseReceivedByCourt = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.ugbTrafficSchool = New Infragistics.Win.Misc.UltraGroupBox()
        Me.SchoolHoursNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkChildRestraintSchool = New System.Windows.Forms.CheckBox()
        Me.chkIDISchool = New System.Windows.Forms.CheckBox()
        Me.chkDLReExam = New System.Windows.Forms.CheckBox()
        Me.ptgdbComplianceDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkBDISchool = New System.Windows.Forms.CheckBox()
        Me.chkADISchool = New System.Windows.Forms.CheckBox()
        Me.ProvisionsUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnProvisionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstProvisions = New System.Windows.Forms.ListBox()
        Me.SpecialProvisionsUltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnSpecialProvisionsEdit = New System.Windows.Forms.PictureBox()
        Me.lstSpecialProvisions = New System.Windows.Forms.ListBox()
        Me.chkVictimImpactPanel = New System.Windows.Forms.CheckBox()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.CourtCostFinesUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CourtCostFinesUltraGroupBox.SuspendLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        Me.GroupBoxLength.SuspendLayout()
        CType(Me.ugbTrafficSchool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbTrafficSchool.SuspendLayout()
        CType(Me.SchoolHoursNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvisionsUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProvisionsUltraGroupBox.SuspendLayout()
        CType(Me.btnProvisionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpecialProvisionsUltraGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpecialProvisionsUltraGroupBox.SuspendLayout()
        CType(Me.btnSpecialProvisionsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.UltraGroupBox11.Controls.Add(Me.Label19)
        Me.UltraGroupBox11.Controls.Add(Me.ptdSentenceImposedDate)
        Me.UltraGroupBox11.Controls.Add(Me.ptdSentenceEffectiveDate)
        Me.UltraGroupBox11.Controls.Add(Me.Label22)
        Me.UltraGroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox11.Name = "UltraGroupBox11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox11, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox11, "")
        Me.UltraGroupBox11.Size = New System.Drawing.Size(185, 110)
        Me.UltraGroupBox11.TabIndex = 5
        Me.UltraGroupBox11.Text = "Dates"
        Me.UltraGroupBox11.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(8, 24)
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
        Me.ptdSentenceImposedDate.Location = New System.Drawing.Point(87, 20)
        Me.ptdSentenceImposedDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdSentenceImposedDate.MinDate = New Date(CType(0, Long))
        Me.ptdSentenceImposedDate.Name = "ptdSentenceImposedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceImposedDate, "SentenceImposedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceImposedDate, "ClassObject")
        Me.ptdSentenceImposedDate.Size = New System.Drawing.Size(90, 21)
        Me.ptdSentenceImposedDate.TabIndex = 36
        Me.ptdSentenceImposedDate.Value = New Date(CType(0, Long))
        '
        'ptdSentenceEffectiveDate
        '
        Me.ptdSentenceEffectiveDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdSentenceEffectiveDate.IsInFrmScanBatch = False
        Me.ptdSentenceEffectiveDate.Location = New System.Drawing.Point(87, 45)
        Me.ptdSentenceEffectiveDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdSentenceEffectiveDate.MinDate = New Date(CType(0, Long))
        Me.ptdSentenceEffectiveDate.Name = "ptdSentenceEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceEffectiveDate, "SentenceEffectiveDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceEffectiveDate, "ClassObject")
        Me.ptdSentenceEffectiveDate.Size = New System.Drawing.Size(90, 21)
        Me.ptdSentenceEffectiveDate.TabIndex = 37
        Me.ptdSentenceEffectiveDate.Value = New Date(CType(0, Long))
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(6, 49)
        Me.Label22.Name = "Label22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label22, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label22, "")
        Me.Label22.Size = New System.Drawing.Size(75, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Effective Date"
        '
        'CourtCostFinesUltraGroupBox
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.CourtCostFinesUltraGroupBox.Appearance = Appearance2
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtTotalCCFine)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblTotalAmt)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtCourtCostAmount)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblCCAmt)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.txtFineAmount)
        Me.CourtCostFinesUltraGroupBox.Controls.Add(Me.lblFineAmount)
        Me.CourtCostFinesUltraGroupBox.Location = New System.Drawing.Point(505, 3)
        Me.CourtCostFinesUltraGroupBox.Name = "CourtCostFinesUltraGroupBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtCostFinesUltraGroupBox, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtCostFinesUltraGroupBox, "")
        Me.CourtCostFinesUltraGroupBox.Size = New System.Drawing.Size(234, 110)
        Me.CourtCostFinesUltraGroupBox.TabIndex = 13
        Me.CourtCostFinesUltraGroupBox.Text = "Court Costs/Fines"
        Me.CourtCostFinesUltraGroupBox.UseMnemonic = False
        '
        'txtTotalCCFine
        '
        Me.txtTotalCCFine.Location = New System.Drawing.Point(136, 71)
        Me.txtTotalCCFine.Name = "txtTotalCCFine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtTotalCCFine, "TotalCourtCostsAndFine")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtTotalCCFine, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtTotalCCFine, "0.00")
        Me.txtTotalCCFine.Size = New System.Drawing.Size(83, 20)
        Me.txtTotalCCFine.TabIndex = 3
        Me.txtTotalCCFine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAmt
        '
        Me.lblTotalAmt.AutoSize = True
        Me.lblTotalAmt.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAmt.Location = New System.Drawing.Point(10, 75)
        Me.lblTotalAmt.Name = "lblTotalAmt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAmt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAmt, "")
        Me.lblTotalAmt.Size = New System.Drawing.Size(120, 13)
        Me.lblTotalAmt.TabIndex = 133
        Me.lblTotalAmt.Text = "Total Court Costs + Fine"
        '
        'txtCourtCostAmount
        '
        Me.txtCourtCostAmount.Location = New System.Drawing.Point(136, 19)
        Me.txtCourtCostAmount.Name = "txtCourtCostAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCourtCostAmount, "CourtCostAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCourtCostAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtCourtCostAmount, "0.00")
        Me.txtCourtCostAmount.Size = New System.Drawing.Size(83, 20)
        Me.txtCourtCostAmount.TabIndex = 0
        Me.txtCourtCostAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCCAmt
        '
        Me.lblCCAmt.AutoSize = True
        Me.lblCCAmt.BackColor = System.Drawing.Color.Transparent
        Me.lblCCAmt.Location = New System.Drawing.Point(69, 23)
        Me.lblCCAmt.Name = "lblCCAmt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCCAmt, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCCAmt, "")
        Me.lblCCAmt.Size = New System.Drawing.Size(61, 13)
        Me.lblCCAmt.TabIndex = 131
        Me.lblCCAmt.Text = "Court Costs"
        '
        'txtFineAmount
        '
        Me.txtFineAmount.Location = New System.Drawing.Point(136, 45)
        Me.txtFineAmount.Name = "txtFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtFineAmount, "FineAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtFineAmount, "CaseCharge")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtFineAmount, "0.00")
        Me.txtFineAmount.Size = New System.Drawing.Size(83, 20)
        Me.txtFineAmount.TabIndex = 1
        Me.txtFineAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFineAmount
        '
        Me.lblFineAmount.AutoSize = True
        Me.lblFineAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblFineAmount.Location = New System.Drawing.Point(64, 49)
        Me.lblFineAmount.Name = "lblFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFineAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFineAmount, "")
        Me.lblFineAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblFineAmount.TabIndex = 129
        Me.lblFineAmount.Text = "Fine Amount"
        '
        'UltraGroupBox8
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox8.Appearance = Appearance3
        Me.UltraGroupBox8.Controls.Add(Me.pptCountyOfSupervision)
        Me.UltraGroupBox8.Controls.Add(Me.lblCommunityServiceHours)
        Me.UltraGroupBox8.Controls.Add(Me.lblCountyOfSuper)
        Me.UltraGroupBox8.Controls.Add(Me.lblCostOfSupervision)
        Me.UltraGroupBox8.Controls.Add(Me.txtCostOfSupervisionRate)
        Me.UltraGroupBox8.Controls.Add(Me.txtCommunityServiceHours)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(473, 119)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox8, "")
        Me.UltraGroupBox8.Size = New System.Drawing.Size(266, 110)
        Me.UltraGroupBox8.TabIndex = 14
        Me.UltraGroupBox8.Text = "Community Service"
        Me.UltraGroupBox8.UseMnemonic = False
        '
        'pptCountyOfSupervision
        '
        Me.pptCountyOfSupervision.DisplayClassObject = Nothing
        Me.pptCountyOfSupervision.Location = New System.Drawing.Point(140, 19)
        Me.pptCountyOfSupervision.Name = "pptCountyOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pptCountyOfSupervision, "CountyOfSupervision")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pptCountyOfSupervision, "ClassObject")
        Me.pptCountyOfSupervision.FENRIZADisplayClass = "G.Counties"
        Me.pptCountyOfSupervision.FENRIZADisplayMember = "CountyName"
        Me.pptCountyOfSupervision.FENRIZAFilter.Field = Nothing
        Me.pptCountyOfSupervision.FENRIZAFilter.Value = Nothing
        Me.pptCountyOfSupervision.FENRIZAValueMember = "CountyID"
        Me.pptCountyOfSupervision.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pptCountyOfSupervision.Size = New System.Drawing.Size(93, 20)
        Me.pptCountyOfSupervision.TabIndex = 0
        Me.pptCountyOfSupervision.Value = ""
        '
        'lblCommunityServiceHours
        '
        Me.lblCommunityServiceHours.AutoSize = True
        Me.lblCommunityServiceHours.Location = New System.Drawing.Point(6, 75)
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
        Me.lblCountyOfSuper.Location = New System.Drawing.Point(22, 23)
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
        Me.lblCostOfSupervision.Location = New System.Drawing.Point(34, 49)
        Me.lblCostOfSupervision.Name = "lblCostOfSupervision"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCostOfSupervision, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCostOfSupervision, "")
        Me.lblCostOfSupervision.Size = New System.Drawing.Size(100, 13)
        Me.lblCostOfSupervision.TabIndex = 83
        Me.lblCostOfSupervision.Text = "Cost Of Supervision"
        '
        'txtCostOfSupervisionRate
        '
        Me.txtCostOfSupervisionRate.Location = New System.Drawing.Point(140, 45)
        Me.txtCostOfSupervisionRate.Name = "txtCostOfSupervisionRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCostOfSupervisionRate, "CostOfSupervisionRate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCostOfSupervisionRate, "ClassObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtCostOfSupervisionRate, "0.00")
        Me.txtCostOfSupervisionRate.Size = New System.Drawing.Size(93, 20)
        Me.txtCostOfSupervisionRate.TabIndex = 1
        Me.txtCostOfSupervisionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCommunityServiceHours
        '
        Me.txtCommunityServiceHours.Location = New System.Drawing.Point(140, 71)
        Me.txtCommunityServiceHours.Name = "txtCommunityServiceHours"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCommunityServiceHours, "CommunityServiceHours")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCommunityServiceHours, "ClassObject")
        Me.txtCommunityServiceHours.Size = New System.Drawing.Size(93, 20)
        Me.txtCommunityServiceHours.TabIndex = 2
        Me.txtCommunityServiceHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'luDLActionCode
        '
        Me.luDLActionCode.AllowedLookupCodes = ""
        Me.luDLActionCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luDLActionCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.NotDisplayed
        Me.luDLActionCode.DropDownWidth = 200
        Me.luDLActionCode.FormattingEnabled = True
        Me.luDLActionCode.InGrid = False
        Me.luDLActionCode.Location = New System.Drawing.Point(104, 31)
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
        Me.luDLActionCode.TabIndex = 179
        '
        'btnDLRestriction
        '
        Me.btnDLRestriction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDLRestriction.AutoSize = True
        Me.btnDLRestriction.BackColor = System.Drawing.Color.Transparent
        Me.btnDLRestriction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLRestriction.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnDLRestriction.FlatAppearance.BorderSize = 0
        Me.btnDLRestriction.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnDLRestriction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnDLRestriction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDLRestriction.Location = New System.Drawing.Point(5, 59)
        Me.btnDLRestriction.Name = "btnDLRestriction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDLRestriction, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDLRestriction, Nothing)
        Me.btnDLRestriction.Size = New System.Drawing.Size(93, 23)
        Me.btnDLRestriction.TabIndex = 191
        Me.btnDLRestriction.Tag = "DLRestriction"
        Me.btnDLRestriction.Text = "DL Restriction"
        Me.btnDLRestriction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDLRestriction.UseVisualStyleBackColor = False
        '
        'btnDLSuspension
        '
        Me.btnDLSuspension.AutoSize = True
        Me.btnDLSuspension.BackColor = System.Drawing.Color.Transparent
        Me.btnDLSuspension.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLSuspension.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnDLSuspension.FlatAppearance.BorderSize = 0
        Me.btnDLSuspension.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnDLSuspension.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnDLSuspension.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDLSuspension.Location = New System.Drawing.Point(9, 29)
        Me.btnDLSuspension.Name = "btnDLSuspension"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDLSuspension, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDLSuspension, Nothing)
        Me.btnDLSuspension.Size = New System.Drawing.Size(89, 23)
        Me.btnDLSuspension.TabIndex = 190
        Me.btnDLSuspension.Tag = "DLSuspension"
        Me.btnDLSuspension.Text = "DL Suspension"
        Me.btnDLSuspension.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDLSuspension.UseVisualStyleBackColor = False
        '
        'cboLicenseRestrictedCode
        '
        Me.cboLicenseRestrictedCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLicenseRestrictedCode.DisplayMember = "Name"
        Me.cboLicenseRestrictedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLicenseRestrictedCode.DropDownWidth = 200
        Me.cboLicenseRestrictedCode.FormattingEnabled = True
        Me.cboLicenseRestrictedCode.Location = New System.Drawing.Point(183, 60)
        Me.cboLicenseRestrictedCode.Name = "cboLicenseRestrictedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLicenseRestrictedCode, "LicenseRestrictedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLicenseRestrictedCode, "ClassObject")
        Me.cboLicenseRestrictedCode.Size = New System.Drawing.Size(72, 21)
        Me.cboLicenseRestrictedCode.TabIndex = 184
        Me.cboLicenseRestrictedCode.ValueMember = "Value"
        '
        'cboLicenseSuspendedCode
        '
        Me.cboLicenseSuspendedCode.DisplayMember = "Name"
        Me.cboLicenseSuspendedCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLicenseSuspendedCode.DropDownWidth = 200
        Me.cboLicenseSuspendedCode.FormattingEnabled = True
        Me.cboLicenseSuspendedCode.Location = New System.Drawing.Point(183, 31)
        Me.cboLicenseSuspendedCode.Name = "cboLicenseSuspendedCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboLicenseSuspendedCode, "LicenseSuspendedCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboLicenseSuspendedCode, "ClassObject")
        Me.cboLicenseSuspendedCode.Size = New System.Drawing.Size(72, 21)
        Me.cboLicenseSuspendedCode.TabIndex = 180
        Me.cboLicenseSuspendedCode.ValueMember = "Value"
        '
        'txtLicenseRestrictedDays
        '
        Me.txtLicenseRestrictedDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseRestrictedDays.Location = New System.Drawing.Point(375, 60)
        Me.txtLicenseRestrictedDays.Name = "txtLicenseRestrictedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseRestrictedDays, "LicenseRestrictedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseRestrictedDays, "ClassObject")
        Me.txtLicenseRestrictedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseRestrictedDays.TabIndex = 187
        Me.txtLicenseRestrictedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseRestrictedMonths
        '
        Me.txtLicenseRestrictedMonths.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseRestrictedMonths.Location = New System.Drawing.Point(318, 61)
        Me.txtLicenseRestrictedMonths.Name = "txtLicenseRestrictedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseRestrictedMonths, "LicenseRestrictedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseRestrictedMonths, "ClassObject")
        Me.txtLicenseRestrictedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseRestrictedMonths.TabIndex = 186
        Me.txtLicenseRestrictedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseRestrictedYears
        '
        Me.txtLicenseRestrictedYears.AcceptsReturn = True
        Me.txtLicenseRestrictedYears.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseRestrictedYears.Location = New System.Drawing.Point(261, 60)
        Me.txtLicenseRestrictedYears.Name = "txtLicenseRestrictedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseRestrictedYears, "LicenseRestrictedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseRestrictedYears, "ClassObject")
        Me.txtLicenseRestrictedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseRestrictedYears.TabIndex = 185
        Me.txtLicenseRestrictedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedDays
        '
        Me.txtLicenseSuspendedDays.Location = New System.Drawing.Point(375, 31)
        Me.txtLicenseSuspendedDays.Name = "txtLicenseSuspendedDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedDays, "LicenseSuspendedDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedDays, "ClassObject")
        Me.txtLicenseSuspendedDays.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedDays.TabIndex = 183
        Me.txtLicenseSuspendedDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedMonths
        '
        Me.txtLicenseSuspendedMonths.Location = New System.Drawing.Point(318, 31)
        Me.txtLicenseSuspendedMonths.Name = "txtLicenseSuspendedMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedMonths, "LicenseSuspendedMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedMonths, "ClassObject")
        Me.txtLicenseSuspendedMonths.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedMonths.TabIndex = 182
        Me.txtLicenseSuspendedMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLicenseSuspendedYears
        '
        Me.txtLicenseSuspendedYears.Location = New System.Drawing.Point(261, 31)
        Me.txtLicenseSuspendedYears.Name = "txtLicenseSuspendedYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLicenseSuspendedYears, "LicenseSuspendedYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLicenseSuspendedYears, "ClassObject")
        Me.txtLicenseSuspendedYears.Size = New System.Drawing.Size(51, 20)
        Me.txtLicenseSuspendedYears.TabIndex = 181
        Me.txtLicenseSuspendedYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(7, 45)
        Me.Label37.Name = "Label37"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label37, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label37, "")
        Me.Label37.Size = New System.Drawing.Size(451, 13)
        Me.Label37.TabIndex = 189
        Me.Label37.Text = "__________________________________________________________________________"
        '
        'GroupBoxLength
        '
        Me.GroupBoxLength.Controls.Add(Me.chkVictimImpactPanel)
        Me.GroupBoxLength.Controls.Add(Me.chkLicenseReceivedByCourt)
        Me.GroupBoxLength.Controls.Add(Me.Label38)
        Me.GroupBoxLength.Controls.Add(Me.lblDays)
        Me.GroupBoxLength.Controls.Add(Me.lblMonths)
        Me.GroupBoxLength.Controls.Add(Me.lblYears)
        Me.GroupBoxLength.Controls.Add(Me.btnDLSuspension)
        Me.GroupBoxLength.Controls.Add(Me.luDLActionCode)
        Me.GroupBoxLength.Controls.Add(Me.btnDLRestriction)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseSuspendedYears)
        Me.GroupBoxLength.Controls.Add(Me.cboLicenseRestrictedCode)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseSuspendedMonths)
        Me.GroupBoxLength.Controls.Add(Me.cboLicenseSuspendedCode)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseSuspendedDays)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseRestrictedDays)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseRestrictedYears)
        Me.GroupBoxLength.Controls.Add(Me.txtLicenseRestrictedMonths)
        Me.GroupBoxLength.Controls.Add(Me.Label37)
        Me.GroupBoxLength.Location = New System.Drawing.Point(3, 119)
        Me.GroupBoxLength.Name = "GroupBoxLength"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.GroupBoxLength, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.GroupBoxLength, Nothing)
        Me.GroupBoxLength.Size = New System.Drawing.Size(464, 110)
        Me.GroupBoxLength.TabIndex = 192
        Me.GroupBoxLength.TabStop = False
        Me.GroupBoxLength.Text = "Terms"
        '
        'chkLicenseReceivedByCourt
        '
        Me.chkLicenseReceivedByCourt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLicenseReceivedByCourt.AutoSize = True
        Me.chkLicenseReceivedByCourt.Location = New System.Drawing.Point(42, 88)
        Me.chkLicenseReceivedByCourt.Name = "chkLicenseReceivedByCourt"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkLicenseReceivedByCourt, "LicenseReceivedByCourt")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkLicenseReceivedByCourt, "ClassObject")
        Me.chkLicenseReceivedByCourt.Size = New System.Drawing.Size(155, 17)
        Me.chkLicenseReceivedByCourt.TabIndex = 196
        Me.chkLicenseReceivedByCourt.Text = "License Received By Court"
        Me.chkLicenseReceivedByCourt.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(203, 16)
        Me.Label38.Name = "Label38"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label38, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label38, "")
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 195
        Me.Label38.Text = "Code"
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(385, 16)
        Me.lblDays.Name = "lblDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDays, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDays, "")
        Me.lblDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDays.TabIndex = 194
        Me.lblDays.Text = "Days"
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(322, 16)
        Me.lblMonths.Name = "lblMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMonths, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMonths, "")
        Me.lblMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblMonths.TabIndex = 193
        Me.lblMonths.Text = "Months"
        '
        'lblYears
        '
        Me.lblYears.AutoSize = True
        Me.lblYears.Location = New System.Drawing.Point(269, 16)
        Me.lblYears.Name = "lblYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblYears, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblYears, "")
        Me.lblYears.Size = New System.Drawing.Size(34, 13)
        Me.lblYears.TabIndex = 192
        Me.lblYears.Text = "Years"
        '
        'ugbTrafficSchool
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.ugbTrafficSchool.Appearance = Appearance4
        Me.ugbTrafficSchool.Controls.Add(Me.SchoolHoursNumericUpDown)
        Me.ugbTrafficSchool.Controls.Add(Me.Label2)
        Me.ugbTrafficSchool.Controls.Add(Me.chkChildRestraintSchool)
        Me.ugbTrafficSchool.Controls.Add(Me.chkIDISchool)
        Me.ugbTrafficSchool.Controls.Add(Me.chkDLReExam)
        Me.ugbTrafficSchool.Controls.Add(Me.ptgdbComplianceDate)
        Me.ugbTrafficSchool.Controls.Add(Me.Label1)
        Me.ugbTrafficSchool.Controls.Add(Me.chkBDISchool)
        Me.ugbTrafficSchool.Controls.Add(Me.chkADISchool)
        Me.ugbTrafficSchool.Location = New System.Drawing.Point(193, 3)
        Me.ugbTrafficSchool.Name = "ugbTrafficSchool"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbTrafficSchool, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbTrafficSchool, "")
        Me.ugbTrafficSchool.Size = New System.Drawing.Size(307, 110)
        Me.ugbTrafficSchool.TabIndex = 193
        Me.ugbTrafficSchool.Text = "Traffic School"
        Me.ugbTrafficSchool.UseMnemonic = False
        '
        'SchoolHoursNumericUpDown
        '
        Me.SchoolHoursNumericUpDown.Location = New System.Drawing.Point(236, 16)
        Me.SchoolHoursNumericUpDown.Name = "SchoolHoursNumericUpDown"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SchoolHoursNumericUpDown, "SentencingSchoolHours")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SchoolHoursNumericUpDown, "CaseCharge")
        Me.SchoolHoursNumericUpDown.Size = New System.Drawing.Size(54, 20)
        Me.SchoolHoursNumericUpDown.TabIndex = 44
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(189, 20)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Hour(s)"
        '
        'chkChildRestraintSchool
        '
        Me.chkChildRestraintSchool.AutoSize = True
        Me.chkChildRestraintSchool.Location = New System.Drawing.Point(14, 60)
        Me.chkChildRestraintSchool.Name = "chkChildRestraintSchool"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkChildRestraintSchool, "ChildRestraintSchool")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkChildRestraintSchool, "CaseCharge")
        Me.chkChildRestraintSchool.Size = New System.Drawing.Size(130, 17)
        Me.chkChildRestraintSchool.TabIndex = 4
        Me.chkChildRestraintSchool.Text = "Child Restraint School"
        Me.chkChildRestraintSchool.UseVisualStyleBackColor = True
        '
        'chkIDISchool
        '
        Me.chkIDISchool.AutoSize = True
        Me.chkIDISchool.Location = New System.Drawing.Point(106, 41)
        Me.chkIDISchool.Name = "chkIDISchool"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkIDISchool, "IDISchool")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkIDISchool, "CaseCharge")
        Me.chkIDISchool.Size = New System.Drawing.Size(76, 17)
        Me.chkIDISchool.TabIndex = 3
        Me.chkIDISchool.Text = "IDI School"
        Me.chkIDISchool.UseVisualStyleBackColor = True
        '
        'chkDLReExam
        '
        Me.chkDLReExam.AutoSize = True
        Me.chkDLReExam.Location = New System.Drawing.Point(14, 40)
        Me.chkDLReExam.Name = "chkDLReExam"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkDLReExam, "DLReExam")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkDLReExam, "CaseCharge")
        Me.chkDLReExam.Size = New System.Drawing.Size(86, 17)
        Me.chkDLReExam.TabIndex = 2
        Me.chkDLReExam.Text = "DL Re-Exam"
        Me.chkDLReExam.UseVisualStyleBackColor = True
        '
        'ptgdbComplianceDate
        '
        Me.ptgdbComplianceDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbComplianceDate.IsInFrmScanBatch = False
        Me.ptgdbComplianceDate.Location = New System.Drawing.Point(107, 82)
        Me.ptgdbComplianceDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptgdbComplianceDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbComplianceDate.Name = "ptgdbComplianceDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbComplianceDate, "RequiredBy")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbComplianceDate, "CaseCharge")
        Me.ptgdbComplianceDate.Size = New System.Drawing.Size(110, 21)
        Me.ptgdbComplianceDate.TabIndex = 5
        Me.ptgdbComplianceDate.Value = New Date(CType(0, Long))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 86)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Compliance Date"
        '
        'chkBDISchool
        '
        Me.chkBDISchool.AutoSize = True
        Me.chkBDISchool.Location = New System.Drawing.Point(106, 19)
        Me.chkBDISchool.Name = "chkBDISchool"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkBDISchool, "BDISchoolSelected")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkBDISchool, "CaseCharge")
        Me.chkBDISchool.Size = New System.Drawing.Size(80, 17)
        Me.chkBDISchool.TabIndex = 1
        Me.chkBDISchool.Text = "BDI School"
        Me.chkBDISchool.UseVisualStyleBackColor = True
        '
        'chkADISchool
        '
        Me.chkADISchool.AutoSize = True
        Me.chkADISchool.Location = New System.Drawing.Point(14, 19)
        Me.chkADISchool.Name = "chkADISchool"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkADISchool, "ADISchoolSelected")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkADISchool, "CaseCharge")
        Me.chkADISchool.Size = New System.Drawing.Size(80, 17)
        Me.chkADISchool.TabIndex = 0
        Me.chkADISchool.Text = "ADI School"
        Me.chkADISchool.UseVisualStyleBackColor = True
        '
        'ProvisionsUltraGroupBox
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.ProvisionsUltraGroupBox.Appearance = Appearance5
        Me.ProvisionsUltraGroupBox.Controls.Add(Me.btnProvisionsEdit)
        Me.ProvisionsUltraGroupBox.Controls.Add(Me.lstProvisions)
        Me.ProvisionsUltraGroupBox.Location = New System.Drawing.Point(744, 3)
        Me.ProvisionsUltraGroupBox.Name = "ProvisionsUltraGroupBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ProvisionsUltraGroupBox, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ProvisionsUltraGroupBox, "")
        Me.ProvisionsUltraGroupBox.Size = New System.Drawing.Size(254, 109)
        Me.ProvisionsUltraGroupBox.TabIndex = 194
        Me.ProvisionsUltraGroupBox.Text = "Provisions"
        Me.ProvisionsUltraGroupBox.UseMnemonic = False
        '
        'btnProvisionsEdit
        '
        Me.btnProvisionsEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProvisionsEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProvisionsEdit.Image = My.Resources.Resources.Window_Search_16
        Me.btnProvisionsEdit.Location = New System.Drawing.Point(219, 17)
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
        Me.lstProvisions.Size = New System.Drawing.Size(207, 82)
        Me.lstProvisions.TabIndex = 0
        '
        'SpecialProvisionsUltraGroupBox
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.SpecialProvisionsUltraGroupBox.Appearance = Appearance6
        Me.SpecialProvisionsUltraGroupBox.Controls.Add(Me.btnSpecialProvisionsEdit)
        Me.SpecialProvisionsUltraGroupBox.Controls.Add(Me.lstSpecialProvisions)
        Me.SpecialProvisionsUltraGroupBox.Location = New System.Drawing.Point(744, 119)
        Me.SpecialProvisionsUltraGroupBox.Name = "SpecialProvisionsUltraGroupBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SpecialProvisionsUltraGroupBox, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SpecialProvisionsUltraGroupBox, "")
        Me.SpecialProvisionsUltraGroupBox.Size = New System.Drawing.Size(254, 109)
        Me.SpecialProvisionsUltraGroupBox.TabIndex = 195
        Me.SpecialProvisionsUltraGroupBox.Text = "Special Provisions"
        Me.SpecialProvisionsUltraGroupBox.UseMnemonic = False
        '
        'btnSpecialProvisionsEdit
        '
        Me.btnSpecialProvisionsEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSpecialProvisionsEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpecialProvisionsEdit.Image = My.Resources.Resources.Window_Search_16
        Me.btnSpecialProvisionsEdit.Location = New System.Drawing.Point(219, 16)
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
        Me.lstSpecialProvisions.Size = New System.Drawing.Size(207, 82)
        Me.lstSpecialProvisions.TabIndex = 0
        '
        'chkVictimImpactPanel
        '
        Me.chkVictimImpactPanel.AutoSize = True
        Me.chkVictimImpactPanel.Location = New System.Drawing.Point(203, 88)
        Me.chkVictimImpactPanel.Name = "chkVictimImpactPanel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkVictimImpactPanel, "VictimImpactPanelSelected")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkVictimImpactPanel, "CaseCharge")
        Me.chkVictimImpactPanel.Size = New System.Drawing.Size(119, 17)
        Me.chkVictimImpactPanel.TabIndex = 197
        Me.chkVictimImpactPanel.Text = "Victim Impact Panel"
        Me.chkVictimImpactPanel.UseVisualStyleBackColor = True
        '
        'ucTrafficSentencing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.SpecialProvisionsUltraGroupBox)
        Me.Controls.Add(Me.ProvisionsUltraGroupBox)
        Me.Controls.Add(Me.ugbTrafficSchool)
        Me.Controls.Add(Me.GroupBoxLength)
        Me.Controls.Add(Me.UltraGroupBox8)
        Me.Controls.Add(Me.CourtCostFinesUltraGroupBox)
        Me.Controls.Add(Me.UltraGroupBox11)
        Me.Name = "ucTrafficSentencing"
        Me.Size = New System.Drawing.Size(1000, 393)
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.CourtCostFinesUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CourtCostFinesUltraGroupBox.ResumeLayout(False)
        Me.CourtCostFinesUltraGroupBox.PerformLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        Me.GroupBoxLength.ResumeLayout(False)
        Me.GroupBoxLength.PerformLayout()
        CType(Me.ugbTrafficSchool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbTrafficSchool.ResumeLayout(False)
        Me.ugbTrafficSchool.PerformLayout()
        CType(Me.SchoolHoursNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvisionsUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProvisionsUltraGroupBox.ResumeLayout(False)
        CType(Me.btnProvisionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpecialProvisionsUltraGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpecialProvisionsUltraGroupBox.ResumeLayout(False)
        CType(Me.btnSpecialProvisionsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents UltraGroupBox11 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CourtCostFinesUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtTotalCCFine As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAmt As System.Windows.Forms.Label
    Friend WithEvents txtCourtCostAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCCAmt As System.Windows.Forms.Label
    Friend WithEvents txtFineAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblFineAmount As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblCommunityServiceHours As System.Windows.Forms.Label
    Friend WithEvents lblCountyOfSuper As System.Windows.Forms.Label
    Friend WithEvents lblCostOfSupervision As System.Windows.Forms.Label
    Friend WithEvents txtCostOfSupervisionRate As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunityServiceHours As System.Windows.Forms.TextBox
    Friend WithEvents luDLActionCode As FENRIZA.Court.CourtControls.LookupComboBox
    Private WithEvents btnDLRestriction As System.Windows.Forms.Button
    Private WithEvents btnDLSuspension As System.Windows.Forms.Button
    Friend WithEvents cboLicenseRestrictedCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboLicenseSuspendedCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtLicenseRestrictedDays As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseRestrictedMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseRestrictedYears As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseSuspendedDays As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseSuspendedMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseSuspendedYears As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxLength As System.Windows.Forms.GroupBox
    Friend WithEvents ugbTrafficSchool As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkBDISchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkADISchool As System.Windows.Forms.CheckBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblMonths As System.Windows.Forms.Label
    Friend WithEvents lblYears As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents chkLicenseReceivedByCourt As System.Windows.Forms.CheckBox
    Friend WithEvents chkChildRestraintSchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDISchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkDLReExam As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SchoolHoursNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ProvisionsUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnProvisionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstProvisions As System.Windows.Forms.ListBox
    Friend WithEvents ptdSentenceImposedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptdSentenceEffectiveDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pptCountyOfSupervision As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents ptgdbComplianceDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents SpecialProvisionsUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnSpecialProvisionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstSpecialProvisions As System.Windows.Forms.ListBox

    Friend WithEvents chkVictimImpactPanel As System.Windows.Forms.CheckBox
End Class
