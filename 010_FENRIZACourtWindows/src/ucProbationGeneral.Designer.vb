Imports FENRIZA.GalsaLix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProbationGeneral
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ugbProbation = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.pdbProbationStartDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pdbProbationEndDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.txtProbationLengthDays = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthMonths = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthYears = New System.Windows.Forms.TextBox()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.cboProbationCode = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lu = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.luRiskAssessmentLevel = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.cdbRiskAssessmentDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.cdbDNADate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblAlerts2 = New System.Windows.Forms.Label()
        Me.lblAlerts = New System.Windows.Forms.Label()
        Me.pdbFileDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblFileDate = New System.Windows.Forms.Label()
        Me.CourtTranslatedLabel2 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.luReopenReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.btnManageReopens = New System.Windows.Forms.Button()
        Me.ptgdbReopenedCloseDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.fenrizaReopenDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblReopenedClosedDate = New System.Windows.Forms.Label()
        Me.lblReOpenReason = New System.Windows.Forms.Label()
        Me.lblReopenDate = New System.Windows.Forms.Label()
        Me.ptgdbClosedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.luCaseStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblClosedDate = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.CourtTranslatedLabel1 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.AgencyFenrizaTranslatedLabel = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbProbation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbProbation.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Label8)
        Me.pnlBase.Controls.Add(Me.ugbProbation)
        Me.pnlBase.Controls.Add(Me.txtRemark)
        Me.pnlBase.Controls.Add(Me.Label9)
        Me.pnlBase.Controls.Add(Me.luRiskAssessmentLevel)
        Me.pnlBase.Controls.Add(Me.cdbRiskAssessmentDate)
        Me.pnlBase.Controls.Add(Me.cdbDNADate)
        Me.pnlBase.Controls.Add(Me.Label7)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.lblAlerts2)
        Me.pnlBase.Controls.Add(Me.lblAlerts)
        Me.pnlBase.Controls.Add(Me.pdbFileDate)
        Me.pnlBase.Controls.Add(Me.lblFileDate)
        Me.pnlBase.Controls.Add(Me.CourtTranslatedLabel2)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.luReopenReason)
        Me.pnlBase.Controls.Add(Me.btnManageReopens)
        Me.pnlBase.Controls.Add(Me.ptgdbReopenedCloseDate)
        Me.pnlBase.Controls.Add(Me.fenrizaReopenDate)
        Me.pnlBase.Controls.Add(Me.lblReopenedClosedDate)
        Me.pnlBase.Controls.Add(Me.lblReOpenReason)
        Me.pnlBase.Controls.Add(Me.lblReopenDate)
        Me.pnlBase.Controls.Add(Me.ptgdbClosedDate)
        Me.pnlBase.Controls.Add(Me.luCaseStatus)
        Me.pnlBase.Controls.Add(Me.lblClosedDate)
        Me.pnlBase.Controls.Add(Me.lblStatus)
        Me.pnlBase.Controls.Add(Me.CourtTranslatedLabel1)
        Me.pnlBase.Controls.Add(Me.AgencyFenrizaTranslatedLabel)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(1229, 169)
        Me.pnlBase.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 71)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 219
        Me.Label8.Text = "Remarks"
        '
        'ugbProbation
        '
        Me.ugbProbation.Controls.Add(Me.lblType)
        Me.ugbProbation.Controls.Add(Me.pdbProbationStartDate)
        Me.ugbProbation.Controls.Add(Me.pdbProbationEndDate)
        Me.ugbProbation.Controls.Add(Me.txtProbationLengthDays)
        Me.ugbProbation.Controls.Add(Me.txtProbationLengthMonths)
        Me.ugbProbation.Controls.Add(Me.txtProbationLengthYears)
        Me.ugbProbation.Controls.Add(Me.lblYears)
        Me.ugbProbation.Controls.Add(Me.lblMonths)
        Me.ugbProbation.Controls.Add(Me.lblDays)
        Me.ugbProbation.Controls.Add(Me.cboProbationCode)
        Me.ugbProbation.Controls.Add(Me.Label38)
        Me.ugbProbation.Controls.Add(Me.lu)
        Me.ugbProbation.Controls.Add(Me.Label3)
        Me.ugbProbation.Controls.Add(Me.Label4)
        Appearance3.FontData.BoldAsString = "True"
        Me.ugbProbation.HeaderAppearance = Appearance3
        Me.ugbProbation.Location = New System.Drawing.Point(266, 49)
        Me.ugbProbation.Name = "ugbProbation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbProbation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbProbation, Nothing)
        Me.ugbProbation.Size = New System.Drawing.Size(342, 117)
        Me.ugbProbation.TabIndex = 218
        Me.ugbProbation.Text = "Probation"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 23)
        Me.lblType.Name = "lblType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblType, "")
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 192
        Me.lblType.Text = "Type"
        '
        'pdbProbationStartDate
        '
        Me.pdbProbationStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProbationStartDate.IsInFrmScanBatch = False
        Me.pdbProbationStartDate.Location = New System.Drawing.Point(54, 69)
        Me.pdbProbationStartDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbProbationStartDate.MinDate = New Date(0, CType(0, Long))
        Me.pdbProbationStartDate.Name = "pdbProbationStartDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProbationStartDate, "ProbationStartDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProbationStartDate, "ParentProbationCase")
        Me.pdbProbationStartDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbProbationStartDate.TabIndex = 61
        Me.pdbProbationStartDate.TabStop = False
        '
        'pdbProbationEndDate
        '
        Me.pdbProbationEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProbationEndDate.IsInFrmScanBatch = False
        Me.pdbProbationEndDate.Location = New System.Drawing.Point(54, 92)
        Me.pdbProbationEndDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbProbationEndDate.MinDate = New Date(0, CType(0, Long))
        Me.pdbProbationEndDate.Name = "pdbProbationEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProbationEndDate, "ProbationEndDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProbationEndDate, "ParentProbationCase")
        Me.pdbProbationEndDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbProbationEndDate.TabIndex = 62
        Me.pdbProbationEndDate.TabStop = False
        '
        'txtProbationLengthDays
        '
        Me.txtProbationLengthDays.Location = New System.Drawing.Point(274, 91)
        Me.txtProbationLengthDays.Name = "txtProbationLengthDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthDays, "ProbationLengthDays")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthDays, "ParentProbationCaseCharge")
        Me.txtProbationLengthDays.Size = New System.Drawing.Size(48, 20)
        Me.txtProbationLengthDays.TabIndex = 185
        Me.txtProbationLengthDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthMonths
        '
        Me.txtProbationLengthMonths.Location = New System.Drawing.Point(222, 91)
        Me.txtProbationLengthMonths.Name = "txtProbationLengthMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthMonths, "ProbationLengthMonths")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthMonths, "ParentProbationCaseCharge")
        Me.txtProbationLengthMonths.Size = New System.Drawing.Size(48, 20)
        Me.txtProbationLengthMonths.TabIndex = 184
        Me.txtProbationLengthMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProbationLengthYears
        '
        Me.txtProbationLengthYears.Location = New System.Drawing.Point(170, 91)
        Me.txtProbationLengthYears.Name = "txtProbationLengthYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProbationLengthYears, "ProbationLengthYears")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProbationLengthYears, "ParentProbationCaseCharge")
        Me.txtProbationLengthYears.Size = New System.Drawing.Size(48, 20)
        Me.txtProbationLengthYears.TabIndex = 183
        Me.txtProbationLengthYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblYears
        '
        Me.lblYears.AutoSize = True
        Me.lblYears.Location = New System.Drawing.Point(175, 72)
        Me.lblYears.Name = "lblYears"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblYears, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblYears, "")
        Me.lblYears.Size = New System.Drawing.Size(34, 13)
        Me.lblYears.TabIndex = 186
        Me.lblYears.Text = "Years"
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Location = New System.Drawing.Point(224, 72)
        Me.lblMonths.Name = "lblMonths"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMonths, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMonths, "")
        Me.lblMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblMonths.TabIndex = 187
        Me.lblMonths.Text = "Months"
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(282, 72)
        Me.lblDays.Name = "lblDays"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDays, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDays, "")
        Me.lblDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDays.TabIndex = 188
        Me.lblDays.Text = "Days"
        '
        'cboProbationCode
        '
        Me.cboProbationCode.DisplayMember = "Name"
        Me.cboProbationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProbationCode.DropDownWidth = 200
        Me.cboProbationCode.FormattingEnabled = True
        Me.cboProbationCode.Location = New System.Drawing.Point(54, 44)
        Me.cboProbationCode.Name = "cboProbationCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboProbationCode, "ProbationLengthCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboProbationCode, "ParentProbationCaseCharge")
        Me.cboProbationCode.Size = New System.Drawing.Size(268, 21)
        Me.cboProbationCode.TabIndex = 182
        Me.cboProbationCode.ValueMember = "Value"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(11, 47)
        Me.Label38.Name = "Label38"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label38, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label38, "")
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 189
        Me.Label38.Text = "Code"
        '
        'lu
        '
        Me.lu.AllowedLookupCodes = ""
        Me.lu.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Shared]
        Me.lu.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Disable
        Me.lu.DropDownWidth = 200
        Me.lu.FormattingEnabled = True
        Me.lu.InGrid = False
        Me.lu.Location = New System.Drawing.Point(54, 19)
        Me.lu.LookupGroup = "ProbationType"
        Me.lu.MaxWidth = 268
        Me.lu.Name = "lu"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lu, "ProbationTypeCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lu, "ParentProbationCaseCharge")
        Me.lu.ReadOnly = False
        Me.lu.SelectedItem = Nothing
        Me.lu.SelectedValue = ""
        Me.lu.Size = New System.Drawing.Size(268, 21)
        Me.lu.TabAfterSelection = False
        Me.lu.TabIndex = 181
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 72)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Start"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 94)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "End"
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.Location = New System.Drawing.Point(15, 90)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRemark, "Remark")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRemark, "ProbationCase")
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(236, 73)
        Me.txtRemark.TabIndex = 217
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(608, 104)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, "")
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 216
        Me.Label9.Text = "Risk Assess. Level:"
        '
        'luRiskAssessmentLevel
        '
        Me.luRiskAssessmentLevel.AllowedLookupCodes = ""
        Me.luRiskAssessmentLevel.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Descr
        Me.luRiskAssessmentLevel.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Disable
        Me.luRiskAssessmentLevel.FormattingEnabled = True
        Me.luRiskAssessmentLevel.InGrid = False
        Me.luRiskAssessmentLevel.Location = New System.Drawing.Point(711, 101)
        Me.luRiskAssessmentLevel.LookupGroup = "RiskAssessmentLevel"
        Me.luRiskAssessmentLevel.MaxWidth = 92
        Me.luRiskAssessmentLevel.Name = "luRiskAssessmentLevel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luRiskAssessmentLevel, "RiskAssessmentLevel")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luRiskAssessmentLevel, "FirstDefendant")
        Me.luRiskAssessmentLevel.ReadOnly = False
        Me.luRiskAssessmentLevel.SelectedItem = Nothing
        Me.luRiskAssessmentLevel.SelectedValue = ""
        Me.luRiskAssessmentLevel.Size = New System.Drawing.Size(92, 21)
        Me.luRiskAssessmentLevel.TabAfterSelection = False
        Me.luRiskAssessmentLevel.TabIndex = 215
        '
        'cdbRiskAssessmentDate
        '
        Me.cdbRiskAssessmentDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbRiskAssessmentDate.IsInFrmScanBatch = False
        Me.cdbRiskAssessmentDate.Location = New System.Drawing.Point(710, 78)
        Me.cdbRiskAssessmentDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbRiskAssessmentDate.MinDate = New Date(0, CType(0, Long))
        Me.cdbRiskAssessmentDate.Name = "cdbRiskAssessmentDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbRiskAssessmentDate, "OriginalORASDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbRiskAssessmentDate, "FirstDefendant")
        Me.cdbRiskAssessmentDate.Size = New System.Drawing.Size(93, 21)
        Me.cdbRiskAssessmentDate.TabIndex = 213
        Me.cdbRiskAssessmentDate.TabStop = False
        '
        'cdbDNADate
        '
        Me.cdbDNADate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbDNADate.IsInFrmScanBatch = False
        Me.cdbDNADate.Location = New System.Drawing.Point(710, 54)
        Me.cdbDNADate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbDNADate.MinDate = New Date(0, CType(0, Long))
        Me.cdbDNADate.Name = "cdbDNADate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbDNADate, "DNAObtainedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbDNADate, "FirstDefendant")
        Me.cdbDNADate.Size = New System.Drawing.Size(93, 21)
        Me.cdbDNADate.TabIndex = 212
        Me.cdbDNADate.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(611, 81)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, "")
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "Risk Assess. Date:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(648, 58)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, "")
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 210
        Me.Label6.Text = "DNA Date:"
        '
        'lblAlerts2
        '
        Me.lblAlerts2.AutoSize = True
        Me.lblAlerts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlerts2.Location = New System.Drawing.Point(885, 96)
        Me.lblAlerts2.Name = "lblAlerts2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts2, "")
        Me.lblAlerts2.Size = New System.Drawing.Size(42, 13)
        Me.lblAlerts2.TabIndex = 209
        Me.lblAlerts2.Text = "NONE"
        Me.lblAlerts2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAlerts2.Visible = False
        '
        'lblAlerts
        '
        Me.lblAlerts.AutoSize = True
        Me.lblAlerts.Location = New System.Drawing.Point(843, 96)
        Me.lblAlerts.Name = "lblAlerts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts, "")
        Me.lblAlerts.Size = New System.Drawing.Size(36, 13)
        Me.lblAlerts.TabIndex = 208
        Me.lblAlerts.Text = "Alerts:"
        Me.lblAlerts.Visible = False
        '
        'pdbFileDate
        '
        Me.pdbFileDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbFileDate.IsInFrmScanBatch = False
        Me.pdbFileDate.Location = New System.Drawing.Point(123, 47)
        Me.pdbFileDate.Margin = New System.Windows.Forms.Padding(0)
        Me.pdbFileDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbFileDate.MinDate = New Date(0, CType(0, Long))
        Me.pdbFileDate.Name = "pdbFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbFileDate, "CaseOpenDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbFileDate, "ProbationCase")
        Me.pdbFileDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbFileDate.TabIndex = 206
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(12, 49)
        Me.lblFileDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFileDate.Name = "lblFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFileDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFileDate, "")
        Me.lblFileDate.Size = New System.Drawing.Size(49, 13)
        Me.lblFileDate.TabIndex = 207
        Me.lblFileDate.Text = "File Date"
        '
        'CourtTranslatedLabel2
        '
        Me.CourtTranslatedLabel2.AutoEllipsis = True
        Me.CourtTranslatedLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CourtTranslatedLabel2.Location = New System.Drawing.Point(331, 30)
        Me.CourtTranslatedLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me.CourtTranslatedLabel2.Name = "CourtTranslatedLabel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtTranslatedLabel2, "StatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtTranslatedLabel2, "CurrentPhaseStatute")
        Me.CourtTranslatedLabel2.FENRIZADisplayClass = "G.Statutes"
        Me.CourtTranslatedLabel2.FENRIZADisplayField = "UserDefinedCode"
        Me.CourtTranslatedLabel2.FENRIZAFilter.Field = Nothing
        Me.CourtTranslatedLabel2.FENRIZAFilter.Value = Nothing
        Me.CourtTranslatedLabel2.FENRIZAValueMember = "StatuteID"
        Me.CourtTranslatedLabel2.Size = New System.Drawing.Size(269, 13)
        Me.CourtTranslatedLabel2.TabIndex = 205
        Me.CourtTranslatedLabel2.Text = "Charge"
        Me.CourtTranslatedLabel2.Value = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(331, 11)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, "CaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, "ParentProbationCase")
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 204
        Me.Label5.Text = "Parent Case Number"
        '
        'luReopenReason
        '
        Me.luReopenReason.AllowedLookupCodes = ""
        Me.luReopenReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Shared]
        Me.luReopenReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Disable
        Me.luReopenReason.FormattingEnabled = True
        Me.luReopenReason.InGrid = False
        Me.luReopenReason.Location = New System.Drawing.Point(958, 8)
        Me.luReopenReason.LookupGroup = "ReopenReason"
        Me.luReopenReason.MaximumSize = New System.Drawing.Size(355, 0)
        Me.luReopenReason.MaxWidth = 114
        Me.luReopenReason.MinimumSize = New System.Drawing.Size(114, 0)
        Me.luReopenReason.Name = "luReopenReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luReopenReason, "ReOpenReason")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luReopenReason, "ProbationCase")
        Me.luReopenReason.ReadOnly = False
        Me.luReopenReason.SelectedItem = Nothing
        Me.luReopenReason.SelectedValue = ""
        Me.luReopenReason.Size = New System.Drawing.Size(114, 21)
        Me.luReopenReason.TabAfterSelection = False
        Me.luReopenReason.TabIndex = 197
        '
        'btnManageReopens
        '
        Me.btnManageReopens.Location = New System.Drawing.Point(958, 96)
        Me.btnManageReopens.Name = "btnManageReopens"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnManageReopens, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnManageReopens, Nothing)
        Me.btnManageReopens.Size = New System.Drawing.Size(114, 23)
        Me.btnManageReopens.TabIndex = 200
        Me.btnManageReopens.TabStop = False
        Me.btnManageReopens.Text = "Manage Reopens"
        Me.btnManageReopens.UseVisualStyleBackColor = True
        '
        'ptgdbReopenedCloseDate
        '
        Me.ptgdbReopenedCloseDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbReopenedCloseDate.IsInFrmScanBatch = False
        Me.ptgdbReopenedCloseDate.Location = New System.Drawing.Point(958, 54)
        Me.ptgdbReopenedCloseDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbReopenedCloseDate.MinDate = New Date(0, CType(0, Long))
        Me.ptgdbReopenedCloseDate.Name = "ptgdbReopenedCloseDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbReopenedCloseDate, "ReOpenCloseDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbReopenedCloseDate, "ProbationCase")
        Me.ptgdbReopenedCloseDate.Size = New System.Drawing.Size(90, 21)
        Me.ptgdbReopenedCloseDate.TabIndex = 199
        '
        'fenrizaReopenDate
        '
        Me.fenrizaReopenDate.BackColor = System.Drawing.Color.AliceBlue
        Me.fenrizaReopenDate.IsInFrmScanBatch = False
        Me.fenrizaReopenDate.Location = New System.Drawing.Point(958, 32)
        Me.fenrizaReopenDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.fenrizaReopenDate.MinDate = New Date(0, CType(0, Long))
        Me.fenrizaReopenDate.Name = "fenrizaReopenDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fenrizaReopenDate, "ReOpenDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fenrizaReopenDate, "ProbationCase")
        Me.fenrizaReopenDate.Size = New System.Drawing.Size(90, 21)
        Me.fenrizaReopenDate.TabIndex = 198
        '
        'lblReopenedClosedDate
        '
        Me.lblReopenedClosedDate.AutoSize = True
        Me.lblReopenedClosedDate.Location = New System.Drawing.Point(843, 58)
        Me.lblReopenedClosedDate.Name = "lblReopenedClosedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReopenedClosedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReopenedClosedDate, Nothing)
        Me.lblReopenedClosedDate.Size = New System.Drawing.Size(109, 13)
        Me.lblReopenedClosedDate.TabIndex = 203
        Me.lblReopenedClosedDate.Text = "Reopen Closed Date:"
        '
        'lblReOpenReason
        '
        Me.lblReOpenReason.AutoSize = True
        Me.lblReOpenReason.Location = New System.Drawing.Point(862, 12)
        Me.lblReOpenReason.Name = "lblReOpenReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReOpenReason, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReOpenReason, "")
        Me.lblReOpenReason.Size = New System.Drawing.Size(90, 13)
        Me.lblReOpenReason.TabIndex = 202
        Me.lblReOpenReason.Text = "ReOpen Reason:"
        '
        'lblReopenDate
        '
        Me.lblReopenDate.AutoSize = True
        Me.lblReopenDate.Location = New System.Drawing.Point(878, 36)
        Me.lblReopenDate.Name = "lblReopenDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReopenDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReopenDate, Nothing)
        Me.lblReopenDate.Size = New System.Drawing.Size(74, 13)
        Me.lblReopenDate.TabIndex = 201
        Me.lblReopenDate.Text = "Reopen Date:"
        '
        'ptgdbClosedDate
        '
        Me.ptgdbClosedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbClosedDate.IsInFrmScanBatch = False
        Me.ptgdbClosedDate.Location = New System.Drawing.Point(711, 32)
        Me.ptgdbClosedDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbClosedDate.MinDate = New Date(0, CType(0, Long))
        Me.ptgdbClosedDate.Name = "ptgdbClosedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbClosedDate, "CaseCloseDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbClosedDate, "ProbationCase")
        Me.ptgdbClosedDate.Size = New System.Drawing.Size(92, 21)
        Me.ptgdbClosedDate.TabIndex = 194
        '
        'luCaseStatus
        '
        Me.luCaseStatus.AllowedLookupCodes = ""
        Me.FenrizaClassAssigner1.SetAutoSave(Me.luCaseStatus, False)
        Me.luCaseStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Descr
        Me.luCaseStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Disable
        Me.luCaseStatus.FormattingEnabled = True
        Me.luCaseStatus.InGrid = False
        Me.luCaseStatus.Location = New System.Drawing.Point(711, 8)
        Me.luCaseStatus.LookupGroup = "CaseStatus"
        Me.luCaseStatus.MaxWidth = 92
        Me.luCaseStatus.Name = "luCaseStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCaseStatus, "CaseStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCaseStatus, "ProbationCase")
        Me.luCaseStatus.ReadOnly = False
        Me.luCaseStatus.SelectedItem = Nothing
        Me.luCaseStatus.SelectedValue = ""
        Me.luCaseStatus.Size = New System.Drawing.Size(92, 21)
        Me.luCaseStatus.TabAfterSelection = False
        Me.luCaseStatus.TabIndex = 193
        '
        'lblClosedDate
        '
        Me.lblClosedDate.AutoSize = True
        Me.lblClosedDate.Location = New System.Drawing.Point(639, 36)
        Me.lblClosedDate.Name = "lblClosedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblClosedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblClosedDate, Nothing)
        Me.lblClosedDate.Size = New System.Drawing.Size(68, 13)
        Me.lblClosedDate.TabIndex = 196
        Me.lblClosedDate.Text = "Closed Date:"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(667, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, "")
        Me.lblStatus.Size = New System.Drawing.Size(40, 13)
        Me.lblStatus.TabIndex = 195
        Me.lblStatus.Text = "Status:"
        '
        'CourtTranslatedLabel1
        '
        Me.CourtTranslatedLabel1.AutoEllipsis = True
        Me.CourtTranslatedLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CourtTranslatedLabel1.Location = New System.Drawing.Point(120, 29)
        Me.CourtTranslatedLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.CourtTranslatedLabel1.Name = "CourtTranslatedLabel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CourtTranslatedLabel1, "JudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CourtTranslatedLabel1, "ProbationCase")
        Me.CourtTranslatedLabel1.FENRIZADisplayClass = "G.PartyJudges"
        Me.CourtTranslatedLabel1.FENRIZADisplayField = "DisplayName"
        Me.CourtTranslatedLabel1.FENRIZAFilter.Field = Nothing
        Me.CourtTranslatedLabel1.FENRIZAFilter.Value = Nothing
        Me.CourtTranslatedLabel1.FENRIZAValueMember = "PartyID"
        Me.CourtTranslatedLabel1.Size = New System.Drawing.Size(203, 13)
        Me.CourtTranslatedLabel1.TabIndex = 60
        Me.CourtTranslatedLabel1.Text = "Probation Judge"
        Me.CourtTranslatedLabel1.Value = Nothing
        '
        'AgencyFenrizaTranslatedLabel
        '
        Me.AgencyFenrizaTranslatedLabel.AutoEllipsis = True
        Me.AgencyFenrizaTranslatedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgencyFenrizaTranslatedLabel.Location = New System.Drawing.Point(120, 11)
        Me.AgencyFenrizaTranslatedLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.AgencyFenrizaTranslatedLabel.Name = "AgencyFenrizaTranslatedLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.AgencyFenrizaTranslatedLabel, "SentencingJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.AgencyFenrizaTranslatedLabel, "ParentProbationCaseCharge")
        Me.AgencyFenrizaTranslatedLabel.FENRIZADisplayClass = "G.PartyJudges"
        Me.AgencyFenrizaTranslatedLabel.FENRIZADisplayField = "DisplayName"
        Me.AgencyFenrizaTranslatedLabel.FENRIZAFilter.Field = Nothing
        Me.AgencyFenrizaTranslatedLabel.FENRIZAFilter.Value = Nothing
        Me.AgencyFenrizaTranslatedLabel.FENRIZAValueMember = "PartyID"
        Me.AgencyFenrizaTranslatedLabel.Size = New System.Drawing.Size(203, 13)
        Me.AgencyFenrizaTranslatedLabel.TabIndex = 59
        Me.AgencyFenrizaTranslatedLabel.Text = "Sentencing Judge"
        Me.AgencyFenrizaTranslatedLabel.Value = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 29)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Probation Judge"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sentencing Judge"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucProbationGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucProbationGeneral"
        Me.Size = New System.Drawing.Size(1229, 169)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.ugbProbation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbProbation.ResumeLayout(False)
        Me.ugbProbation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AgencyFenrizaTranslatedLabel As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents CourtTranslatedLabel1 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pdbProbationEndDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbProbationStartDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lu As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboProbationCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblMonths As System.Windows.Forms.Label
    Friend WithEvents lblYears As System.Windows.Forms.Label
    Friend WithEvents txtProbationLengthYears As System.Windows.Forms.TextBox
    Friend WithEvents txtProbationLengthMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtProbationLengthDays As System.Windows.Forms.TextBox
    Friend WithEvents ptgdbClosedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents luCaseStatus As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents lblClosedDate As System.Windows.Forms.Label
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents CourtTranslatedLabel2 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents luReopenReason As Court.CourtControls.LookupComboBox
    Friend WithEvents btnManageReopens As System.Windows.Forms.Button
    Friend WithEvents ptgdbReopenedCloseDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents fenrizaReopenDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblReopenedClosedDate As System.Windows.Forms.Label
    Friend WithEvents lblReOpenReason As System.Windows.Forms.Label
    Friend WithEvents lblReopenDate As System.Windows.Forms.Label
    Friend WithEvents pdbFileDate As FENRIZA.GalsaLix.CourtDateBox
    Private WithEvents lblFileDate As System.Windows.Forms.Label
    Private WithEvents lblAlerts2 As System.Windows.Forms.Label
    Private WithEvents lblAlerts As System.Windows.Forms.Label
    Friend WithEvents cdbDNADate As FENRIZA.GalsaLix.CourtDateBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cdbRiskAssessmentDate As FENRIZA.GalsaLix.CourtDateBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents luRiskAssessmentLevel As Court.CourtControls.LookupComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ugbProbation As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
End Class
