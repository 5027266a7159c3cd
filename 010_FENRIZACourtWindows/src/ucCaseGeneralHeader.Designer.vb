Partial Class ucCaseGeneralHeader
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlThumbnail = New System.Windows.Forms.Panel
        Me.lblLicenseNumber = New System.Windows.Forms.Label
        Me.pnlPrintLicense = New System.Windows.Forms.Panel
        Me.btnPrintLicense = New System.Windows.Forms.Button
        Me.pnlGetLicenseNumber = New System.Windows.Forms.Panel
        Me.btnGetLicenseNumber = New System.Windows.Forms.Button
        Me.pnlReprintLicense = New System.Windows.Forms.Panel
        Me.btnReprintLicense = New System.Windows.Forms.Button
        Me.chkTotalCase = New System.Windows.Forms.CheckBox
        Me.pnlAppeal = New System.Windows.Forms.Panel
        Me.lblLowerTrib = New System.Windows.Forms.Label
        Me.txtLowerTrib = New System.Windows.Forms.TextBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.FileDatePanel = New System.Windows.Forms.Panel
        Me.pdbFileDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblFileDate = New System.Windows.Forms.Label
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.chkSpeedyTrial = New System.Windows.Forms.CheckBox
        Me.AgencyPanel = New System.Windows.Forms.Panel
        Me.pttAgency = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.AgencyLabel = New System.Windows.Forms.Label
        Me.AgencyFenrizaTranslatedLabel = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.JurisdictionPanel = New System.Windows.Forms.Panel
        Me.lblJurisdiction = New System.Windows.Forms.Label
        Me.pttJurisdiction = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.ptlJurisdiction = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.CustodyPanel = New System.Windows.Forms.Panel
        Me.lblCustody = New System.Windows.Forms.Label
        Me.pttCustodyLocation = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.ptlCustody = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.SchoolElectPanel = New System.Windows.Forms.Panel
        Me.pttSchoolElect = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.lblSchoolElectLabel = New System.Windows.Forms.Label
        Me.ptlSchoolElect = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.LastAttendedSchoolPanel = New System.Windows.Forms.Panel
        Me.lblLastAttendedTrafficSchool = New System.Windows.Forms.Label
        Me.CaseTypePanel = New System.Windows.Forms.Panel
        Me.CaseTypeLabel = New System.Windows.Forms.Label
        Me.pttCaseType = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.luReopenReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.OrgReopenGroupBox = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblOrgReopenCloseDate = New System.Windows.Forms.Label
        Me.lblOrgReopenDate = New System.Windows.Forms.Label
        Me.lblOrgReopenReason = New System.Windows.Forms.Label
        Me.lblSentToCollections = New System.Windows.Forms.Label
        Me.btnManageReopens = New System.Windows.Forms.Button
        Me.lblViewEditReopenCharges = New System.Windows.Forms.Label
        Me.pdbPIAFormsSentDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblPIAFormsSentDate = New System.Windows.Forms.Label
        Me.pdbPIACallDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblPIACallDate = New System.Windows.Forms.Label
        Me.pdbProbationEndDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.pdbProbationStartDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.ProbationEndLabel = New System.Windows.Forms.Label
        Me.ProbationStartLabel = New System.Windows.Forms.Label
        Me.chkSentToCollection = New System.Windows.Forms.CheckBox
        Me.ptgdbClosedDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.ptgdbReopenedCloseDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.fenrizaReopenDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.luCaseStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblClosedDate = New System.Windows.Forms.Label
        Me.lblReopenedClosedDate = New System.Windows.Forms.Label
        Me.lblReOpenReason = New System.Windows.Forms.Label
        Me.lblReopenDate = New System.Windows.Forms.Label
        Me.lblAlerts2 = New System.Windows.Forms.Label
        Me.lblArrestingCase = New System.Windows.Forms.Label
        Me.txtBookingNumber = New System.Windows.Forms.TextBox
        Me.BookinNumLabel = New System.Windows.Forms.Label
        Me.ArrestingCaseLabel = New System.Windows.Forms.Label
        Me.lblBalance2 = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblAlerts = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.fenriZaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlThumbnail.SuspendLayout()
        Me.pnlPrintLicense.SuspendLayout()
        Me.pnlGetLicenseNumber.SuspendLayout()
        Me.pnlReprintLicense.SuspendLayout()
        Me.pnlAppeal.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FileDatePanel.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AgencyPanel.SuspendLayout()
        Me.JurisdictionPanel.SuspendLayout()
        Me.CustodyPanel.SuspendLayout()
        Me.SchoolElectPanel.SuspendLayout()
        Me.LastAttendedSchoolPanel.SuspendLayout()
        Me.CaseTypePanel.SuspendLayout()
        Me.OrgReopenGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlThumbnail
        '
        Me.pnlThumbnail.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlThumbnail.Controls.Add(Me.lblLicenseNumber)
        Me.pnlThumbnail.Controls.Add(Me.pnlPrintLicense)
        Me.pnlThumbnail.Controls.Add(Me.pnlGetLicenseNumber)
        Me.pnlThumbnail.Controls.Add(Me.pnlReprintLicense)
        Me.pnlThumbnail.Controls.Add(Me.chkTotalCase)
        Me.pnlThumbnail.Controls.Add(Me.pnlAppeal)
        Me.pnlThumbnail.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlThumbnail.Controls.Add(Me.luReopenReason)
        Me.pnlThumbnail.Controls.Add(Me.OrgReopenGroupBox)
        Me.pnlThumbnail.Controls.Add(Me.lblSentToCollections)
        Me.pnlThumbnail.Controls.Add(Me.btnManageReopens)
        Me.pnlThumbnail.Controls.Add(Me.lblViewEditReopenCharges)
        Me.pnlThumbnail.Controls.Add(Me.pdbPIAFormsSentDate)
        Me.pnlThumbnail.Controls.Add(Me.lblPIAFormsSentDate)
        Me.pnlThumbnail.Controls.Add(Me.pdbPIACallDate)
        Me.pnlThumbnail.Controls.Add(Me.lblPIACallDate)
        Me.pnlThumbnail.Controls.Add(Me.pdbProbationEndDate)
        Me.pnlThumbnail.Controls.Add(Me.pdbProbationStartDate)
        Me.pnlThumbnail.Controls.Add(Me.ProbationEndLabel)
        Me.pnlThumbnail.Controls.Add(Me.ProbationStartLabel)
        Me.pnlThumbnail.Controls.Add(Me.chkSentToCollection)
        Me.pnlThumbnail.Controls.Add(Me.ptgdbClosedDate)
        Me.pnlThumbnail.Controls.Add(Me.ptgdbReopenedCloseDate)
        Me.pnlThumbnail.Controls.Add(Me.fenrizaReopenDate)
        Me.pnlThumbnail.Controls.Add(Me.luCaseStatus)
        Me.pnlThumbnail.Controls.Add(Me.lblClosedDate)
        Me.pnlThumbnail.Controls.Add(Me.lblReopenedClosedDate)
        Me.pnlThumbnail.Controls.Add(Me.lblReOpenReason)
        Me.pnlThumbnail.Controls.Add(Me.lblReopenDate)
        Me.pnlThumbnail.Controls.Add(Me.lblAlerts2)
        Me.pnlThumbnail.Controls.Add(Me.lblArrestingCase)
        Me.pnlThumbnail.Controls.Add(Me.txtBookingNumber)
        Me.pnlThumbnail.Controls.Add(Me.BookinNumLabel)
        Me.pnlThumbnail.Controls.Add(Me.ArrestingCaseLabel)
        Me.pnlThumbnail.Controls.Add(Me.lblBalance2)
        Me.pnlThumbnail.Controls.Add(Me.lblBalance)
        Me.pnlThumbnail.Controls.Add(Me.lblAlerts)
        Me.pnlThumbnail.Controls.Add(Me.lblStatus)
        Me.pnlThumbnail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlThumbnail.Location = New System.Drawing.Point(0, 0)
        Me.pnlThumbnail.Name = "pnlThumbnail"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlThumbnail, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlThumbnail, "")
        Me.pnlThumbnail.Size = New System.Drawing.Size(1229, 157)
        Me.pnlThumbnail.TabIndex = 0
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.AutoEllipsis = True
        Me.lblLicenseNumber.AutoSize = True
        Me.lblLicenseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLicenseNumber.Location = New System.Drawing.Point(1098, 23)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblLicenseNumber, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblLicenseNumber, Nothing)
        Me.lblLicenseNumber.Size = New System.Drawing.Size(104, 13)
        Me.lblLicenseNumber.TabIndex = 3
        Me.lblLicenseNumber.Text = "{LicenseNumber}"
        Me.lblLicenseNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPrintLicense
        '
        Me.pnlPrintLicense.Controls.Add(Me.btnPrintLicense)
        Me.pnlPrintLicense.Location = New System.Drawing.Point(986, 47)
        Me.pnlPrintLicense.Name = "pnlPrintLicense"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlPrintLicense, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPrintLicense, Nothing)
        Me.pnlPrintLicense.Size = New System.Drawing.Size(109, 29)
        Me.pnlPrintLicense.TabIndex = 6
        '
        'btnPrintLicense
        '
        Me.btnPrintLicense.Location = New System.Drawing.Point(3, 3)
        Me.btnPrintLicense.Name = "btnPrintLicense"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnPrintLicense, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnPrintLicense, Nothing)
        Me.btnPrintLicense.Size = New System.Drawing.Size(103, 23)
        Me.btnPrintLicense.TabIndex = 0
        Me.btnPrintLicense.Text = "Print License"
        Me.btnPrintLicense.UseVisualStyleBackColor = True
        '
        'pnlGetLicenseNumber
        '
        Me.pnlGetLicenseNumber.Controls.Add(Me.btnGetLicenseNumber)
        Me.pnlGetLicenseNumber.Location = New System.Drawing.Point(986, 15)
        Me.pnlGetLicenseNumber.Name = "pnlGetLicenseNumber"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlGetLicenseNumber, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlGetLicenseNumber, Nothing)
        Me.pnlGetLicenseNumber.Size = New System.Drawing.Size(109, 29)
        Me.pnlGetLicenseNumber.TabIndex = 5
        '
        'btnGetLicenseNumber
        '
        Me.btnGetLicenseNumber.Location = New System.Drawing.Point(3, 3)
        Me.btnGetLicenseNumber.Name = "btnGetLicenseNumber"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnGetLicenseNumber, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnGetLicenseNumber, Nothing)
        Me.btnGetLicenseNumber.Size = New System.Drawing.Size(103, 23)
        Me.btnGetLicenseNumber.TabIndex = 0
        Me.btnGetLicenseNumber.Text = "Get License #"
        Me.btnGetLicenseNumber.UseVisualStyleBackColor = True
        '
        'pnlReprintLicense
        '
        Me.pnlReprintLicense.Controls.Add(Me.btnReprintLicense)
        Me.pnlReprintLicense.Location = New System.Drawing.Point(1098, 47)
        Me.pnlReprintLicense.Name = "pnlReprintLicense"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlReprintLicense, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlReprintLicense, Nothing)
        Me.pnlReprintLicense.Size = New System.Drawing.Size(109, 29)
        Me.pnlReprintLicense.TabIndex = 4
        '
        'btnReprintLicense
        '
        Me.btnReprintLicense.Location = New System.Drawing.Point(3, 3)
        Me.btnReprintLicense.Name = "btnReprintLicense"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnReprintLicense, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnReprintLicense, Nothing)
        Me.btnReprintLicense.Size = New System.Drawing.Size(103, 23)
        Me.btnReprintLicense.TabIndex = 0
        Me.btnReprintLicense.Text = "Reprint License"
        Me.btnReprintLicense.UseVisualStyleBackColor = True
        '
        'chkTotalCase
        '
        Me.chkTotalCase.AutoCheck = False
        Me.chkTotalCase.AutoSize = True
        Me.chkTotalCase.Checked = True
        Me.chkTotalCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTotalCase.Enabled = False
        Me.chkTotalCase.Location = New System.Drawing.Point(745, 97)
        Me.chkTotalCase.Name = "chkTotalCase"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkTotalCase, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkTotalCase, Nothing)
        Me.chkTotalCase.Size = New System.Drawing.Size(77, 17)
        Me.chkTotalCase.TabIndex = 102
        Me.chkTotalCase.Text = "Total Case"
        Me.chkTotalCase.UseVisualStyleBackColor = True
        Me.chkTotalCase.Visible = False
        '
        'pnlAppeal
        '
        Me.pnlAppeal.Controls.Add(Me.lblLowerTrib)
        Me.pnlAppeal.Controls.Add(Me.txtLowerTrib)
        Me.pnlAppeal.Location = New System.Drawing.Point(326, 115)
        Me.pnlAppeal.Name = "pnlAppeal"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlAppeal, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAppeal, Nothing)
        Me.pnlAppeal.Size = New System.Drawing.Size(245, 29)
        Me.pnlAppeal.TabIndex = 101
        Me.pnlAppeal.Visible = False
        '
        'lblLowerTrib
        '
        Me.lblLowerTrib.AutoSize = True
        Me.lblLowerTrib.Location = New System.Drawing.Point(1, 7)
        Me.lblLowerTrib.Name = "lblLowerTrib"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblLowerTrib, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblLowerTrib, Nothing)
        Me.lblLowerTrib.Size = New System.Drawing.Size(114, 13)
        Me.lblLowerTrib.TabIndex = 98
        Me.lblLowerTrib.Text = "Lower Tribunal Case#:"
        '
        'txtLowerTrib
        '
        Me.txtLowerTrib.Location = New System.Drawing.Point(119, 4)
        Me.txtLowerTrib.Name = "txtLowerTrib"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtLowerTrib, "LowerTribunalCaseNumber")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtLowerTrib, "CaseObject")
        Me.txtLowerTrib.Size = New System.Drawing.Size(114, 20)
        Me.txtLowerTrib.TabIndex = 99
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.FileDatePanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.AgencyPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.JurisdictionPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.CustodyPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.SchoolElectPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.LastAttendedSchoolPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.CaseTypePanel)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(1, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.FlowLayoutPanel1, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.FlowLayoutPanel1, Nothing)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(325, 154)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'FileDatePanel
        '
        Me.FileDatePanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FileDatePanel.AutoSize = True
        Me.FileDatePanel.Controls.Add(Me.pdbFileDate)
        Me.FileDatePanel.Controls.Add(Me.lblFileDate)
        Me.FileDatePanel.Controls.Add(Me.picHelp)
        Me.FileDatePanel.Controls.Add(Me.chkSpeedyTrial)
        Me.FileDatePanel.Location = New System.Drawing.Point(0, 0)
        Me.FileDatePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.FileDatePanel.Name = "FileDatePanel"
        Me.FileDatePanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.FileDatePanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.FileDatePanel, Nothing)
        Me.FileDatePanel.Size = New System.Drawing.Size(319, 25)
        Me.FileDatePanel.TabIndex = 0
        '
        'pdbFileDate
        '
        Me.pdbFileDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbFileDate.IsInFrmScanBatch = False
        Me.pdbFileDate.Location = New System.Drawing.Point(79, 1)
        Me.pdbFileDate.Margin = New System.Windows.Forms.Padding(0)
        Me.pdbFileDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbFileDate.MinDate = New Date(CType(0, Long))
        Me.pdbFileDate.Name = "pdbFileDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbFileDate, "CaseOpenDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbFileDate, "CaseObject")
        Me.pdbFileDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbFileDate.TabIndex = 0
        Me.pdbFileDate.Value = New Date(CType(0, Long))
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(22, 5)
        Me.lblFileDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFileDate.Name = "lblFileDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblFileDate, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblFileDate, "")
        Me.lblFileDate.Size = New System.Drawing.Size(52, 13)
        Me.lblFileDate.TabIndex = 5
        Me.lblFileDate.Text = "File Date:"
        '
        'picHelp
        '
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(3, -1)
        Me.picHelp.Name = "picHelp"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.picHelp, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.picHelp, "")
        Me.picHelp.Size = New System.Drawing.Size(16, 16)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 56
        Me.picHelp.TabStop = False
        '
        'chkSpeedyTrial
        '
        Me.chkSpeedyTrial.AutoSize = True
        Me.chkSpeedyTrial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpeedyTrial.Location = New System.Drawing.Point(175, 3)
        Me.chkSpeedyTrial.Margin = New System.Windows.Forms.Padding(0)
        Me.chkSpeedyTrial.Name = "chkSpeedyTrial"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkSpeedyTrial, "WaiveSpeedyTrial")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkSpeedyTrial, "CaseObject")
        Me.chkSpeedyTrial.Size = New System.Drawing.Size(144, 17)
        Me.chkSpeedyTrial.TabIndex = 5
        Me.chkSpeedyTrial.TabStop = False
        Me.chkSpeedyTrial.Text = "Speedy Trial Waived"
        Me.chkSpeedyTrial.UseVisualStyleBackColor = True
        '
        'AgencyPanel
        '
        Me.AgencyPanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AgencyPanel.AutoSize = True
        Me.AgencyPanel.Controls.Add(Me.pttAgency)
        Me.AgencyPanel.Controls.Add(Me.AgencyLabel)
        Me.AgencyPanel.Controls.Add(Me.AgencyFenrizaTranslatedLabel)
        Me.AgencyPanel.Location = New System.Drawing.Point(0, 25)
        Me.AgencyPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.AgencyPanel.Name = "AgencyPanel"
        Me.AgencyPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.AgencyPanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.AgencyPanel, Nothing)
        Me.AgencyPanel.Size = New System.Drawing.Size(319, 22)
        Me.AgencyPanel.TabIndex = 1
        '
        'pttAgency
        '
        Me.pttAgency.DisplayClassObject = Nothing
        Me.pttAgency.Location = New System.Drawing.Point(80, -1)
        Me.pttAgency.Margin = New System.Windows.Forms.Padding(0)
        Me.pttAgency.Name = "pttAgency"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttAgency, "AgencyID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttAgency, "CaseObject")
        Me.pttAgency.FENRIZADisplayClass = "G.PartyAgencies"
        Me.pttAgency.FENRIZADisplayMember = "PartyCode"
        Me.pttAgency.FENRIZAFilter.Field = Nothing
        Me.pttAgency.FENRIZAFilter.Value = Nothing
        Me.pttAgency.FENRIZAForceUpperCase = True
        Me.pttAgency.FENRIZAValueMember = "PartyID"
        Me.pttAgency.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttAgency.Size = New System.Drawing.Size(48, 20)
        Me.pttAgency.TabIndex = 1
        Me.pttAgency.Value = ""
        '
        'AgencyLabel
        '
        Me.AgencyLabel.AutoSize = True
        Me.AgencyLabel.Location = New System.Drawing.Point(28, 3)
        Me.AgencyLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.AgencyLabel.Name = "AgencyLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.AgencyLabel, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.AgencyLabel, "")
        Me.AgencyLabel.Size = New System.Drawing.Size(46, 13)
        Me.AgencyLabel.TabIndex = 37
        Me.AgencyLabel.Text = "Agency:"
        '
        'AgencyFenrizaTranslatedLabel
        '
        Me.AgencyFenrizaTranslatedLabel.AutoEllipsis = True
        Me.AgencyFenrizaTranslatedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgencyFenrizaTranslatedLabel.Location = New System.Drawing.Point(152, 3)
        Me.AgencyFenrizaTranslatedLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.AgencyFenrizaTranslatedLabel.Name = "AgencyFenrizaTranslatedLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.AgencyFenrizaTranslatedLabel, "AgencyID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.AgencyFenrizaTranslatedLabel, "CaseObject")
        Me.AgencyFenrizaTranslatedLabel.FENRIZADisplayClass = "G.PartyAgencies"
        Me.AgencyFenrizaTranslatedLabel.FENRIZADisplayField = "DisplayName"
        Me.AgencyFenrizaTranslatedLabel.FENRIZAFilter.Field = Nothing
        Me.AgencyFenrizaTranslatedLabel.FENRIZAFilter.Value = Nothing
        Me.AgencyFenrizaTranslatedLabel.FENRIZAValueMember = "PartyID"
        Me.AgencyFenrizaTranslatedLabel.Size = New System.Drawing.Size(167, 13)
        Me.AgencyFenrizaTranslatedLabel.TabIndex = 58
        Me.AgencyFenrizaTranslatedLabel.Text = "Agency Display Name"
        Me.AgencyFenrizaTranslatedLabel.Value = Nothing
        '
        'JurisdictionPanel
        '
        Me.JurisdictionPanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JurisdictionPanel.AutoSize = True
        Me.JurisdictionPanel.Controls.Add(Me.lblJurisdiction)
        Me.JurisdictionPanel.Controls.Add(Me.pttJurisdiction)
        Me.JurisdictionPanel.Controls.Add(Me.ptlJurisdiction)
        Me.JurisdictionPanel.Location = New System.Drawing.Point(0, 47)
        Me.JurisdictionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.JurisdictionPanel.Name = "JurisdictionPanel"
        Me.JurisdictionPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.JurisdictionPanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.JurisdictionPanel, Nothing)
        Me.JurisdictionPanel.Size = New System.Drawing.Size(319, 23)
        Me.JurisdictionPanel.TabIndex = 2
        '
        'lblJurisdiction
        '
        Me.lblJurisdiction.AutoSize = True
        Me.lblJurisdiction.Location = New System.Drawing.Point(12, 4)
        Me.lblJurisdiction.Margin = New System.Windows.Forms.Padding(0)
        Me.lblJurisdiction.Name = "lblJurisdiction"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblJurisdiction, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblJurisdiction, "")
        Me.lblJurisdiction.Size = New System.Drawing.Size(62, 13)
        Me.lblJurisdiction.TabIndex = 11
        Me.lblJurisdiction.Text = "Jurisdiction:"
        '
        'pttJurisdiction
        '
        Me.pttJurisdiction.DisplayClassObject = Nothing
        Me.pttJurisdiction.Location = New System.Drawing.Point(80, 0)
        Me.pttJurisdiction.Margin = New System.Windows.Forms.Padding(0)
        Me.pttJurisdiction.Name = "pttJurisdiction"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttJurisdiction, "JurisdictionID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttJurisdiction, "CaseObject")
        Me.pttJurisdiction.FENRIZADisplayClass = "G.Jurisdictions"
        Me.pttJurisdiction.FENRIZADisplayMember = "UserCode"
        Me.pttJurisdiction.FENRIZAFilter.Field = Nothing
        Me.pttJurisdiction.FENRIZAFilter.Value = Nothing
        Me.pttJurisdiction.FENRIZAForceUpperCase = True
        Me.pttJurisdiction.FENRIZAValueMember = "JurisdictionID"
        Me.pttJurisdiction.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttJurisdiction.Size = New System.Drawing.Size(48, 20)
        Me.pttJurisdiction.TabIndex = 2
        Me.pttJurisdiction.Value = ""
        '
        'ptlJurisdiction
        '
        Me.ptlJurisdiction.AutoEllipsis = True
        Me.ptlJurisdiction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlJurisdiction.Location = New System.Drawing.Point(152, 4)
        Me.ptlJurisdiction.Margin = New System.Windows.Forms.Padding(0)
        Me.ptlJurisdiction.Name = "ptlJurisdiction"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptlJurisdiction, "JurisdictionID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptlJurisdiction, "CaseObject")
        Me.ptlJurisdiction.FENRIZADisplayClass = "G.Jurisdictions"
        Me.ptlJurisdiction.FENRIZADisplayField = "JurisdictionName"
        Me.ptlJurisdiction.FENRIZAFilter.Field = Nothing
        Me.ptlJurisdiction.FENRIZAFilter.Value = Nothing
        Me.ptlJurisdiction.FENRIZAValueMember = "JurisdictionID"
        Me.ptlJurisdiction.Size = New System.Drawing.Size(167, 13)
        Me.ptlJurisdiction.TabIndex = 47
        Me.ptlJurisdiction.Text = "Jurisdiction Description"
        Me.ptlJurisdiction.Value = Nothing
        '
        'CustodyPanel
        '
        Me.CustodyPanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CustodyPanel.AutoSize = True
        Me.CustodyPanel.Controls.Add(Me.lblCustody)
        Me.CustodyPanel.Controls.Add(Me.pttCustodyLocation)
        Me.CustodyPanel.Controls.Add(Me.ptlCustody)
        Me.CustodyPanel.Location = New System.Drawing.Point(0, 70)
        Me.CustodyPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CustodyPanel.Name = "CustodyPanel"
        Me.CustodyPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.CustodyPanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.CustodyPanel, Nothing)
        Me.CustodyPanel.Size = New System.Drawing.Size(319, 23)
        Me.CustodyPanel.TabIndex = 3
        '
        'lblCustody
        '
        Me.lblCustody.AutoSize = True
        Me.lblCustody.Location = New System.Drawing.Point(26, 4)
        Me.lblCustody.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCustody.Name = "lblCustody"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblCustody, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblCustody, "")
        Me.lblCustody.Size = New System.Drawing.Size(48, 13)
        Me.lblCustody.TabIndex = 27
        Me.lblCustody.Text = "Custody:"
        '
        'pttCustodyLocation
        '
        Me.pttCustodyLocation.DisplayClassObject = Nothing
        Me.pttCustodyLocation.Location = New System.Drawing.Point(80, 0)
        Me.pttCustodyLocation.Margin = New System.Windows.Forms.Padding(0)
        Me.pttCustodyLocation.Name = "pttCustodyLocation"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttCustodyLocation, "CustodyLocationCode")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttCustodyLocation, "CaseObject")
        Me.pttCustodyLocation.FENRIZADisplayClass = "G.Lookups"
        Me.pttCustodyLocation.FENRIZADisplayMember = "Code"
        Me.pttCustodyLocation.FENRIZAFilter.Field = "LookupGroup"
        Me.pttCustodyLocation.FENRIZAFilter.Value = "CustodyLocation"
        Me.pttCustodyLocation.FENRIZAForceUpperCase = True
        Me.pttCustodyLocation.FENRIZAValueMember = "Code"
        Me.pttCustodyLocation.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCustodyLocation.Size = New System.Drawing.Size(48, 20)
        Me.pttCustodyLocation.TabIndex = 3
        Me.pttCustodyLocation.Value = ""
        '
        'ptlCustody
        '
        Me.ptlCustody.AutoEllipsis = True
        Me.ptlCustody.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlCustody.Location = New System.Drawing.Point(152, 4)
        Me.ptlCustody.Margin = New System.Windows.Forms.Padding(0)
        Me.ptlCustody.Name = "ptlCustody"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptlCustody, "CustodyLocationCode")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptlCustody, "CaseObject")
        Me.ptlCustody.FENRIZADisplayClass = "G.Lookups"
        Me.ptlCustody.FENRIZADisplayField = "Description"
        Me.ptlCustody.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlCustody.FENRIZAFilter.Value = "CustodyLocation"
        Me.ptlCustody.FENRIZAValueMember = "Code"
        Me.ptlCustody.Size = New System.Drawing.Size(167, 13)
        Me.ptlCustody.TabIndex = 55
        Me.ptlCustody.Text = "Custody"
        Me.ptlCustody.Value = Nothing
        '
        'SchoolElectPanel
        '
        Me.SchoolElectPanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SchoolElectPanel.AutoSize = True
        Me.SchoolElectPanel.Controls.Add(Me.pttSchoolElect)
        Me.SchoolElectPanel.Controls.Add(Me.lblSchoolElectLabel)
        Me.SchoolElectPanel.Controls.Add(Me.ptlSchoolElect)
        Me.SchoolElectPanel.Location = New System.Drawing.Point(0, 93)
        Me.SchoolElectPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SchoolElectPanel.Name = "SchoolElectPanel"
        Me.SchoolElectPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.SchoolElectPanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.SchoolElectPanel, Nothing)
        Me.SchoolElectPanel.Size = New System.Drawing.Size(319, 22)
        Me.SchoolElectPanel.TabIndex = 4
        '
        'pttSchoolElect
        '
        Me.pttSchoolElect.DisplayClassObject = Nothing
        Me.pttSchoolElect.Location = New System.Drawing.Point(80, -1)
        Me.pttSchoolElect.Margin = New System.Windows.Forms.Padding(0)
        Me.pttSchoolElect.Name = "pttSchoolElect"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttSchoolElect, "SchoolElection")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttSchoolElect, "CaseObject")
        Me.pttSchoolElect.FENRIZADisplayClass = "G.Lookups"
        Me.pttSchoolElect.FENRIZADisplayMember = "Code"
        Me.pttSchoolElect.FENRIZAFilter.Field = "LookupGroup"
        Me.pttSchoolElect.FENRIZAFilter.Value = "SchoolElection"
        Me.pttSchoolElect.FENRIZAForceUpperCase = True
        Me.pttSchoolElect.FENRIZAValueMember = "Code"
        Me.pttSchoolElect.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSchoolElect.Size = New System.Drawing.Size(48, 20)
        Me.pttSchoolElect.TabIndex = 4
        Me.pttSchoolElect.Value = ""
        '
        'lblSchoolElectLabel
        '
        Me.lblSchoolElectLabel.AutoSize = True
        Me.lblSchoolElectLabel.Location = New System.Drawing.Point(3, 3)
        Me.lblSchoolElectLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSchoolElectLabel.Name = "lblSchoolElectLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblSchoolElectLabel, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblSchoolElectLabel, "")
        Me.lblSchoolElectLabel.Size = New System.Drawing.Size(70, 13)
        Me.lblSchoolElectLabel.TabIndex = 85
        Me.lblSchoolElectLabel.Text = "School Elect:"
        '
        'ptlSchoolElect
        '
        Me.ptlSchoolElect.AutoEllipsis = True
        Me.ptlSchoolElect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlSchoolElect.Location = New System.Drawing.Point(152, 3)
        Me.ptlSchoolElect.Margin = New System.Windows.Forms.Padding(0)
        Me.ptlSchoolElect.Name = "ptlSchoolElect"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptlSchoolElect, "SchoolElection")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptlSchoolElect, "CaseObject")
        Me.ptlSchoolElect.FENRIZADisplayClass = "G.Lookups"
        Me.ptlSchoolElect.FENRIZADisplayField = "Description"
        Me.ptlSchoolElect.FENRIZAFilter.Field = "LookupGroup"
        Me.ptlSchoolElect.FENRIZAFilter.Value = "SchoolElection"
        Me.ptlSchoolElect.FENRIZAValueMember = "Code"
        Me.ptlSchoolElect.Size = New System.Drawing.Size(167, 13)
        Me.ptlSchoolElect.TabIndex = 86
        Me.ptlSchoolElect.Text = "School Election"
        Me.ptlSchoolElect.Value = Nothing
        '
        'LastAttendedSchoolPanel
        '
        Me.LastAttendedSchoolPanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LastAttendedSchoolPanel.AutoSize = True
        Me.LastAttendedSchoolPanel.Controls.Add(Me.lblLastAttendedTrafficSchool)
        Me.LastAttendedSchoolPanel.Location = New System.Drawing.Point(0, 115)
        Me.LastAttendedSchoolPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LastAttendedSchoolPanel.Name = "LastAttendedSchoolPanel"
        Me.LastAttendedSchoolPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.LastAttendedSchoolPanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.LastAttendedSchoolPanel, Nothing)
        Me.LastAttendedSchoolPanel.Size = New System.Drawing.Size(319, 16)
        Me.LastAttendedSchoolPanel.TabIndex = 6
        '
        'lblLastAttendedTrafficSchool
        '
        Me.lblLastAttendedTrafficSchool.AutoEllipsis = True
        Me.lblLastAttendedTrafficSchool.Location = New System.Drawing.Point(80, 0)
        Me.lblLastAttendedTrafficSchool.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLastAttendedTrafficSchool.Name = "lblLastAttendedTrafficSchool"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblLastAttendedTrafficSchool, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblLastAttendedTrafficSchool, "")
        Me.lblLastAttendedTrafficSchool.Size = New System.Drawing.Size(239, 13)
        Me.lblLastAttendedTrafficSchool.TabIndex = 87
        Me.lblLastAttendedTrafficSchool.Text = "Last Attended Traffic School"
        '
        'CaseTypePanel
        '
        Me.CaseTypePanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CaseTypePanel.AutoSize = True
        Me.CaseTypePanel.Controls.Add(Me.CaseTypeLabel)
        Me.CaseTypePanel.Controls.Add(Me.pttCaseType)
        Me.CaseTypePanel.Location = New System.Drawing.Point(0, 131)
        Me.CaseTypePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CaseTypePanel.Name = "CaseTypePanel"
        Me.CaseTypePanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.CaseTypePanel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.CaseTypePanel, Nothing)
        Me.CaseTypePanel.Size = New System.Drawing.Size(322, 20)
        Me.CaseTypePanel.TabIndex = 5
        '
        'CaseTypeLabel
        '
        Me.CaseTypeLabel.AutoSize = True
        Me.CaseTypeLabel.Location = New System.Drawing.Point(13, 4)
        Me.CaseTypeLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.CaseTypeLabel.Name = "CaseTypeLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.CaseTypeLabel, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.CaseTypeLabel, "")
        Me.CaseTypeLabel.Size = New System.Drawing.Size(61, 13)
        Me.CaseTypeLabel.TabIndex = 92
        Me.CaseTypeLabel.Text = "Case Type:"
        '
        'pttCaseType
        '
        Me.pttCaseType.AutoEllipsis = True
        Me.pttCaseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pttCaseType.Location = New System.Drawing.Point(80, 4)
        Me.pttCaseType.Name = "pttCaseType"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttCaseType, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttCaseType, "")
        Me.pttCaseType.FENRIZADisplayClass = ""
        Me.pttCaseType.FENRIZADisplayField = ""
        Me.pttCaseType.FENRIZAFilter.Field = Nothing
        Me.pttCaseType.FENRIZAFilter.Value = Nothing
        Me.pttCaseType.FENRIZAValueMember = "CaseTypeID"
        Me.pttCaseType.Size = New System.Drawing.Size(239, 13)
        Me.pttCaseType.TabIndex = 91
        Me.pttCaseType.Text = "Case Type................................."
        Me.pttCaseType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pttCaseType.Value = Nothing
        '
        'luReopenReason
        '
        Me.luReopenReason.AllowedLookupCodes = ""
        Me.luReopenReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.CodeDescription
        Me.luReopenReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luReopenReason.FormattingEnabled = True
        Me.luReopenReason.InGrid = False
        Me.luReopenReason.Location = New System.Drawing.Point(857, 2)
        Me.luReopenReason.LookupGroup = "ReopenReason"
        Me.luReopenReason.MaximumSize = New System.Drawing.Size(355, 0)
        Me.luReopenReason.MaxWidth = 114
        Me.luReopenReason.MinimumSize = New System.Drawing.Size(114, 0)
        Me.luReopenReason.Name = "luReopenReason"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.luReopenReason, "ReOpenReason")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.luReopenReason, "CaseObject")
        Me.luReopenReason.ReadOnly = False
        Me.luReopenReason.SelectedCode = ""
        Me.luReopenReason.SelectedItem = Nothing
        Me.luReopenReason.SelectedValue = ""
        Me.luReopenReason.Size = New System.Drawing.Size(114, 21)
        Me.luReopenReason.TabAfterSelection = False
        Me.luReopenReason.TabIndex = 15
        '
        'OrgReopenGroupBox
        '
        Me.OrgReopenGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.OrgReopenGroupBox.Controls.Add(Me.Label11)
        Me.OrgReopenGroupBox.Controls.Add(Me.Label10)
        Me.OrgReopenGroupBox.Controls.Add(Me.Label9)
        Me.OrgReopenGroupBox.Controls.Add(Me.lblOrgReopenCloseDate)
        Me.OrgReopenGroupBox.Controls.Add(Me.lblOrgReopenDate)
        Me.OrgReopenGroupBox.Controls.Add(Me.lblOrgReopenReason)
        Me.OrgReopenGroupBox.Location = New System.Drawing.Point(745, 2)
        Me.OrgReopenGroupBox.Name = "OrgReopenGroupBox"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.OrgReopenGroupBox, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.OrgReopenGroupBox, Nothing)
        Me.OrgReopenGroupBox.Size = New System.Drawing.Size(235, 77)
        Me.OrgReopenGroupBox.TabIndex = 90
        Me.OrgReopenGroupBox.TabStop = False
        Me.OrgReopenGroupBox.Text = "Original Reopen"
        Me.OrgReopenGroupBox.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 37)
        Me.Label11.Name = "Label11"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Opened:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 57)
        Me.Label10.Name = "Label10"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Closed:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 16)
        Me.Label9.Name = "Label9"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Reason:"
        '
        'lblOrgReopenCloseDate
        '
        Me.lblOrgReopenCloseDate.AutoSize = True
        Me.lblOrgReopenCloseDate.Location = New System.Drawing.Point(59, 57)
        Me.lblOrgReopenCloseDate.Name = "lblOrgReopenCloseDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblOrgReopenCloseDate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblOrgReopenCloseDate, Nothing)
        Me.lblOrgReopenCloseDate.Size = New System.Drawing.Size(102, 13)
        Me.lblOrgReopenCloseDate.TabIndex = 2
        Me.lblOrgReopenCloseDate.Text = "{ReopenCloseDate}"
        '
        'lblOrgReopenDate
        '
        Me.lblOrgReopenDate.AutoSize = True
        Me.lblOrgReopenDate.Location = New System.Drawing.Point(59, 37)
        Me.lblOrgReopenDate.Name = "lblOrgReopenDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblOrgReopenDate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblOrgReopenDate, Nothing)
        Me.lblOrgReopenDate.Size = New System.Drawing.Size(76, 13)
        Me.lblOrgReopenDate.TabIndex = 1
        Me.lblOrgReopenDate.Text = "{ReopenDate}"
        '
        'lblOrgReopenReason
        '
        Me.lblOrgReopenReason.Location = New System.Drawing.Point(59, 16)
        Me.lblOrgReopenReason.Name = "lblOrgReopenReason"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblOrgReopenReason, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblOrgReopenReason, Nothing)
        Me.lblOrgReopenReason.Size = New System.Drawing.Size(170, 13)
        Me.lblOrgReopenReason.TabIndex = 0
        Me.lblOrgReopenReason.Text = "{ReopenReason}"
        '
        'lblSentToCollections
        '
        Me.lblSentToCollections.AutoSize = True
        Me.lblSentToCollections.Location = New System.Drawing.Point(556, 98)
        Me.lblSentToCollections.Name = "lblSentToCollections"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblSentToCollections, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentToCollections, Nothing)
        Me.lblSentToCollections.Size = New System.Drawing.Size(166, 13)
        Me.lblSentToCollections.TabIndex = 89
        Me.lblSentToCollections.Text = "Sent To Collections (04/01/2008)"
        '
        'btnManageReopens
        '
        Me.btnManageReopens.Location = New System.Drawing.Point(857, 90)
        Me.btnManageReopens.Name = "btnManageReopens"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnManageReopens, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnManageReopens, Nothing)
        Me.btnManageReopens.Size = New System.Drawing.Size(114, 23)
        Me.btnManageReopens.TabIndex = 18
        Me.btnManageReopens.TabStop = False
        Me.btnManageReopens.Text = "Manage Reopens"
        Me.btnManageReopens.UseVisualStyleBackColor = True
        '
        'lblViewEditReopenCharges
        '
        Me.lblViewEditReopenCharges.AutoSize = True
        Me.lblViewEditReopenCharges.ForeColor = System.Drawing.Color.Blue
        Me.lblViewEditReopenCharges.Location = New System.Drawing.Point(983, 83)
        Me.lblViewEditReopenCharges.Name = "lblViewEditReopenCharges"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblViewEditReopenCharges, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblViewEditReopenCharges, Nothing)
        Me.lblViewEditReopenCharges.Size = New System.Drawing.Size(136, 13)
        Me.lblViewEditReopenCharges.TabIndex = 88
        Me.lblViewEditReopenCharges.Text = "View/Edit Reopen Charges"
        Me.lblViewEditReopenCharges.Visible = False
        '
        'pdbPIAFormsSentDate
        '
        Me.pdbPIAFormsSentDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbPIAFormsSentDate.IsInFrmScanBatch = False
        Me.pdbPIAFormsSentDate.Location = New System.Drawing.Point(623, 71)
        Me.pdbPIAFormsSentDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbPIAFormsSentDate.MinDate = New Date(CType(0, Long))
        Me.pdbPIAFormsSentDate.Name = "pdbPIAFormsSentDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbPIAFormsSentDate, "PIAFormsSentDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbPIAFormsSentDate, "CaseObject")
        Me.pdbPIAFormsSentDate.Size = New System.Drawing.Size(92, 21)
        Me.pdbPIAFormsSentDate.TabIndex = 13
        Me.pdbPIAFormsSentDate.Value = New Date(CType(0, Long))
        '
        'lblPIAFormsSentDate
        '
        Me.lblPIAFormsSentDate.AutoSize = True
        Me.lblPIAFormsSentDate.Location = New System.Drawing.Point(538, 75)
        Me.lblPIAFormsSentDate.Name = "lblPIAFormsSentDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblPIAFormsSentDate, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblPIAFormsSentDate, "")
        Me.lblPIAFormsSentDate.Size = New System.Drawing.Size(83, 13)
        Me.lblPIAFormsSentDate.TabIndex = 83
        Me.lblPIAFormsSentDate.Text = "PIA Forms Sent:"
        '
        'pdbPIACallDate
        '
        Me.pdbPIACallDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbPIACallDate.IsInFrmScanBatch = False
        Me.pdbPIACallDate.Location = New System.Drawing.Point(623, 48)
        Me.pdbPIACallDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbPIACallDate.MinDate = New Date(CType(0, Long))
        Me.pdbPIACallDate.Name = "pdbPIACallDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbPIACallDate, "PIACallDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbPIACallDate, "CaseObject")
        Me.pdbPIACallDate.Size = New System.Drawing.Size(92, 21)
        Me.pdbPIACallDate.TabIndex = 12
        Me.pdbPIACallDate.Value = New Date(CType(0, Long))
        '
        'lblPIACallDate
        '
        Me.lblPIACallDate.Location = New System.Drawing.Point(548, 52)
        Me.lblPIACallDate.Name = "lblPIACallDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblPIACallDate, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblPIACallDate, "")
        Me.lblPIACallDate.Size = New System.Drawing.Size(73, 13)
        Me.lblPIACallDate.TabIndex = 81
        Me.lblPIACallDate.Text = "PIA Call Date:"
        Me.lblPIACallDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pdbProbationEndDate
        '
        Me.pdbProbationEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProbationEndDate.IsInFrmScanBatch = False
        Me.pdbProbationEndDate.Location = New System.Drawing.Point(415, 71)
        Me.pdbProbationEndDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbProbationEndDate.MinDate = New Date(CType(0, Long))
        Me.pdbProbationEndDate.Name = "pdbProbationEndDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbProbationEndDate, "ProbationEndDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProbationEndDate, "CaseObject")
        Me.pdbProbationEndDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbProbationEndDate.TabIndex = 8
        Me.pdbProbationEndDate.TabStop = False
        Me.pdbProbationEndDate.Value = New Date(CType(0, Long))
        '
        'pdbProbationStartDate
        '
        Me.pdbProbationStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProbationStartDate.IsInFrmScanBatch = False
        Me.pdbProbationStartDate.Location = New System.Drawing.Point(415, 48)
        Me.pdbProbationStartDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbProbationStartDate.MinDate = New Date(CType(0, Long))
        Me.pdbProbationStartDate.Name = "pdbProbationStartDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbProbationStartDate, "ProbationStartDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProbationStartDate, "CaseObject")
        Me.pdbProbationStartDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbProbationStartDate.TabIndex = 7
        Me.pdbProbationStartDate.TabStop = False
        Me.pdbProbationStartDate.Value = New Date(CType(0, Long))
        '
        'ProbationEndLabel
        '
        Me.ProbationEndLabel.Location = New System.Drawing.Point(332, 75)
        Me.ProbationEndLabel.Name = "ProbationEndLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ProbationEndLabel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ProbationEndLabel, Nothing)
        Me.ProbationEndLabel.Size = New System.Drawing.Size(77, 13)
        Me.ProbationEndLabel.TabIndex = 79
        Me.ProbationEndLabel.Text = "Probation End:"
        Me.ProbationEndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProbationStartLabel
        '
        Me.ProbationStartLabel.Location = New System.Drawing.Point(329, 52)
        Me.ProbationStartLabel.Name = "ProbationStartLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ProbationStartLabel, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ProbationStartLabel, Nothing)
        Me.ProbationStartLabel.Size = New System.Drawing.Size(80, 13)
        Me.ProbationStartLabel.TabIndex = 78
        Me.ProbationStartLabel.Text = "Probation Start:"
        Me.ProbationStartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSentToCollection
        '
        Me.chkSentToCollection.Location = New System.Drawing.Point(541, 95)
        Me.chkSentToCollection.Name = "chkSentToCollection"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkSentToCollection, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkSentToCollection, Nothing)
        Me.chkSentToCollection.Size = New System.Drawing.Size(13, 18)
        Me.chkSentToCollection.TabIndex = 14
        Me.chkSentToCollection.UseVisualStyleBackColor = True
        '
        'ptgdbClosedDate
        '
        Me.ptgdbClosedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbClosedDate.IsInFrmScanBatch = False
        Me.ptgdbClosedDate.Location = New System.Drawing.Point(623, 26)
        Me.ptgdbClosedDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbClosedDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbClosedDate.Name = "ptgdbClosedDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptgdbClosedDate, "CaseCloseDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbClosedDate, "CaseObject")
        Me.ptgdbClosedDate.Size = New System.Drawing.Size(92, 21)
        Me.ptgdbClosedDate.TabIndex = 11
        Me.ptgdbClosedDate.Value = New Date(CType(0, Long))
        '
        'ptgdbReopenedCloseDate
        '
        Me.ptgdbReopenedCloseDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbReopenedCloseDate.IsInFrmScanBatch = False
        Me.ptgdbReopenedCloseDate.Location = New System.Drawing.Point(857, 48)
        Me.ptgdbReopenedCloseDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbReopenedCloseDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbReopenedCloseDate.Name = "ptgdbReopenedCloseDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptgdbReopenedCloseDate, "ReOpenCloseDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbReopenedCloseDate, "CaseObject")
        Me.ptgdbReopenedCloseDate.Size = New System.Drawing.Size(90, 21)
        Me.ptgdbReopenedCloseDate.TabIndex = 17
        Me.ptgdbReopenedCloseDate.Value = New Date(CType(0, Long))
        '
        'fenrizaReopenDate
        '
        Me.fenrizaReopenDate.BackColor = System.Drawing.Color.AliceBlue
        Me.fenrizaReopenDate.IsInFrmScanBatch = False
        Me.fenrizaReopenDate.Location = New System.Drawing.Point(857, 26)
        Me.fenrizaReopenDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.fenrizaReopenDate.MinDate = New Date(CType(0, Long))
        Me.fenrizaReopenDate.Name = "fenrizaReopenDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.fenrizaReopenDate, "ReOpenDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.fenrizaReopenDate, "CaseObject")
        Me.fenrizaReopenDate.Size = New System.Drawing.Size(90, 21)
        Me.fenrizaReopenDate.TabIndex = 16
        Me.fenrizaReopenDate.Value = New Date(CType(0, Long))
        '
        'luCaseStatus
        '
        Me.luCaseStatus.AllowedLookupCodes = ""
        Me.fenriZaClassAssigner1.SetAutoSave(Me.luCaseStatus, False)
        Me.luCaseStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.CodeDescription
        Me.luCaseStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luCaseStatus.FormattingEnabled = True
        Me.luCaseStatus.InGrid = False
        Me.luCaseStatus.Location = New System.Drawing.Point(623, 2)
        Me.luCaseStatus.LookupGroup = "CaseStatus"
        Me.luCaseStatus.MaxWidth = 92
        Me.luCaseStatus.Name = "luCaseStatus"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.luCaseStatus, "CaseStatus")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.luCaseStatus, "CaseObject")
        Me.luCaseStatus.ReadOnly = False
        Me.luCaseStatus.SelectedCode = ""
        Me.luCaseStatus.SelectedItem = Nothing
        Me.luCaseStatus.SelectedValue = ""
        Me.luCaseStatus.Size = New System.Drawing.Size(92, 21)
        Me.luCaseStatus.TabAfterSelection = False
        Me.luCaseStatus.TabIndex = 10
        '
        'lblClosedDate
        '
        Me.lblClosedDate.AutoSize = True
        Me.lblClosedDate.Location = New System.Drawing.Point(551, 30)
        Me.lblClosedDate.Name = "lblClosedDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblClosedDate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblClosedDate, Nothing)
        Me.lblClosedDate.Size = New System.Drawing.Size(68, 13)
        Me.lblClosedDate.TabIndex = 70
        Me.lblClosedDate.Text = "Closed Date:"
        '
        'lblReopenedClosedDate
        '
        Me.lblReopenedClosedDate.AutoSize = True
        Me.lblReopenedClosedDate.Location = New System.Drawing.Point(742, 52)
        Me.lblReopenedClosedDate.Name = "lblReopenedClosedDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblReopenedClosedDate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblReopenedClosedDate, Nothing)
        Me.lblReopenedClosedDate.Size = New System.Drawing.Size(109, 13)
        Me.lblReopenedClosedDate.TabIndex = 68
        Me.lblReopenedClosedDate.Text = "Reopen Closed Date:"
        '
        'lblReOpenReason
        '
        Me.lblReOpenReason.AutoSize = True
        Me.lblReOpenReason.Location = New System.Drawing.Point(761, 6)
        Me.lblReOpenReason.Name = "lblReOpenReason"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblReOpenReason, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblReOpenReason, "")
        Me.lblReOpenReason.Size = New System.Drawing.Size(90, 13)
        Me.lblReOpenReason.TabIndex = 64
        Me.lblReOpenReason.Text = "ReOpen Reason:"
        '
        'lblReopenDate
        '
        Me.lblReopenDate.AutoSize = True
        Me.lblReopenDate.Location = New System.Drawing.Point(777, 30)
        Me.lblReopenDate.Name = "lblReopenDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblReopenDate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblReopenDate, Nothing)
        Me.lblReopenDate.Size = New System.Drawing.Size(74, 13)
        Me.lblReopenDate.TabIndex = 62
        Me.lblReopenDate.Text = "Reopen Date:"
        '
        'lblAlerts2
        '
        Me.lblAlerts2.AutoSize = True
        Me.lblAlerts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlerts2.Location = New System.Drawing.Point(1025, 103)
        Me.lblAlerts2.Name = "lblAlerts2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts2, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts2, "")
        Me.lblAlerts2.Size = New System.Drawing.Size(42, 13)
        Me.lblAlerts2.TabIndex = 30
        Me.lblAlerts2.Text = "NONE"
        Me.lblAlerts2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAlerts2.Visible = False
        '
        'lblArrestingCase
        '
        Me.lblArrestingCase.AutoEllipsis = True
        Me.lblArrestingCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrestingCase.Location = New System.Drawing.Point(415, 28)
        Me.lblArrestingCase.Name = "lblArrestingCase"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblArrestingCase, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestingCase, "")
        Me.lblArrestingCase.Size = New System.Drawing.Size(130, 17)
        Me.lblArrestingCase.TabIndex = 6
        Me.lblArrestingCase.Text = "Arresting Case Number"
        Me.lblArrestingCase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.Location = New System.Drawing.Point(415, 2)
        Me.txtBookingNumber.MaxLength = 8
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtBookingNumber, "BookingNumber")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtBookingNumber, "CaseObject")
        Me.txtBookingNumber.Size = New System.Drawing.Size(90, 20)
        Me.txtBookingNumber.TabIndex = 6
        '
        'BookinNumLabel
        '
        Me.BookinNumLabel.Location = New System.Drawing.Point(353, 6)
        Me.BookinNumLabel.Name = "BookinNumLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.BookinNumLabel, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.BookinNumLabel, "")
        Me.BookinNumLabel.Size = New System.Drawing.Size(56, 13)
        Me.BookinNumLabel.TabIndex = 41
        Me.BookinNumLabel.Text = "Booking #"
        Me.BookinNumLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ArrestingCaseLabel
        '
        Me.ArrestingCaseLabel.Location = New System.Drawing.Point(324, 30)
        Me.ArrestingCaseLabel.Name = "ArrestingCaseLabel"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ArrestingCaseLabel, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ArrestingCaseLabel, "")
        Me.ArrestingCaseLabel.Size = New System.Drawing.Size(85, 13)
        Me.ArrestingCaseLabel.TabIndex = 39
        Me.ArrestingCaseLabel.Text = "Arresting Case #"
        Me.ArrestingCaseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalance2
        '
        Me.lblBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance2.Location = New System.Drawing.Point(415, 97)
        Me.lblBalance2.Name = "lblBalance2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblBalance2, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblBalance2, "")
        Me.lblBalance2.Size = New System.Drawing.Size(88, 14)
        Me.lblBalance2.TabIndex = 9
        Me.lblBalance2.Text = "$0.00"
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Location = New System.Drawing.Point(337, 98)
        Me.lblBalance.Name = "lblBalance"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblBalance, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblBalance, "")
        Me.lblBalance.Size = New System.Drawing.Size(72, 13)
        Me.lblBalance.TabIndex = 16
        Me.lblBalance.Text = "Balance Due:"
        '
        'lblAlerts
        '
        Me.lblAlerts.AutoSize = True
        Me.lblAlerts.Location = New System.Drawing.Point(983, 105)
        Me.lblAlerts.Name = "lblAlerts"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts, "")
        Me.lblAlerts.Size = New System.Drawing.Size(36, 13)
        Me.lblAlerts.TabIndex = 15
        Me.lblAlerts.Text = "Alerts:"
        Me.lblAlerts.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(579, 6)
        Me.lblStatus.Name = "lblStatus"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, "")
        Me.lblStatus.Size = New System.Drawing.Size(40, 13)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Status:"
        '
        'fenriZaClassAssigner1
        '
        Me.fenriZaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.fenriZaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'tip
        '
        Me.tip.AutomaticDelay = 100
        Me.tip.AutoPopDelay = 5000
        Me.tip.InitialDelay = 100
        Me.tip.IsBalloon = True
        Me.tip.ReshowDelay = 20
        Me.tip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'ucCaseGeneralHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlThumbnail)
        Me.Name = "ucCaseGeneralHeader"
        Me.Size = New System.Drawing.Size(1229, 157)
        Me.pnlThumbnail.ResumeLayout(False)
        Me.pnlThumbnail.PerformLayout()
        Me.pnlPrintLicense.ResumeLayout(False)
        Me.pnlGetLicenseNumber.ResumeLayout(False)
        Me.pnlReprintLicense.ResumeLayout(False)
        Me.pnlAppeal.ResumeLayout(False)
        Me.pnlAppeal.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FileDatePanel.ResumeLayout(False)
        Me.FileDatePanel.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AgencyPanel.ResumeLayout(False)
        Me.AgencyPanel.PerformLayout()
        Me.JurisdictionPanel.ResumeLayout(False)
        Me.JurisdictionPanel.PerformLayout()
        Me.CustodyPanel.ResumeLayout(False)
        Me.CustodyPanel.PerformLayout()
        Me.SchoolElectPanel.ResumeLayout(False)
        Me.SchoolElectPanel.PerformLayout()
        Me.LastAttendedSchoolPanel.ResumeLayout(False)
        Me.CaseTypePanel.ResumeLayout(False)
        Me.CaseTypePanel.PerformLayout()
        Me.OrgReopenGroupBox.ResumeLayout(False)
        Me.OrgReopenGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
