Partial Class ucMuniSentencingDetail_Touch
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify with the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMuniSentencingDetail_Touch))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pbCommunityServiceHours = New System.Windows.Forms.PictureBox()
        Me.txtCommunityServiceHours = New System.Windows.Forms.TextBox()
        Me.lblCommunityServiceHours = New System.Windows.Forms.Label()
        Me.btnNotes = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnShowSentenceStatuses = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.lblExistingBonds = New System.Windows.Forms.Label()
        Me.chkForfeitBond = New System.Windows.Forms.CheckBox()
        Me.lblExistingBondsLabel = New System.Windows.Forms.Label()
        Me.lblTotalFeeAmount = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkApplyBond = New System.Windows.Forms.CheckBox()
        Me.txtBondAmount = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSentenceNotes = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lkpSpecialProvisions = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.lkpProvisions = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pnlTrafficFL = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkVictimImpactPanel = New System.Windows.Forms.CheckBox()
        Me.pbTrafficSchoolHours = New System.Windows.Forms.PictureBox()
        Me.txtSentencingSchoolHours = New System.Windows.Forms.TextBox()
        Me.chkLicenseReceived = New System.Windows.Forms.CheckBox()
        Me.btnDLAction = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.lblSchoolHours = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.pnlRequiredByDate = New System.Windows.Forms.Panel()
        Me.btnRequiredBy = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtRequiredBy = New System.Windows.Forms.TextBox()
        Me.lblComplianceDate = New System.Windows.Forms.Label()
        Me.lblDLYears = New System.Windows.Forms.Label()
        Me.lblDLMonths = New System.Windows.Forms.Label()
        Me.lblDLDays = New System.Windows.Forms.Label()
        Me.pbLicenseRestricted = New System.Windows.Forms.PictureBox()
        Me.txtLicenseRestrictedDays = New System.Windows.Forms.TextBox()
        Me.txtLicenseRestrictedMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseRestrictedYears = New System.Windows.Forms.TextBox()
        Me.btnDLRestrictionCode = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.pbLicenseSuspended = New System.Windows.Forms.PictureBox()
        Me.txtLicenseSuspendedDays = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedMonths = New System.Windows.Forms.TextBox()
        Me.txtLicenseSuspendedYears = New System.Windows.Forms.TextBox()
        Me.btnDLSuspensionCode = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.lblDLRestriction = New System.Windows.Forms.Label()
        Me.lblDLSuspension = New System.Windows.Forms.Label()
        Me.chkChildRestraintSchool = New System.Windows.Forms.CheckBox()
        Me.chkDLReExam = New System.Windows.Forms.CheckBox()
        Me.chkIDISchool = New System.Windows.Forms.CheckBox()
        Me.chkBDISchool = New System.Windows.Forms.CheckBox()
        Me.chkADISchool = New System.Windows.Forms.CheckBox()
        Me.pnlStdSentenceTerms = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnProbationStartDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpProbationStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtProbationStartDate = New System.Windows.Forms.TextBox()
        Me.lblProbationDates = New System.Windows.Forms.Label()
        Me.lblProbationFrom = New System.Windows.Forms.Label()
        Me.lblProbationTo = New System.Windows.Forms.Label()
        Me.pnlProbationEndDate = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.btnProbationEndDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpProbationEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.txtProbationEndDate = New System.Windows.Forms.TextBox()
        Me.pbProbation = New System.Windows.Forms.PictureBox()
        Me.txtProbationLengthDays = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthMonths = New System.Windows.Forms.TextBox()
        Me.txtProbationLengthYears = New System.Windows.Forms.TextBox()
        Me.lblProbation = New System.Windows.Forms.Label()
        Me.pbSuspendConfinement = New System.Windows.Forms.PictureBox()
        Me.txtSuspendConfinementDays = New System.Windows.Forms.TextBox()
        Me.txtSuspendConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtSuspendConfinementYears = New System.Windows.Forms.TextBox()
        Me.lblSuspended = New System.Windows.Forms.Label()
        Me.pbCreditTimeServed = New System.Windows.Forms.PictureBox()
        Me.pbMaxConfinement = New System.Windows.Forms.PictureBox()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.lblMonths = New System.Windows.Forms.Label()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.txtCreditTimeServedDays = New System.Windows.Forms.TextBox()
        Me.txtCreditTimeServedMonths = New System.Windows.Forms.TextBox()
        Me.txtCreditTimeServedYears = New System.Windows.Forms.TextBox()
        Me.lblCreditTimeServed = New System.Windows.Forms.Label()
        Me.txtMaxConfinementDays = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementMonths = New System.Windows.Forms.TextBox()
        Me.txtMaxConfinementYears = New System.Windows.Forms.TextBox()
        Me.lblConfinement = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnCourtFinalPlea = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtFineAmount = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCourtStatuteModifiedReason = New System.Windows.Forms.TextBox()
        Me.btnCourtActionTaken = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkOverride = New System.Windows.Forms.CheckBox()
        Me.btnModifiedOffense = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOriginalOffenseCode = New System.Windows.Forms.Label()
        Me.lblOriginalOffenseDescription = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCitationNumber = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.pnlMain.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.pbCommunityServiceHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTrafficFL.SuspendLayout()
        CType(Me.pbTrafficSchoolHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.pnlRequiredByDate.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.pbLicenseRestricted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLicenseSuspended, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStdSentenceTerms.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlProbationEndDate.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.pbProbation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSuspendConfinement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCreditTimeServed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMaxConfinement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.AutoSize = True
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Controls.Add(Me.pnlTrafficFL)
        Me.pnlMain.Controls.Add(Me.pnlStdSentenceTerms)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(414, 1214)
        Me.pnlMain.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Panel10)
        Me.pnlBottom.Controls.Add(Me.pbCommunityServiceHours)
        Me.pnlBottom.Controls.Add(Me.txtCommunityServiceHours)
        Me.pnlBottom.Controls.Add(Me.lblCommunityServiceHours)
        Me.pnlBottom.Controls.Add(Me.btnNotes)
        Me.pnlBottom.Controls.Add(Me.btnShowSentenceStatuses)
        Me.pnlBottom.Controls.Add(Me.lblExistingBonds)
        Me.pnlBottom.Controls.Add(Me.chkForfeitBond)
        Me.pnlBottom.Controls.Add(Me.lblExistingBondsLabel)
        Me.pnlBottom.Controls.Add(Me.lblTotalFeeAmount)
        Me.pnlBottom.Controls.Add(Me.Label14)
        Me.pnlBottom.Controls.Add(Me.chkApplyBond)
        Me.pnlBottom.Controls.Add(Me.txtBondAmount)
        Me.pnlBottom.Controls.Add(Me.Label13)
        Me.pnlBottom.Controls.Add(Me.txtSentenceNotes)
        Me.pnlBottom.Controls.Add(Me.lblNotes)
        Me.pnlBottom.Controls.Add(Me.lkpSpecialProvisions)
        Me.pnlBottom.Controls.Add(Me.lkpProvisions)
        Me.pnlBottom.Controls.Add(Me.Panel5)
        Me.pnlBottom.Controls.Add(Me.Panel4)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBottom.Location = New System.Drawing.Point(0, 721)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(414, 487)
        Me.pnlBottom.TabIndex = 324
        '
        'pbCommunityServiceHours
        '
        Me.pbCommunityServiceHours.Image = My.Resources.Resources.Calculator
        Me.pbCommunityServiceHours.Location = New System.Drawing.Point(255, 10)
        Me.pbCommunityServiceHours.Name = "pbCommunityServiceHours"
        Me.pbCommunityServiceHours.Size = New System.Drawing.Size(24, 24)
        Me.pbCommunityServiceHours.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCommunityServiceHours.TabIndex = 312
        Me.pbCommunityServiceHours.TabStop = False
        Me.pbCommunityServiceHours.Tag = "CommunityServiceHours"
        '
        'txtCommunityServiceHours
        '
        Me.txtCommunityServiceHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommunityServiceHours.Location = New System.Drawing.Point(200, 10)
        Me.txtCommunityServiceHours.Name = "txtCommunityServiceHours"
        Me.txtCommunityServiceHours.Size = New System.Drawing.Size(49, 24)
        Me.txtCommunityServiceHours.TabIndex = 294
        Me.txtCommunityServiceHours.Tag = ""
        '
        'lblCommunityServiceHours
        '
        Me.lblCommunityServiceHours.AutoSize = True
        Me.lblCommunityServiceHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommunityServiceHours.Location = New System.Drawing.Point(12, 13)
        Me.lblCommunityServiceHours.Name = "lblCommunityServiceHours"
        Me.lblCommunityServiceHours.Size = New System.Drawing.Size(182, 18)
        Me.lblCommunityServiceHours.TabIndex = 311
        Me.lblCommunityServiceHours.Text = "Community Service Hours"
        '
        'btnNotes
        '
        Me.btnNotes.AutoEllipsis = True
        Me.btnNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnNotes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNotes.ComboItem = Nothing
        Me.btnNotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotes.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotes.ForeColor = System.Drawing.Color.Black
        Me.btnNotes.GlowColor = System.Drawing.Color.White
        Me.btnNotes.ICP = False
        Me.btnNotes.ICPComboCollectionName = ""
        Me.btnNotes.ICPSelectionTitle = ""
        Me.btnNotes.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnNotes.Image = CType(resources.GetObject("btnNotes.Image"), System.Drawing.Image)
        Me.btnNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNotes.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnNotes.Location = New System.Drawing.Point(165, 40)
        Me.btnNotes.Lookup = Nothing
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Selected_Silent = False
        Me.btnNotes.Size = New System.Drawing.Size(131, 27)
        Me.btnNotes.TabIndex = 296
        Me.btnNotes.Tag = ""
        Me.btnNotes.Text = "NOTES"
        '
        'btnShowSentenceStatuses
        '
        Me.btnShowSentenceStatuses.AutoEllipsis = True
        Me.btnShowSentenceStatuses.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnShowSentenceStatuses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShowSentenceStatuses.ComboItem = Nothing
        Me.btnShowSentenceStatuses.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShowSentenceStatuses.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnShowSentenceStatuses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowSentenceStatuses.ForeColor = System.Drawing.Color.Black
        Me.btnShowSentenceStatuses.GlowColor = System.Drawing.Color.White
        Me.btnShowSentenceStatuses.ICP = False
        Me.btnShowSentenceStatuses.ICPComboCollectionName = ""
        Me.btnShowSentenceStatuses.ICPSelectionTitle = ""
        Me.btnShowSentenceStatuses.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnShowSentenceStatuses.Image = CType(resources.GetObject("btnShowSentenceStatuses.Image"), System.Drawing.Image)
        Me.btnShowSentenceStatuses.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowSentenceStatuses.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnShowSentenceStatuses.Location = New System.Drawing.Point(14, 40)
        Me.btnShowSentenceStatuses.Lookup = Nothing
        Me.btnShowSentenceStatuses.Name = "btnShowSentenceStatuses"
        Me.btnShowSentenceStatuses.Selected_Silent = False
        Me.btnShowSentenceStatuses.Size = New System.Drawing.Size(131, 27)
        Me.btnShowSentenceStatuses.TabIndex = 295
        Me.btnShowSentenceStatuses.Tag = ""
        Me.btnShowSentenceStatuses.Text = "SENTENCE STATUS"
        '
        'lblExistingBonds
        '
        Me.lblExistingBonds.AutoSize = True
        Me.lblExistingBonds.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExistingBonds.Location = New System.Drawing.Point(126, 134)
        Me.lblExistingBonds.Name = "lblExistingBonds"
        Me.lblExistingBonds.Size = New System.Drawing.Size(98, 18)
        Me.lblExistingBonds.TabIndex = 310
        Me.lblExistingBonds.Text = "CASH-203.00"
        '
        'chkForfeitBond
        '
        Me.chkForfeitBond.AutoSize = True
        Me.chkForfeitBond.Location = New System.Drawing.Point(235, 107)
        Me.chkForfeitBond.Name = "chkForfeitBond"
        Me.chkForfeitBond.Size = New System.Drawing.Size(108, 22)
        Me.chkForfeitBond.TabIndex = 299
        Me.chkForfeitBond.Text = "Forfeit Bond"
        Me.chkForfeitBond.UseVisualStyleBackColor = True
        '
        'lblExistingBondsLabel
        '
        Me.lblExistingBondsLabel.AutoSize = True
        Me.lblExistingBondsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExistingBondsLabel.Location = New System.Drawing.Point(10, 134)
        Me.lblExistingBondsLabel.Name = "lblExistingBondsLabel"
        Me.lblExistingBondsLabel.Size = New System.Drawing.Size(110, 18)
        Me.lblExistingBondsLabel.TabIndex = 309
        Me.lblExistingBondsLabel.Text = "Existing Bonds:"
        '
        'lblTotalFeeAmount
        '
        Me.lblTotalFeeAmount.AutoSize = True
        Me.lblTotalFeeAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFeeAmount.Location = New System.Drawing.Point(115, 81)
        Me.lblTotalFeeAmount.Name = "lblTotalFeeAmount"
        Me.lblTotalFeeAmount.Size = New System.Drawing.Size(52, 18)
        Me.lblTotalFeeAmount.TabIndex = 308
        Me.lblTotalFeeAmount.Text = "$20.00"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 18)
        Me.Label14.TabIndex = 307
        Me.Label14.Text = "Total Due:"
        '
        'chkApplyBond
        '
        Me.chkApplyBond.AutoSize = True
        Me.chkApplyBond.Location = New System.Drawing.Point(235, 79)
        Me.chkApplyBond.Name = "chkApplyBond"
        Me.chkApplyBond.Size = New System.Drawing.Size(160, 22)
        Me.chkApplyBond.TabIndex = 297
        Me.chkApplyBond.Text = "Apply Bond To Fees"
        Me.chkApplyBond.UseVisualStyleBackColor = True
        '
        'txtBondAmount
        '
        Me.txtBondAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBondAmount.Location = New System.Drawing.Point(114, 105)
        Me.txtBondAmount.Name = "txtBondAmount"
        Me.txtBondAmount.Size = New System.Drawing.Size(74, 24)
        Me.txtBondAmount.TabIndex = 298
        Me.txtBondAmount.Tag = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 18)
        Me.Label13.TabIndex = 306
        Me.Label13.Text = "Bond Amount"
        '
        'txtSentenceNotes
        '
        Me.txtSentenceNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSentenceNotes.Location = New System.Drawing.Point(64, 165)
        Me.txtSentenceNotes.Multiline = True
        Me.txtSentenceNotes.Name = "txtSentenceNotes"
        Me.txtSentenceNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSentenceNotes.Size = New System.Drawing.Size(337, 58)
        Me.txtSentenceNotes.TabIndex = 300
        Me.txtSentenceNotes.Tag = "SentenceNotes"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(10, 163)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(48, 18)
        Me.lblNotes.TabIndex = 305
        Me.lblNotes.Text = "Notes"
        '
        'lkpSpecialProvisions
        '
        Me.lkpSpecialProvisions.AllowMultiple = True
        Me.lkpSpecialProvisions.BaseItem = Nothing
        Me.lkpSpecialProvisions.Code = ""
        Me.lkpSpecialProvisions.FieldName = ""
        Me.lkpSpecialProvisions.Location = New System.Drawing.Point(211, 229)
        Me.lkpSpecialProvisions.LookupGroup = "SpecialSentenceProvision"
        Me.lkpSpecialProvisions.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.Comma
        Me.lkpSpecialProvisions.Name = "lkpSpecialProvisions"
        Me.lkpSpecialProvisions.SelectedItem = Nothing
        Me.lkpSpecialProvisions.Size = New System.Drawing.Size(190, 86)
        Me.lkpSpecialProvisions.TabIndex = 302
        Me.lkpSpecialProvisions.Title = "Special Provisions"
        '
        'lkpProvisions
        '
        Me.lkpProvisions.AllowMultiple = True
        Me.lkpProvisions.BaseItem = Nothing
        Me.lkpProvisions.Code = ""
        Me.lkpProvisions.FieldName = ""
        Me.lkpProvisions.Location = New System.Drawing.Point(12, 229)
        Me.lkpProvisions.LookupGroup = "SentenceProvision"
        Me.lkpProvisions.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.Bar
        Me.lkpProvisions.Name = "lkpProvisions"
        Me.lkpProvisions.SelectedItem = Nothing
        Me.lkpProvisions.Size = New System.Drawing.Size(190, 86)
        Me.lkpProvisions.TabIndex = 301
        Me.lkpProvisions.Title = "Provisions"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DimGray
        Me.Panel5.Location = New System.Drawing.Point(12, 158)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(389, 1)
        Me.Panel5.TabIndex = 304
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DimGray
        Me.Panel4.Location = New System.Drawing.Point(12, 72)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(389, 1)
        Me.Panel4.TabIndex = 303
        '
        'pnlTrafficFL
        '
        Me.pnlTrafficFL.Controls.Add(Me.Label7)
        Me.pnlTrafficFL.Controls.Add(Me.chkVictimImpactPanel)
        Me.pnlTrafficFL.Controls.Add(Me.pbTrafficSchoolHours)
        Me.pnlTrafficFL.Controls.Add(Me.txtSentencingSchoolHours)
        Me.pnlTrafficFL.Controls.Add(Me.chkLicenseReceived)
        Me.pnlTrafficFL.Controls.Add(Me.btnDLAction)
        Me.pnlTrafficFL.Controls.Add(Me.lblSchoolHours)
        Me.pnlTrafficFL.Controls.Add(Me.Panel9)
        Me.pnlTrafficFL.Controls.Add(Me.lblComplianceDate)
        Me.pnlTrafficFL.Controls.Add(Me.lblDLYears)
        Me.pnlTrafficFL.Controls.Add(Me.lblDLMonths)
        Me.pnlTrafficFL.Controls.Add(Me.lblDLDays)
        Me.pnlTrafficFL.Controls.Add(Me.pbLicenseRestricted)
        Me.pnlTrafficFL.Controls.Add(Me.txtLicenseRestrictedDays)
        Me.pnlTrafficFL.Controls.Add(Me.txtLicenseRestrictedMonths)
        Me.pnlTrafficFL.Controls.Add(Me.txtLicenseRestrictedYears)
        Me.pnlTrafficFL.Controls.Add(Me.btnDLRestrictionCode)
        Me.pnlTrafficFL.Controls.Add(Me.pbLicenseSuspended)
        Me.pnlTrafficFL.Controls.Add(Me.txtLicenseSuspendedDays)
        Me.pnlTrafficFL.Controls.Add(Me.txtLicenseSuspendedMonths)
        Me.pnlTrafficFL.Controls.Add(Me.txtLicenseSuspendedYears)
        Me.pnlTrafficFL.Controls.Add(Me.btnDLSuspensionCode)
        Me.pnlTrafficFL.Controls.Add(Me.lblDLRestriction)
        Me.pnlTrafficFL.Controls.Add(Me.lblDLSuspension)
        Me.pnlTrafficFL.Controls.Add(Me.chkChildRestraintSchool)
        Me.pnlTrafficFL.Controls.Add(Me.chkDLReExam)
        Me.pnlTrafficFL.Controls.Add(Me.chkIDISchool)
        Me.pnlTrafficFL.Controls.Add(Me.chkBDISchool)
        Me.pnlTrafficFL.Controls.Add(Me.chkADISchool)
        Me.pnlTrafficFL.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTrafficFL.Location = New System.Drawing.Point(0, 509)
        Me.pnlTrafficFL.Name = "pnlTrafficFL"
        Me.pnlTrafficFL.Size = New System.Drawing.Size(414, 212)
        Me.pnlTrafficFL.TabIndex = 323
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 18)
        Me.Label7.TabIndex = 396
        Me.Label7.Text = "License Action"
        '
        'chkVictimImpactPanel
        '
        Me.chkVictimImpactPanel.AutoSize = True
        Me.chkVictimImpactPanel.Location = New System.Drawing.Point(205, 187)
        Me.chkVictimImpactPanel.Name = "chkVictimImpactPanel"
        Me.chkVictimImpactPanel.Size = New System.Drawing.Size(156, 22)
        Me.chkVictimImpactPanel.TabIndex = 394
        Me.chkVictimImpactPanel.Text = "Victim Impact Panel"
        Me.chkVictimImpactPanel.UseVisualStyleBackColor = True
        '
        'pbTrafficSchoolHours
        '
        Me.pbTrafficSchoolHours.Image = My.Resources.Resources.Calculator
        Me.pbTrafficSchoolHours.Location = New System.Drawing.Point(369, 6)
        Me.pbTrafficSchoolHours.Name = "pbTrafficSchoolHours"
        Me.pbTrafficSchoolHours.Size = New System.Drawing.Size(24, 24)
        Me.pbTrafficSchoolHours.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTrafficSchoolHours.TabIndex = 389
        Me.pbTrafficSchoolHours.TabStop = False
        Me.pbTrafficSchoolHours.Tag = "TrafficSchoolHours"
        '
        'txtSentencingSchoolHours
        '
        Me.txtSentencingSchoolHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSentencingSchoolHours.Location = New System.Drawing.Point(314, 6)
        Me.txtSentencingSchoolHours.Name = "txtSentencingSchoolHours"
        Me.txtSentencingSchoolHours.Size = New System.Drawing.Size(49, 24)
        Me.txtSentencingSchoolHours.TabIndex = 387
        Me.txtSentencingSchoolHours.Tag = ""
        '
        'chkLicenseReceived
        '
        Me.chkLicenseReceived.AutoSize = True
        Me.chkLicenseReceived.Location = New System.Drawing.Point(205, 159)
        Me.chkLicenseReceived.Name = "chkLicenseReceived"
        Me.chkLicenseReceived.Size = New System.Drawing.Size(203, 22)
        Me.chkLicenseReceived.TabIndex = 395
        Me.chkLicenseReceived.Text = "License Received by Court"
        Me.chkLicenseReceived.UseVisualStyleBackColor = True
        '
        'btnDLAction
        '
        Me.btnDLAction.AutoEllipsis = True
        Me.btnDLAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDLAction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDLAction.ComboItem = Nothing
        Me.btnDLAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLAction.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDLAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDLAction.ForeColor = System.Drawing.Color.Black
        Me.btnDLAction.GlowColor = System.Drawing.Color.White
        Me.btnDLAction.ICP = False
        Me.btnDLAction.ICPComboCollectionName = ""
        Me.btnDLAction.ICPSelectionTitle = ""
        Me.btnDLAction.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnDLAction.Image = CType(resources.GetObject("btnDLAction.Image"), System.Drawing.Image)
        Me.btnDLAction.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDLAction.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDLAction.Location = New System.Drawing.Point(11, 181)
        Me.btnDLAction.Lookup = Nothing
        Me.btnDLAction.Name = "btnDLAction"
        Me.btnDLAction.Selected_Silent = False
        Me.btnDLAction.Size = New System.Drawing.Size(185, 27)
        Me.btnDLAction.TabIndex = 394
        Me.btnDLAction.Tag = ""
        Me.btnDLAction.Text = "LICENSE ACTION"
        '
        'lblSchoolHours
        '
        Me.lblSchoolHours.AutoSize = True
        Me.lblSchoolHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSchoolHours.Location = New System.Drawing.Point(259, 9)
        Me.lblSchoolHours.Name = "lblSchoolHours"
        Me.lblSchoolHours.Size = New System.Drawing.Size(53, 18)
        Me.lblSchoolHours.TabIndex = 388
        Me.lblSchoolHours.Text = "Hours:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel9.Controls.Add(Me.pnlRequiredByDate)
        Me.Panel9.Location = New System.Drawing.Point(259, 34)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(142, 43)
        Me.Panel9.TabIndex = 385
        '
        'pnlRequiredByDate
        '
        Me.pnlRequiredByDate.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlRequiredByDate.Controls.Add(Me.btnRequiredBy)
        Me.pnlRequiredByDate.Controls.Add(Me.DateTimePicker1)
        Me.pnlRequiredByDate.Controls.Add(Me.Panel11)
        Me.pnlRequiredByDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRequiredByDate.Location = New System.Drawing.Point(0, 0)
        Me.pnlRequiredByDate.Name = "pnlRequiredByDate"
        Me.pnlRequiredByDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlRequiredByDate.TabIndex = 19
        '
        'btnRequiredBy
        '
        Me.btnRequiredBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRequiredBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRequiredBy.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRequiredBy.ForeColor = System.Drawing.Color.Black
        Me.btnRequiredBy.GlowColor = System.Drawing.Color.White
        Me.btnRequiredBy.Image = My.Resources.Resources.Calendar_32
        Me.btnRequiredBy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRequiredBy.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRequiredBy.Location = New System.Drawing.Point(90, 0)
        Me.btnRequiredBy.Name = "btnRequiredBy"
        Me.btnRequiredBy.Size = New System.Drawing.Size(49, 41)
        Me.btnRequiredBy.TabIndex = 1
        Me.btnRequiredBy.Tag = ""
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(125, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(10, 24)
        Me.DateTimePicker1.TabIndex = 142
        Me.DateTimePicker1.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel11.Controls.Add(Me.txtRequiredBy)
        Me.Panel11.Location = New System.Drawing.Point(3, 6)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(84, 31)
        Me.Panel11.TabIndex = 0
        '
        'txtRequiredBy
        '
        Me.txtRequiredBy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRequiredBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRequiredBy.Location = New System.Drawing.Point(1, 3)
        Me.txtRequiredBy.Name = "txtRequiredBy"
        Me.txtRequiredBy.Size = New System.Drawing.Size(80, 24)
        Me.txtRequiredBy.TabIndex = 0
        Me.txtRequiredBy.Text = "10/24/1966"
        '
        'lblComplianceDate
        '
        Me.lblComplianceDate.AutoSize = True
        Me.lblComplianceDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplianceDate.Location = New System.Drawing.Point(219, 46)
        Me.lblComplianceDate.Name = "lblComplianceDate"
        Me.lblComplianceDate.Size = New System.Drawing.Size(39, 18)
        Me.lblComplianceDate.TabIndex = 386
        Me.lblComplianceDate.Text = "Due:"
        '
        'lblDLYears
        '
        Me.lblDLYears.AutoSize = True
        Me.lblDLYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLYears.Location = New System.Drawing.Point(213, 80)
        Me.lblDLYears.Name = "lblDLYears"
        Me.lblDLYears.Size = New System.Drawing.Size(34, 13)
        Me.lblDLYears.TabIndex = 369
        Me.lblDLYears.Text = "Years"
        '
        'lblDLMonths
        '
        Me.lblDLMonths.AutoSize = True
        Me.lblDLMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLMonths.Location = New System.Drawing.Point(264, 80)
        Me.lblDLMonths.Name = "lblDLMonths"
        Me.lblDLMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblDLMonths.TabIndex = 368
        Me.lblDLMonths.Text = "Months"
        '
        'lblDLDays
        '
        Me.lblDLDays.AutoSize = True
        Me.lblDLDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLDays.Location = New System.Drawing.Point(324, 80)
        Me.lblDLDays.Name = "lblDLDays"
        Me.lblDLDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDLDays.TabIndex = 367
        Me.lblDLDays.Text = "Days"
        '
        'pbLicenseRestricted
        '
        Me.pbLicenseRestricted.Image = My.Resources.Resources.Calculator
        Me.pbLicenseRestricted.Location = New System.Drawing.Point(370, 129)
        Me.pbLicenseRestricted.Name = "pbLicenseRestricted"
        Me.pbLicenseRestricted.Size = New System.Drawing.Size(24, 24)
        Me.pbLicenseRestricted.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLicenseRestricted.TabIndex = 365
        Me.pbLicenseRestricted.TabStop = False
        Me.pbLicenseRestricted.Tag = "LicenseRestricted"
        '
        'txtLicenseRestrictedDays
        '
        Me.txtLicenseRestrictedDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseRestrictedDays.Location = New System.Drawing.Point(315, 129)
        Me.txtLicenseRestrictedDays.Name = "txtLicenseRestrictedDays"
        Me.txtLicenseRestrictedDays.Size = New System.Drawing.Size(49, 24)
        Me.txtLicenseRestrictedDays.TabIndex = 364
        Me.txtLicenseRestrictedDays.Tag = "LicenseRestrictedDays"
        '
        'txtLicenseRestrictedMonths
        '
        Me.txtLicenseRestrictedMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseRestrictedMonths.Location = New System.Drawing.Point(260, 129)
        Me.txtLicenseRestrictedMonths.Name = "txtLicenseRestrictedMonths"
        Me.txtLicenseRestrictedMonths.Size = New System.Drawing.Size(49, 24)
        Me.txtLicenseRestrictedMonths.TabIndex = 363
        Me.txtLicenseRestrictedMonths.Tag = "LicenseRestrictedMonths"
        '
        'txtLicenseRestrictedYears
        '
        Me.txtLicenseRestrictedYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseRestrictedYears.Location = New System.Drawing.Point(205, 129)
        Me.txtLicenseRestrictedYears.Name = "txtLicenseRestrictedYears"
        Me.txtLicenseRestrictedYears.Size = New System.Drawing.Size(49, 24)
        Me.txtLicenseRestrictedYears.TabIndex = 362
        Me.txtLicenseRestrictedYears.Tag = "LicenseRestrictedYears"
        '
        'btnDLRestrictionCode
        '
        Me.btnDLRestrictionCode.AutoEllipsis = True
        Me.btnDLRestrictionCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDLRestrictionCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDLRestrictionCode.ComboItem = Nothing
        Me.btnDLRestrictionCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLRestrictionCode.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDLRestrictionCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDLRestrictionCode.ForeColor = System.Drawing.Color.Black
        Me.btnDLRestrictionCode.GlowColor = System.Drawing.Color.White
        Me.btnDLRestrictionCode.ICP = False
        Me.btnDLRestrictionCode.ICPComboCollectionName = ""
        Me.btnDLRestrictionCode.ICPSelectionTitle = ""
        Me.btnDLRestrictionCode.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnDLRestrictionCode.Image = CType(resources.GetObject("btnDLRestrictionCode.Image"), System.Drawing.Image)
        Me.btnDLRestrictionCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDLRestrictionCode.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDLRestrictionCode.Location = New System.Drawing.Point(120, 128)
        Me.btnDLRestrictionCode.Lookup = Nothing
        Me.btnDLRestrictionCode.Name = "btnDLRestrictionCode"
        Me.btnDLRestrictionCode.Selected_Silent = False
        Me.btnDLRestrictionCode.Size = New System.Drawing.Size(79, 27)
        Me.btnDLRestrictionCode.TabIndex = 361
        Me.btnDLRestrictionCode.Tag = ""
        Me.btnDLRestrictionCode.Text = "CODE"
        '
        'pbLicenseSuspended
        '
        Me.pbLicenseSuspended.Image = My.Resources.Resources.Calculator
        Me.pbLicenseSuspended.Location = New System.Drawing.Point(370, 96)
        Me.pbLicenseSuspended.Name = "pbLicenseSuspended"
        Me.pbLicenseSuspended.Size = New System.Drawing.Size(24, 24)
        Me.pbLicenseSuspended.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLicenseSuspended.TabIndex = 360
        Me.pbLicenseSuspended.TabStop = False
        Me.pbLicenseSuspended.Tag = "LicenseSuspended"
        '
        'txtLicenseSuspendedDays
        '
        Me.txtLicenseSuspendedDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseSuspendedDays.Location = New System.Drawing.Point(315, 96)
        Me.txtLicenseSuspendedDays.Name = "txtLicenseSuspendedDays"
        Me.txtLicenseSuspendedDays.Size = New System.Drawing.Size(49, 24)
        Me.txtLicenseSuspendedDays.TabIndex = 359
        Me.txtLicenseSuspendedDays.Tag = "LicenseSuspendedDays"
        '
        'txtLicenseSuspendedMonths
        '
        Me.txtLicenseSuspendedMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseSuspendedMonths.Location = New System.Drawing.Point(260, 96)
        Me.txtLicenseSuspendedMonths.Name = "txtLicenseSuspendedMonths"
        Me.txtLicenseSuspendedMonths.Size = New System.Drawing.Size(49, 24)
        Me.txtLicenseSuspendedMonths.TabIndex = 358
        Me.txtLicenseSuspendedMonths.Tag = "LicenseSuspendedMonths"
        '
        'txtLicenseSuspendedYears
        '
        Me.txtLicenseSuspendedYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseSuspendedYears.Location = New System.Drawing.Point(205, 96)
        Me.txtLicenseSuspendedYears.Name = "txtLicenseSuspendedYears"
        Me.txtLicenseSuspendedYears.Size = New System.Drawing.Size(49, 24)
        Me.txtLicenseSuspendedYears.TabIndex = 357
        Me.txtLicenseSuspendedYears.Tag = "LicenseSuspendedYears"
        '
        'btnDLSuspensionCode
        '
        Me.btnDLSuspensionCode.AutoEllipsis = True
        Me.btnDLSuspensionCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDLSuspensionCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDLSuspensionCode.ComboItem = Nothing
        Me.btnDLSuspensionCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDLSuspensionCode.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDLSuspensionCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDLSuspensionCode.ForeColor = System.Drawing.Color.Black
        Me.btnDLSuspensionCode.GlowColor = System.Drawing.Color.White
        Me.btnDLSuspensionCode.ICP = False
        Me.btnDLSuspensionCode.ICPComboCollectionName = ""
        Me.btnDLSuspensionCode.ICPSelectionTitle = ""
        Me.btnDLSuspensionCode.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnDLSuspensionCode.Image = CType(resources.GetObject("btnDLSuspensionCode.Image"), System.Drawing.Image)
        Me.btnDLSuspensionCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDLSuspensionCode.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDLSuspensionCode.Location = New System.Drawing.Point(120, 95)
        Me.btnDLSuspensionCode.Lookup = Nothing
        Me.btnDLSuspensionCode.Name = "btnDLSuspensionCode"
        Me.btnDLSuspensionCode.Selected_Silent = False
        Me.btnDLSuspensionCode.Size = New System.Drawing.Size(79, 27)
        Me.btnDLSuspensionCode.TabIndex = 356
        Me.btnDLSuspensionCode.Tag = ""
        Me.btnDLSuspensionCode.Text = "CODE"
        '
        'lblDLRestriction
        '
        Me.lblDLRestriction.AutoSize = True
        Me.lblDLRestriction.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLRestriction.Location = New System.Drawing.Point(11, 132)
        Me.lblDLRestriction.Name = "lblDLRestriction"
        Me.lblDLRestriction.Size = New System.Drawing.Size(102, 18)
        Me.lblDLRestriction.TabIndex = 354
        Me.lblDLRestriction.Text = "DL Restriction"
        '
        'lblDLSuspension
        '
        Me.lblDLSuspension.AutoSize = True
        Me.lblDLSuspension.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLSuspension.Location = New System.Drawing.Point(11, 99)
        Me.lblDLSuspension.Name = "lblDLSuspension"
        Me.lblDLSuspension.Size = New System.Drawing.Size(109, 18)
        Me.lblDLSuspension.TabIndex = 353
        Me.lblDLSuspension.Text = "DL Suspension"
        '
        'chkChildRestraintSchool
        '
        Me.chkChildRestraintSchool.AutoSize = True
        Me.chkChildRestraintSchool.Location = New System.Drawing.Point(14, 62)
        Me.chkChildRestraintSchool.Name = "chkChildRestraintSchool"
        Me.chkChildRestraintSchool.Size = New System.Drawing.Size(174, 22)
        Me.chkChildRestraintSchool.TabIndex = 5
        Me.chkChildRestraintSchool.Text = "Child Restraint School"
        Me.chkChildRestraintSchool.UseVisualStyleBackColor = True
        '
        'chkDLReExam
        '
        Me.chkDLReExam.AutoSize = True
        Me.chkDLReExam.Location = New System.Drawing.Point(14, 34)
        Me.chkDLReExam.Name = "chkDLReExam"
        Me.chkDLReExam.Size = New System.Drawing.Size(112, 22)
        Me.chkDLReExam.TabIndex = 4
        Me.chkDLReExam.Text = "DL Re-Exam"
        Me.chkDLReExam.UseVisualStyleBackColor = True
        '
        'chkIDISchool
        '
        Me.chkIDISchool.AutoSize = True
        Me.chkIDISchool.Location = New System.Drawing.Point(132, 34)
        Me.chkIDISchool.Name = "chkIDISchool"
        Me.chkIDISchool.Size = New System.Drawing.Size(95, 22)
        Me.chkIDISchool.TabIndex = 3
        Me.chkIDISchool.Text = "IDI School"
        Me.chkIDISchool.UseVisualStyleBackColor = True
        '
        'chkBDISchool
        '
        Me.chkBDISchool.AutoSize = True
        Me.chkBDISchool.Location = New System.Drawing.Point(132, 6)
        Me.chkBDISchool.Name = "chkBDISchool"
        Me.chkBDISchool.Size = New System.Drawing.Size(102, 22)
        Me.chkBDISchool.TabIndex = 2
        Me.chkBDISchool.Text = "BDI School"
        Me.chkBDISchool.UseVisualStyleBackColor = True
        '
        'chkADISchool
        '
        Me.chkADISchool.AutoSize = True
        Me.chkADISchool.Location = New System.Drawing.Point(14, 6)
        Me.chkADISchool.Name = "chkADISchool"
        Me.chkADISchool.Size = New System.Drawing.Size(101, 22)
        Me.chkADISchool.TabIndex = 1
        Me.chkADISchool.Text = "ADI School"
        Me.chkADISchool.UseVisualStyleBackColor = True
        '
        'pnlStdSentenceTerms
        '
        Me.pnlStdSentenceTerms.Controls.Add(Me.Panel6)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblProbationDates)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblProbationFrom)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblProbationTo)
        Me.pnlStdSentenceTerms.Controls.Add(Me.pnlProbationEndDate)
        Me.pnlStdSentenceTerms.Controls.Add(Me.pbProbation)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtProbationLengthDays)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtProbationLengthMonths)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtProbationLengthYears)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblProbation)
        Me.pnlStdSentenceTerms.Controls.Add(Me.pbSuspendConfinement)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtSuspendConfinementDays)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtSuspendConfinementMonths)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtSuspendConfinementYears)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblSuspended)
        Me.pnlStdSentenceTerms.Controls.Add(Me.pbCreditTimeServed)
        Me.pnlStdSentenceTerms.Controls.Add(Me.pbMaxConfinement)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblYears)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblMonths)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblDays)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtCreditTimeServedDays)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtCreditTimeServedMonths)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtCreditTimeServedYears)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblCreditTimeServed)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtMaxConfinementDays)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtMaxConfinementMonths)
        Me.pnlStdSentenceTerms.Controls.Add(Me.txtMaxConfinementYears)
        Me.pnlStdSentenceTerms.Controls.Add(Me.lblConfinement)
        Me.pnlStdSentenceTerms.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlStdSentenceTerms.Location = New System.Drawing.Point(0, 291)
        Me.pnlStdSentenceTerms.Name = "pnlStdSentenceTerms"
        Me.pnlStdSentenceTerms.Size = New System.Drawing.Size(414, 218)
        Me.pnlStdSentenceTerms.TabIndex = 322
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Location = New System.Drawing.Point(58, 168)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(142, 43)
        Me.Panel6.TabIndex = 333
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.Controls.Add(Me.btnProbationStartDate)
        Me.Panel7.Controls.Add(Me.dtpProbationStartDate)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(142, 43)
        Me.Panel7.TabIndex = 19
        '
        'btnProbationStartDate
        '
        Me.btnProbationStartDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProbationStartDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnProbationStartDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProbationStartDate.ForeColor = System.Drawing.Color.Black
        Me.btnProbationStartDate.GlowColor = System.Drawing.Color.White
        Me.btnProbationStartDate.Image = My.Resources.Resources.Calendar_32
        Me.btnProbationStartDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProbationStartDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnProbationStartDate.Location = New System.Drawing.Point(90, 0)
        Me.btnProbationStartDate.Name = "btnProbationStartDate"
        Me.btnProbationStartDate.Size = New System.Drawing.Size(49, 41)
        Me.btnProbationStartDate.TabIndex = 1
        Me.btnProbationStartDate.Tag = ""
        '
        'dtpProbationStartDate
        '
        Me.dtpProbationStartDate.Location = New System.Drawing.Point(125, 12)
        Me.dtpProbationStartDate.Name = "dtpProbationStartDate"
        Me.dtpProbationStartDate.Size = New System.Drawing.Size(10, 24)
        Me.dtpProbationStartDate.TabIndex = 142
        Me.dtpProbationStartDate.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Controls.Add(Me.txtProbationStartDate)
        Me.Panel8.Location = New System.Drawing.Point(3, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(84, 31)
        Me.Panel8.TabIndex = 0
        '
        'txtProbationStartDate
        '
        Me.txtProbationStartDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProbationStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProbationStartDate.Location = New System.Drawing.Point(1, 3)
        Me.txtProbationStartDate.Name = "txtProbationStartDate"
        Me.txtProbationStartDate.Size = New System.Drawing.Size(80, 24)
        Me.txtProbationStartDate.TabIndex = 0
        Me.txtProbationStartDate.Text = "10/24/1966"
        '
        'lblProbationDates
        '
        Me.lblProbationDates.AutoSize = True
        Me.lblProbationDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblProbationDates.Location = New System.Drawing.Point(11, 147)
        Me.lblProbationDates.Name = "lblProbationDates"
        Me.lblProbationDates.Size = New System.Drawing.Size(115, 18)
        Me.lblProbationDates.TabIndex = 348
        Me.lblProbationDates.Text = "Probation Dates"
        '
        'lblProbationFrom
        '
        Me.lblProbationFrom.AutoSize = True
        Me.lblProbationFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProbationFrom.Location = New System.Drawing.Point(11, 181)
        Me.lblProbationFrom.Name = "lblProbationFrom"
        Me.lblProbationFrom.Size = New System.Drawing.Size(43, 18)
        Me.lblProbationFrom.TabIndex = 347
        Me.lblProbationFrom.Text = "Start:"
        '
        'lblProbationTo
        '
        Me.lblProbationTo.AutoSize = True
        Me.lblProbationTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProbationTo.Location = New System.Drawing.Point(219, 181)
        Me.lblProbationTo.Name = "lblProbationTo"
        Me.lblProbationTo.Size = New System.Drawing.Size(38, 18)
        Me.lblProbationTo.TabIndex = 346
        Me.lblProbationTo.Text = "End:"
        '
        'pnlProbationEndDate
        '
        Me.pnlProbationEndDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlProbationEndDate.Controls.Add(Me.Panel22)
        Me.pnlProbationEndDate.Location = New System.Drawing.Point(259, 168)
        Me.pnlProbationEndDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlProbationEndDate.Name = "pnlProbationEndDate"
        Me.pnlProbationEndDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlProbationEndDate.TabIndex = 334
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel22.Controls.Add(Me.btnProbationEndDate)
        Me.Panel22.Controls.Add(Me.dtpProbationEndDate)
        Me.Panel22.Controls.Add(Me.Panel23)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(0, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(142, 43)
        Me.Panel22.TabIndex = 20
        '
        'btnProbationEndDate
        '
        Me.btnProbationEndDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProbationEndDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnProbationEndDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProbationEndDate.ForeColor = System.Drawing.Color.Black
        Me.btnProbationEndDate.GlowColor = System.Drawing.Color.White
        Me.btnProbationEndDate.Image = My.Resources.Resources.Calendar_32
        Me.btnProbationEndDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProbationEndDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnProbationEndDate.Location = New System.Drawing.Point(90, 0)
        Me.btnProbationEndDate.Name = "btnProbationEndDate"
        Me.btnProbationEndDate.Size = New System.Drawing.Size(49, 41)
        Me.btnProbationEndDate.TabIndex = 1
        Me.btnProbationEndDate.Tag = ""
        '
        'dtpProbationEndDate
        '
        Me.dtpProbationEndDate.Location = New System.Drawing.Point(125, 12)
        Me.dtpProbationEndDate.Name = "dtpProbationEndDate"
        Me.dtpProbationEndDate.Size = New System.Drawing.Size(10, 24)
        Me.dtpProbationEndDate.TabIndex = 142
        Me.dtpProbationEndDate.TabStop = False
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel23.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel23.Controls.Add(Me.txtProbationEndDate)
        Me.Panel23.Location = New System.Drawing.Point(3, 6)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(84, 31)
        Me.Panel23.TabIndex = 0
        '
        'txtProbationEndDate
        '
        Me.txtProbationEndDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProbationEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProbationEndDate.Location = New System.Drawing.Point(1, 3)
        Me.txtProbationEndDate.Name = "txtProbationEndDate"
        Me.txtProbationEndDate.Size = New System.Drawing.Size(80, 24)
        Me.txtProbationEndDate.TabIndex = 0
        Me.txtProbationEndDate.Text = "10/24/1966"
        '
        'pbProbation
        '
        Me.pbProbation.Image = My.Resources.Resources.Calculator
        Me.pbProbation.Location = New System.Drawing.Point(368, 115)
        Me.pbProbation.Name = "pbProbation"
        Me.pbProbation.Size = New System.Drawing.Size(24, 24)
        Me.pbProbation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbProbation.TabIndex = 345
        Me.pbProbation.TabStop = False
        Me.pbProbation.Tag = "ProbationLength"
        '
        'txtProbationLengthDays
        '
        Me.txtProbationLengthDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProbationLengthDays.Location = New System.Drawing.Point(303, 115)
        Me.txtProbationLengthDays.Name = "txtProbationLengthDays"
        Me.txtProbationLengthDays.Size = New System.Drawing.Size(49, 24)
        Me.txtProbationLengthDays.TabIndex = 332
        Me.txtProbationLengthDays.Tag = "ProbationLengthDays"
        '
        'txtProbationLengthMonths
        '
        Me.txtProbationLengthMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProbationLengthMonths.Location = New System.Drawing.Point(236, 115)
        Me.txtProbationLengthMonths.Name = "txtProbationLengthMonths"
        Me.txtProbationLengthMonths.Size = New System.Drawing.Size(49, 24)
        Me.txtProbationLengthMonths.TabIndex = 331
        Me.txtProbationLengthMonths.Tag = "ProbationLengthMonths"
        '
        'txtProbationLengthYears
        '
        Me.txtProbationLengthYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProbationLengthYears.Location = New System.Drawing.Point(166, 115)
        Me.txtProbationLengthYears.Name = "txtProbationLengthYears"
        Me.txtProbationLengthYears.Size = New System.Drawing.Size(49, 24)
        Me.txtProbationLengthYears.TabIndex = 330
        Me.txtProbationLengthYears.Tag = "ProbationLengthYears"
        '
        'lblProbation
        '
        Me.lblProbation.AutoSize = True
        Me.lblProbation.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblProbation.Location = New System.Drawing.Point(11, 115)
        Me.lblProbation.Name = "lblProbation"
        Me.lblProbation.Size = New System.Drawing.Size(72, 18)
        Me.lblProbation.TabIndex = 344
        Me.lblProbation.Text = "Probation"
        '
        'pbSuspendConfinement
        '
        Me.pbSuspendConfinement.Image = My.Resources.Resources.Calculator
        Me.pbSuspendConfinement.Location = New System.Drawing.Point(368, 51)
        Me.pbSuspendConfinement.Name = "pbSuspendConfinement"
        Me.pbSuspendConfinement.Size = New System.Drawing.Size(24, 24)
        Me.pbSuspendConfinement.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbSuspendConfinement.TabIndex = 343
        Me.pbSuspendConfinement.TabStop = False
        Me.pbSuspendConfinement.Tag = "SuspendConfinement"
        '
        'txtSuspendConfinementDays
        '
        Me.txtSuspendConfinementDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuspendConfinementDays.Location = New System.Drawing.Point(303, 51)
        Me.txtSuspendConfinementDays.Name = "txtSuspendConfinementDays"
        Me.txtSuspendConfinementDays.Size = New System.Drawing.Size(49, 24)
        Me.txtSuspendConfinementDays.TabIndex = 326
        Me.txtSuspendConfinementDays.Tag = "SuspendConfinementDays"
        '
        'txtSuspendConfinementMonths
        '
        Me.txtSuspendConfinementMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuspendConfinementMonths.Location = New System.Drawing.Point(236, 51)
        Me.txtSuspendConfinementMonths.Name = "txtSuspendConfinementMonths"
        Me.txtSuspendConfinementMonths.Size = New System.Drawing.Size(49, 24)
        Me.txtSuspendConfinementMonths.TabIndex = 325
        Me.txtSuspendConfinementMonths.Tag = "SuspendConfinementMonths"
        '
        'txtSuspendConfinementYears
        '
        Me.txtSuspendConfinementYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuspendConfinementYears.Location = New System.Drawing.Point(166, 51)
        Me.txtSuspendConfinementYears.Name = "txtSuspendConfinementYears"
        Me.txtSuspendConfinementYears.Size = New System.Drawing.Size(49, 24)
        Me.txtSuspendConfinementYears.TabIndex = 324
        Me.txtSuspendConfinementYears.Tag = "SuspendConfinementYears"
        '
        'lblSuspended
        '
        Me.lblSuspended.AutoSize = True
        Me.lblSuspended.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuspended.Location = New System.Drawing.Point(11, 54)
        Me.lblSuspended.Name = "lblSuspended"
        Me.lblSuspended.Size = New System.Drawing.Size(82, 18)
        Me.lblSuspended.TabIndex = 342
        Me.lblSuspended.Text = "Suspended"
        '
        'pbCreditTimeServed
        '
        Me.pbCreditTimeServed.Image = My.Resources.Resources.Calculator
        Me.pbCreditTimeServed.Location = New System.Drawing.Point(368, 83)
        Me.pbCreditTimeServed.Name = "pbCreditTimeServed"
        Me.pbCreditTimeServed.Size = New System.Drawing.Size(24, 24)
        Me.pbCreditTimeServed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCreditTimeServed.TabIndex = 341
        Me.pbCreditTimeServed.TabStop = False
        Me.pbCreditTimeServed.Tag = "CreditTimeServed"
        '
        'pbMaxConfinement
        '
        Me.pbMaxConfinement.Image = My.Resources.Resources.Calculator
        Me.pbMaxConfinement.Location = New System.Drawing.Point(368, 19)
        Me.pbMaxConfinement.Name = "pbMaxConfinement"
        Me.pbMaxConfinement.Size = New System.Drawing.Size(24, 24)
        Me.pbMaxConfinement.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbMaxConfinement.TabIndex = 340
        Me.pbMaxConfinement.TabStop = False
        Me.pbMaxConfinement.Tag = "MaxConfinement"
        '
        'lblYears
        '
        Me.lblYears.AutoSize = True
        Me.lblYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYears.Location = New System.Drawing.Point(172, 3)
        Me.lblYears.Name = "lblYears"
        Me.lblYears.Size = New System.Drawing.Size(34, 13)
        Me.lblYears.TabIndex = 339
        Me.lblYears.Text = "Years"
        '
        'lblMonths
        '
        Me.lblMonths.AutoSize = True
        Me.lblMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonths.Location = New System.Drawing.Point(238, 3)
        Me.lblMonths.Name = "lblMonths"
        Me.lblMonths.Size = New System.Drawing.Size(42, 13)
        Me.lblMonths.TabIndex = 338
        Me.lblMonths.Text = "Months"
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.Location = New System.Drawing.Point(311, 3)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(31, 13)
        Me.lblDays.TabIndex = 337
        Me.lblDays.Text = "Days"
        '
        'txtCreditTimeServedDays
        '
        Me.txtCreditTimeServedDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditTimeServedDays.Location = New System.Drawing.Point(303, 82)
        Me.txtCreditTimeServedDays.Name = "txtCreditTimeServedDays"
        Me.txtCreditTimeServedDays.Size = New System.Drawing.Size(49, 24)
        Me.txtCreditTimeServedDays.TabIndex = 329
        Me.txtCreditTimeServedDays.Tag = "CreditTimeServedDays"
        '
        'txtCreditTimeServedMonths
        '
        Me.txtCreditTimeServedMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditTimeServedMonths.Location = New System.Drawing.Point(236, 82)
        Me.txtCreditTimeServedMonths.Name = "txtCreditTimeServedMonths"
        Me.txtCreditTimeServedMonths.Size = New System.Drawing.Size(49, 24)
        Me.txtCreditTimeServedMonths.TabIndex = 328
        Me.txtCreditTimeServedMonths.Tag = "CreditTimeServedMonths"
        '
        'txtCreditTimeServedYears
        '
        Me.txtCreditTimeServedYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditTimeServedYears.Location = New System.Drawing.Point(166, 82)
        Me.txtCreditTimeServedYears.Name = "txtCreditTimeServedYears"
        Me.txtCreditTimeServedYears.Size = New System.Drawing.Size(49, 24)
        Me.txtCreditTimeServedYears.TabIndex = 327
        Me.txtCreditTimeServedYears.Tag = "CreditTimeServedYears"
        '
        'lblCreditTimeServed
        '
        Me.lblCreditTimeServed.AutoSize = True
        Me.lblCreditTimeServed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditTimeServed.Location = New System.Drawing.Point(11, 85)
        Me.lblCreditTimeServed.Name = "lblCreditTimeServed"
        Me.lblCreditTimeServed.Size = New System.Drawing.Size(134, 18)
        Me.lblCreditTimeServed.TabIndex = 336
        Me.lblCreditTimeServed.Text = "Credit Time Served"
        '
        'txtMaxConfinementDays
        '
        Me.txtMaxConfinementDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxConfinementDays.Location = New System.Drawing.Point(303, 19)
        Me.txtMaxConfinementDays.Name = "txtMaxConfinementDays"
        Me.txtMaxConfinementDays.Size = New System.Drawing.Size(49, 24)
        Me.txtMaxConfinementDays.TabIndex = 323
        Me.txtMaxConfinementDays.Tag = "MaxConfinementDays"
        '
        'txtMaxConfinementMonths
        '
        Me.txtMaxConfinementMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxConfinementMonths.Location = New System.Drawing.Point(236, 19)
        Me.txtMaxConfinementMonths.Name = "txtMaxConfinementMonths"
        Me.txtMaxConfinementMonths.Size = New System.Drawing.Size(49, 24)
        Me.txtMaxConfinementMonths.TabIndex = 322
        Me.txtMaxConfinementMonths.Tag = "MaxConfinementMonths"
        '
        'txtMaxConfinementYears
        '
        Me.txtMaxConfinementYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxConfinementYears.Location = New System.Drawing.Point(166, 19)
        Me.txtMaxConfinementYears.Name = "txtMaxConfinementYears"
        Me.txtMaxConfinementYears.Size = New System.Drawing.Size(49, 24)
        Me.txtMaxConfinementYears.TabIndex = 321
        Me.txtMaxConfinementYears.Tag = "MaxConfinementYears"
        '
        'lblConfinement
        '
        Me.lblConfinement.AutoSize = True
        Me.lblConfinement.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfinement.Location = New System.Drawing.Point(11, 22)
        Me.lblConfinement.Name = "lblConfinement"
        Me.lblConfinement.Size = New System.Drawing.Size(92, 18)
        Me.lblConfinement.TabIndex = 335
        Me.lblConfinement.Text = "Confinement"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnCourtFinalPlea)
        Me.pnlTop.Controls.Add(Me.Label15)
        Me.pnlTop.Controls.Add(Me.txtFineAmount)
        Me.pnlTop.Controls.Add(Me.Label6)
        Me.pnlTop.Controls.Add(Me.Panel3)
        Me.pnlTop.Controls.Add(Me.Panel2)
        Me.pnlTop.Controls.Add(Me.Panel1)
        Me.pnlTop.Controls.Add(Me.txtCourtStatuteModifiedReason)
        Me.pnlTop.Controls.Add(Me.btnCourtActionTaken)
        Me.pnlTop.Controls.Add(Me.Label5)
        Me.pnlTop.Controls.Add(Me.chkOverride)
        Me.pnlTop.Controls.Add(Me.btnModifiedOffense)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.lblOriginalOffenseCode)
        Me.pnlTop.Controls.Add(Me.lblOriginalOffenseDescription)
        Me.pnlTop.Controls.Add(Me.Label4)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.lblCitationNumber)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(414, 291)
        Me.pnlTop.TabIndex = 321
        '
        'btnCourtFinalPlea
        '
        Me.btnCourtFinalPlea.AutoEllipsis = True
        Me.btnCourtFinalPlea.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCourtFinalPlea.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCourtFinalPlea.ComboItem = Nothing
        Me.btnCourtFinalPlea.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCourtFinalPlea.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnCourtFinalPlea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCourtFinalPlea.ForeColor = System.Drawing.Color.Black
        Me.btnCourtFinalPlea.GlowColor = System.Drawing.Color.White
        Me.btnCourtFinalPlea.ICP = False
        Me.btnCourtFinalPlea.ICPComboCollectionName = ""
        Me.btnCourtFinalPlea.ICPSelectionTitle = ""
        Me.btnCourtFinalPlea.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnCourtFinalPlea.Image = CType(resources.GetObject("btnCourtFinalPlea.Image"), System.Drawing.Image)
        Me.btnCourtFinalPlea.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCourtFinalPlea.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCourtFinalPlea.Location = New System.Drawing.Point(166, 171)
        Me.btnCourtFinalPlea.Lookup = Nothing
        Me.btnCourtFinalPlea.Name = "btnCourtFinalPlea"
        Me.btnCourtFinalPlea.Selected_Silent = False
        Me.btnCourtFinalPlea.Size = New System.Drawing.Size(238, 33)
        Me.btnCourtFinalPlea.TabIndex = 294
        Me.btnCourtFinalPlea.Tag = "CourtFinalPlea"
        Me.btnCourtFinalPlea.Text = "COURT FINAL PLEA"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 178)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 18)
        Me.Label15.TabIndex = 305
        Me.Label15.Text = "Plea"
        '
        'txtFineAmount
        '
        Me.txtFineAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFineAmount.Location = New System.Drawing.Point(167, 254)
        Me.txtFineAmount.Name = "txtFineAmount"
        Me.txtFineAmount.Size = New System.Drawing.Size(237, 24)
        Me.txtFineAmount.TabIndex = 297
        Me.txtFineAmount.Tag = "FineAmount"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 18)
        Me.Label6.TabIndex = 304
        Me.Label6.Text = "Fine Amount"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.Panel3.Location = New System.Drawing.Point(14, 247)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(389, 1)
        Me.Panel3.TabIndex = 303
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Location = New System.Drawing.Point(14, 285)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(389, 1)
        Me.Panel2.TabIndex = 302
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(14, 164)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 1)
        Me.Panel1.TabIndex = 301
        '
        'txtCourtStatuteModifiedReason
        '
        Me.txtCourtStatuteModifiedReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCourtStatuteModifiedReason.Location = New System.Drawing.Point(166, 131)
        Me.txtCourtStatuteModifiedReason.Name = "txtCourtStatuteModifiedReason"
        Me.txtCourtStatuteModifiedReason.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCourtStatuteModifiedReason.Size = New System.Drawing.Size(238, 24)
        Me.txtCourtStatuteModifiedReason.TabIndex = 292
        Me.txtCourtStatuteModifiedReason.Tag = "CourtStatuteModifiedReason"
        '
        'btnCourtActionTaken
        '
        Me.btnCourtActionTaken.AutoEllipsis = True
        Me.btnCourtActionTaken.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCourtActionTaken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCourtActionTaken.ComboItem = Nothing
        Me.btnCourtActionTaken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCourtActionTaken.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnCourtActionTaken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCourtActionTaken.ForeColor = System.Drawing.Color.Black
        Me.btnCourtActionTaken.GlowColor = System.Drawing.Color.White
        Me.btnCourtActionTaken.ICP = False
        Me.btnCourtActionTaken.ICPComboCollectionName = ""
        Me.btnCourtActionTaken.ICPSelectionTitle = ""
        Me.btnCourtActionTaken.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnCourtActionTaken.Image = CType(resources.GetObject("btnCourtActionTaken.Image"), System.Drawing.Image)
        Me.btnCourtActionTaken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCourtActionTaken.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCourtActionTaken.Location = New System.Drawing.Point(166, 208)
        Me.btnCourtActionTaken.Lookup = Nothing
        Me.btnCourtActionTaken.Name = "btnCourtActionTaken"
        Me.btnCourtActionTaken.Selected_Silent = False
        Me.btnCourtActionTaken.Size = New System.Drawing.Size(238, 33)
        Me.btnCourtActionTaken.TabIndex = 295
        Me.btnCourtActionTaken.Tag = "CourtActionTaken"
        Me.btnCourtActionTaken.Text = "COURT ACTION TAKEN"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 18)
        Me.Label5.TabIndex = 300
        Me.Label5.Text = "Adjudication"
        '
        'chkOverride
        '
        Me.chkOverride.AutoSize = True
        Me.chkOverride.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverride.Location = New System.Drawing.Point(14, 107)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Size = New System.Drawing.Size(149, 19)
        Me.chkOverride.TabIndex = 288
        Me.chkOverride.Text = "Override Filter Statutes"
        Me.chkOverride.UseVisualStyleBackColor = True
        '
        'btnModifiedOffense
        '
        Me.btnModifiedOffense.AutoEllipsis = True
        Me.btnModifiedOffense.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnModifiedOffense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnModifiedOffense.ComboItem = Nothing
        Me.btnModifiedOffense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModifiedOffense.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnModifiedOffense.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifiedOffense.ForeColor = System.Drawing.Color.Black
        Me.btnModifiedOffense.GlowColor = System.Drawing.Color.White
        Me.btnModifiedOffense.ICP = False
        Me.btnModifiedOffense.ICPComboCollectionName = ""
        Me.btnModifiedOffense.ICPSelectionTitle = ""
        Me.btnModifiedOffense.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Comma
        Me.btnModifiedOffense.Image = CType(resources.GetObject("btnModifiedOffense.Image"), System.Drawing.Image)
        Me.btnModifiedOffense.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModifiedOffense.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnModifiedOffense.Location = New System.Drawing.Point(166, 90)
        Me.btnModifiedOffense.Lookup = Nothing
        Me.btnModifiedOffense.Name = "btnModifiedOffense"
        Me.btnModifiedOffense.Selected_Silent = False
        Me.btnModifiedOffense.Size = New System.Drawing.Size(238, 33)
        Me.btnModifiedOffense.TabIndex = 289
        Me.btnModifiedOffense.Tag = "IssuedToPartyID"
        Me.btnModifiedOffense.Text = "MODIFIED DESCRIPTION"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 18)
        Me.Label1.TabIndex = 299
        Me.Label1.Text = "Original Offense"
        '
        'lblOriginalOffenseCode
        '
        Me.lblOriginalOffenseCode.AutoSize = True
        Me.lblOriginalOffenseCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalOffenseCode.Location = New System.Drawing.Point(163, 37)
        Me.lblOriginalOffenseCode.Name = "lblOriginalOffenseCode"
        Me.lblOriginalOffenseCode.Size = New System.Drawing.Size(172, 18)
        Me.lblOriginalOffenseCode.TabIndex = 298
        Me.lblOriginalOffenseCode.Text = "(UserDefinedCode Here)"
        '
        'lblOriginalOffenseDescription
        '
        Me.lblOriginalOffenseDescription.AutoSize = True
        Me.lblOriginalOffenseDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalOffenseDescription.Location = New System.Drawing.Point(163, 61)
        Me.lblOriginalOffenseDescription.Name = "lblOriginalOffenseDescription"
        Me.lblOriginalOffenseDescription.Size = New System.Drawing.Size(179, 18)
        Me.lblOriginalOffenseDescription.TabIndex = 296
        Me.lblOriginalOffenseDescription.Text = "(Statute Description Here)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 18)
        Me.Label4.TabIndex = 293
        Me.Label4.Text = "Offense Description"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        Me.Label3.TabIndex = 291
        Me.Label3.Text = "Modified Offense"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.TabIndex = 290
        Me.Label2.Text = "Modified Reason"
        '
        'lblCitationNumber
        '
        Me.lblCitationNumber.AutoSize = True
        Me.lblCitationNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCitationNumber.Location = New System.Drawing.Point(147, 11)
        Me.lblCitationNumber.Name = "lblCitationNumber"
        Me.lblCitationNumber.Size = New System.Drawing.Size(69, 16)
        Me.lblCitationNumber.TabIndex = 287
        Me.lblCitationNumber.Text = "TSX4321"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.DimGray
        Me.Panel10.Location = New System.Drawing.Point(15, 4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(389, 1)
        Me.Panel10.TabIndex = 313
        '
        'ucMuniSentencingDetail_Touch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucMuniSentencingDetail_Touch"
        Me.Size = New System.Drawing.Size(414, 1214)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.pbCommunityServiceHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTrafficFL.ResumeLayout(False)
        Me.pnlTrafficFL.PerformLayout()
        CType(Me.pbTrafficSchoolHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.pnlRequiredByDate.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.pbLicenseRestricted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLicenseSuspended, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStdSentenceTerms.ResumeLayout(False)
        Me.pnlStdSentenceTerms.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlProbationEndDate.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.pbProbation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSuspendConfinement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCreditTimeServed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMaxConfinement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
