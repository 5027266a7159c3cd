<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCitationGrid
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbCitation = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblClearCitation = New System.Windows.Forms.Label()
        Me.pnlCitation = New System.Windows.Forms.Panel()
        Me.chkInfractionCourtRequired = New System.Windows.Forms.CheckBox()
        Me.lblSpeedMeasuringDevice = New System.Windows.Forms.Label()
        Me.txtSpeedMeasurementDevice = New System.Windows.Forms.TextBox()
        Me.chkCriminalCourtRequired = New System.Windows.Forms.CheckBox()
        Me.lblOfficer2BadgeNumber = New System.Windows.Forms.Label()
        Me.lblOfficer2Name = New System.Windows.Forms.Label()
        Me.txtOfficer2Information = New System.Windows.Forms.TextBox()
        Me.lblOfficer2Information = New System.Windows.Forms.Label()
        Me.lblOfficer2ID = New System.Windows.Forms.Label()
        Me.ttbOfficer2 = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.chkSchoolZone = New System.Windows.Forms.CheckBox()
        Me.chkConstructionZone = New System.Windows.Forms.CheckBox()
        Me.lblOfficerBadgeNumber = New System.Windows.Forms.Label()
        Me.chkOfficerDeliveryVerification = New System.Windows.Forms.CheckBox()
        Me.chkDLSeized = New System.Windows.Forms.CheckBox()
        Me.chkOfficerReExam = New System.Windows.Forms.CheckBox()
        Me.chkSixteenPassengerVehicle = New System.Windows.Forms.CheckBox()
        Me.chkMotorcycle = New System.Windows.Forms.CheckBox()
        Me.ittbVehicleColor = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.ittbVehicleMake = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.ittbVehicleStyle = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.luMethodOfArrest = New Court.CourtControls.LookupComboBox(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDLNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAdditionalAlcoholLevel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOfficerName = New System.Windows.Forms.Label()
        Me.txtViolationTime = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDUITemporaryPermitNotEligibleReason = New System.Windows.Forms.Label()
        Me.txtDUITemporaryPermitNotEligibleReason = New System.Windows.Forms.TextBox()
        Me.chkDUITemporaryPermitEligible = New System.Windows.Forms.CheckBox()
        Me.lblDUILicenseNotSurrenderedReason = New System.Windows.Forms.Label()
        Me.txtDUILicenseNotSurrenderedReason = New System.Windows.Forms.TextBox()
        Me.chkDUILicenseSurrendered = New System.Windows.Forms.CheckBox()
        Me.chkDUIRefused = New System.Windows.Forms.CheckBox()
        Me.txtOfficerInformation = New System.Windows.Forms.TextBox()
        Me.lblOfficerInformation = New System.Windows.Forms.Label()
        Me.lblOfficerID = New System.Windows.Forms.Label()
        Me.ttbOfficer = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chkFatalInjury = New System.Windows.Forms.CheckBox()
        Me.chkSeriousInjury = New System.Windows.Forms.CheckBox()
        Me.chkInjury = New System.Windows.Forms.CheckBox()
        Me.chkPropertyDamage = New System.Windows.Forms.CheckBox()
        Me.txtPropertyDamageAmount = New System.Windows.Forms.TextBox()
        Me.lblPropertyDamageAmount = New System.Windows.Forms.Label()
        Me.chkCrash = New System.Windows.Forms.CheckBox()
        Me.chkAgressiveDriver = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtOtherComments = New System.Windows.Forms.TextBox()
        Me.lblOtherComments = New System.Windows.Forms.Label()
        Me.txtAlcoholLevel = New System.Windows.Forms.TextBox()
        Me.lblAlcoholLevel = New System.Windows.Forms.Label()
        Me.chkViolationDUI = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.luViolation = New Court.CourtControls.LookupComboBox(Me.components)
        Me.txtRoadType = New System.Windows.Forms.TextBox()
        Me.lblRoadType = New System.Windows.Forms.Label()
        Me.txtPostedSpeed = New System.Windows.Forms.TextBox()
        Me.lblPostedSpeed = New System.Windows.Forms.Label()
        Me.txtActualSpeed = New System.Windows.Forms.TextBox()
        Me.lblActualSpeed = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtOfNode = New System.Windows.Forms.TextBox()
        Me.lblOfNode = New System.Windows.Forms.Label()
        Me.chkCompanionCitation = New System.Windows.Forms.CheckBox()
        Me.chkDirectionW = New System.Windows.Forms.CheckBox()
        Me.chkDirectionE = New System.Windows.Forms.CheckBox()
        Me.chkDirectionS = New System.Windows.Forms.CheckBox()
        Me.chkDirectionN = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDistanceMiles = New System.Windows.Forms.TextBox()
        Me.lblDistanceMiles = New System.Windows.Forms.Label()
        Me.txtDistanceFeet = New System.Windows.Forms.TextBox()
        Me.lblDistanceFeet = New System.Windows.Forms.Label()
        Me.txtViolationLocation = New System.Windows.Forms.TextBox()
        Me.lblViolationLocation = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ttbState = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.txtVehicleTagExpirationYear = New System.Windows.Forms.TextBox()
        Me.lblVehicleState = New System.Windows.Forms.Label()
        Me.lblVehicleTagExpirationYear = New System.Windows.Forms.Label()
        Me.txtVehicleTrailerTagNumber = New System.Windows.Forms.TextBox()
        Me.lblVehicleTrailerTagNumber = New System.Windows.Forms.Label()
        Me.chkHazardousMaterials = New System.Windows.Forms.CheckBox()
        Me.txtVehicleTagNumber = New System.Windows.Forms.TextBox()
        Me.lblVehicleTagNumber = New System.Windows.Forms.Label()
        Me.txtVehicleYear = New System.Windows.Forms.TextBox()
        Me.chkCommercialVehicle = New System.Windows.Forms.CheckBox()
        Me.lblVehicleColor = New System.Windows.Forms.Label()
        Me.lblVehicleStyle = New System.Windows.Forms.Label()
        Me.lblVehicleMake = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblVehicleYear = New System.Windows.Forms.Label()
        Me.lblJurisdictionID = New System.Windows.Forms.Label()
        Me.ttbJurisdiction = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.lblAgencyID = New System.Windows.Forms.Label()
        Me.lblViolationDate = New System.Windows.Forms.Label()
        Me.dtpViolationDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ttbAgency = New Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.txtCheckDigit = New System.Windows.Forms.TextBox()
        Me.lblCheckDigit = New System.Windows.Forms.Label()
        Me.lblCitationNumber = New System.Windows.Forms.Label()
        Me.txtCitationNumber = New System.Windows.Forms.TextBox()
        Me.lblCopy = New System.Windows.Forms.Label()
        CType(Me.ugbCitation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCitation.SuspendLayout()
        Me.pnlCitation.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbCitation
        '
        Me.ugbCitation.Controls.Add(Me.lblClearCitation)
        Me.ugbCitation.Controls.Add(Me.pnlCitation)
        Me.ugbCitation.Controls.Add(Me.lblCopy)
        Me.ugbCitation.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbCitation.HeaderAppearance = Appearance4
        Me.ugbCitation.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbCitation.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCitation.Location = New System.Drawing.Point(0, 0)
        Me.ugbCitation.Name = "ugbCitation"
        Me.ugbCitation.Size = New System.Drawing.Size(393, 837)
        Me.ugbCitation.TabIndex = 0
        Me.ugbCitation.Text = "Citation Information"
        Me.ugbCitation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lblClearCitation
        '
        Me.lblClearCitation.AutoSize = True
        Me.lblClearCitation.BackColor = System.Drawing.Color.Transparent
        Me.lblClearCitation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClearCitation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblClearCitation.Location = New System.Drawing.Point(187, 3)
        Me.lblClearCitation.Name = "lblClearCitation"
        Me.lblClearCitation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClearCitation.Size = New System.Drawing.Size(36, 13)
        Me.lblClearCitation.TabIndex = 41
        Me.lblClearCitation.Text = "Clear"
        '
        'pnlCitation
        '
        Me.pnlCitation.AutoScroll = True
        Me.pnlCitation.Controls.Add(Me.chkInfractionCourtRequired)
        Me.pnlCitation.Controls.Add(Me.lblSpeedMeasuringDevice)
        Me.pnlCitation.Controls.Add(Me.txtSpeedMeasurementDevice)
        Me.pnlCitation.Controls.Add(Me.chkCriminalCourtRequired)
        Me.pnlCitation.Controls.Add(Me.lblOfficer2BadgeNumber)
        Me.pnlCitation.Controls.Add(Me.lblOfficer2Name)
        Me.pnlCitation.Controls.Add(Me.txtOfficer2Information)
        Me.pnlCitation.Controls.Add(Me.lblOfficer2Information)
        Me.pnlCitation.Controls.Add(Me.lblOfficer2ID)
        Me.pnlCitation.Controls.Add(Me.ttbOfficer2)
        Me.pnlCitation.Controls.Add(Me.chkSchoolZone)
        Me.pnlCitation.Controls.Add(Me.chkConstructionZone)
        Me.pnlCitation.Controls.Add(Me.lblOfficerBadgeNumber)
        Me.pnlCitation.Controls.Add(Me.chkOfficerDeliveryVerification)
        Me.pnlCitation.Controls.Add(Me.chkDLSeized)
        Me.pnlCitation.Controls.Add(Me.chkOfficerReExam)
        Me.pnlCitation.Controls.Add(Me.chkSixteenPassengerVehicle)
        Me.pnlCitation.Controls.Add(Me.chkMotorcycle)
        Me.pnlCitation.Controls.Add(Me.ittbVehicleColor)
        Me.pnlCitation.Controls.Add(Me.ittbVehicleMake)
        Me.pnlCitation.Controls.Add(Me.ittbVehicleStyle)
        Me.pnlCitation.Controls.Add(Me.luMethodOfArrest)
        Me.pnlCitation.Controls.Add(Me.Label3)
        Me.pnlCitation.Controls.Add(Me.txtDLNumber)
        Me.pnlCitation.Controls.Add(Me.Label2)
        Me.pnlCitation.Controls.Add(Me.txtAdditionalAlcoholLevel)
        Me.pnlCitation.Controls.Add(Me.Label1)
        Me.pnlCitation.Controls.Add(Me.lblOfficerName)
        Me.pnlCitation.Controls.Add(Me.txtViolationTime)
        Me.pnlCitation.Controls.Add(Me.Label22)
        Me.pnlCitation.Controls.Add(Me.Label9)
        Me.pnlCitation.Controls.Add(Me.lblDUITemporaryPermitNotEligibleReason)
        Me.pnlCitation.Controls.Add(Me.txtDUITemporaryPermitNotEligibleReason)
        Me.pnlCitation.Controls.Add(Me.chkDUITemporaryPermitEligible)
        Me.pnlCitation.Controls.Add(Me.lblDUILicenseNotSurrenderedReason)
        Me.pnlCitation.Controls.Add(Me.txtDUILicenseNotSurrenderedReason)
        Me.pnlCitation.Controls.Add(Me.chkDUILicenseSurrendered)
        Me.pnlCitation.Controls.Add(Me.chkDUIRefused)
        Me.pnlCitation.Controls.Add(Me.txtOfficerInformation)
        Me.pnlCitation.Controls.Add(Me.lblOfficerInformation)
        Me.pnlCitation.Controls.Add(Me.lblOfficerID)
        Me.pnlCitation.Controls.Add(Me.ttbOfficer)
        Me.pnlCitation.Controls.Add(Me.PictureBox5)
        Me.pnlCitation.Controls.Add(Me.Label32)
        Me.pnlCitation.Controls.Add(Me.chkFatalInjury)
        Me.pnlCitation.Controls.Add(Me.chkSeriousInjury)
        Me.pnlCitation.Controls.Add(Me.chkInjury)
        Me.pnlCitation.Controls.Add(Me.chkPropertyDamage)
        Me.pnlCitation.Controls.Add(Me.txtPropertyDamageAmount)
        Me.pnlCitation.Controls.Add(Me.lblPropertyDamageAmount)
        Me.pnlCitation.Controls.Add(Me.chkCrash)
        Me.pnlCitation.Controls.Add(Me.chkAgressiveDriver)
        Me.pnlCitation.Controls.Add(Me.PictureBox4)
        Me.pnlCitation.Controls.Add(Me.Label30)
        Me.pnlCitation.Controls.Add(Me.txtOtherComments)
        Me.pnlCitation.Controls.Add(Me.lblOtherComments)
        Me.pnlCitation.Controls.Add(Me.txtAlcoholLevel)
        Me.pnlCitation.Controls.Add(Me.lblAlcoholLevel)
        Me.pnlCitation.Controls.Add(Me.chkViolationDUI)
        Me.pnlCitation.Controls.Add(Me.Label26)
        Me.pnlCitation.Controls.Add(Me.luViolation)
        Me.pnlCitation.Controls.Add(Me.txtRoadType)
        Me.pnlCitation.Controls.Add(Me.lblRoadType)
        Me.pnlCitation.Controls.Add(Me.txtPostedSpeed)
        Me.pnlCitation.Controls.Add(Me.lblPostedSpeed)
        Me.pnlCitation.Controls.Add(Me.txtActualSpeed)
        Me.pnlCitation.Controls.Add(Me.lblActualSpeed)
        Me.pnlCitation.Controls.Add(Me.PictureBox3)
        Me.pnlCitation.Controls.Add(Me.Label21)
        Me.pnlCitation.Controls.Add(Me.txtOfNode)
        Me.pnlCitation.Controls.Add(Me.lblOfNode)
        Me.pnlCitation.Controls.Add(Me.chkCompanionCitation)
        Me.pnlCitation.Controls.Add(Me.chkDirectionW)
        Me.pnlCitation.Controls.Add(Me.chkDirectionE)
        Me.pnlCitation.Controls.Add(Me.chkDirectionS)
        Me.pnlCitation.Controls.Add(Me.chkDirectionN)
        Me.pnlCitation.Controls.Add(Me.Label19)
        Me.pnlCitation.Controls.Add(Me.txtDistanceMiles)
        Me.pnlCitation.Controls.Add(Me.lblDistanceMiles)
        Me.pnlCitation.Controls.Add(Me.txtDistanceFeet)
        Me.pnlCitation.Controls.Add(Me.lblDistanceFeet)
        Me.pnlCitation.Controls.Add(Me.txtViolationLocation)
        Me.pnlCitation.Controls.Add(Me.lblViolationLocation)
        Me.pnlCitation.Controls.Add(Me.PictureBox2)
        Me.pnlCitation.Controls.Add(Me.Label15)
        Me.pnlCitation.Controls.Add(Me.ttbState)
        Me.pnlCitation.Controls.Add(Me.txtVehicleTagExpirationYear)
        Me.pnlCitation.Controls.Add(Me.lblVehicleState)
        Me.pnlCitation.Controls.Add(Me.lblVehicleTagExpirationYear)
        Me.pnlCitation.Controls.Add(Me.txtVehicleTrailerTagNumber)
        Me.pnlCitation.Controls.Add(Me.lblVehicleTrailerTagNumber)
        Me.pnlCitation.Controls.Add(Me.chkHazardousMaterials)
        Me.pnlCitation.Controls.Add(Me.txtVehicleTagNumber)
        Me.pnlCitation.Controls.Add(Me.lblVehicleTagNumber)
        Me.pnlCitation.Controls.Add(Me.txtVehicleYear)
        Me.pnlCitation.Controls.Add(Me.chkCommercialVehicle)
        Me.pnlCitation.Controls.Add(Me.lblVehicleColor)
        Me.pnlCitation.Controls.Add(Me.lblVehicleStyle)
        Me.pnlCitation.Controls.Add(Me.lblVehicleMake)
        Me.pnlCitation.Controls.Add(Me.PictureBox1)
        Me.pnlCitation.Controls.Add(Me.Label29)
        Me.pnlCitation.Controls.Add(Me.lblVehicleYear)
        Me.pnlCitation.Controls.Add(Me.lblJurisdictionID)
        Me.pnlCitation.Controls.Add(Me.ttbJurisdiction)
        Me.pnlCitation.Controls.Add(Me.lblAgencyID)
        Me.pnlCitation.Controls.Add(Me.lblViolationDate)
        Me.pnlCitation.Controls.Add(Me.dtpViolationDate)
        Me.pnlCitation.Controls.Add(Me.ttbAgency)
        Me.pnlCitation.Controls.Add(Me.txtCheckDigit)
        Me.pnlCitation.Controls.Add(Me.lblCheckDigit)
        Me.pnlCitation.Controls.Add(Me.lblCitationNumber)
        Me.pnlCitation.Controls.Add(Me.txtCitationNumber)
        Me.pnlCitation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCitation.Location = New System.Drawing.Point(3, 21)
        Me.pnlCitation.Name = "pnlCitation"
        Me.pnlCitation.Padding = New System.Windows.Forms.Padding(0, 5, 5, 0)
        Me.pnlCitation.Size = New System.Drawing.Size(387, 813)
        Me.pnlCitation.TabIndex = 0
        Me.pnlCitation.TabStop = True
        '
        'chkInfractionCourtRequired
        '
        Me.chkInfractionCourtRequired.AutoSize = True
        Me.chkInfractionCourtRequired.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInfractionCourtRequired.Location = New System.Drawing.Point(8, 552)
        Me.chkInfractionCourtRequired.Name = "chkInfractionCourtRequired"
        Me.chkInfractionCourtRequired.Size = New System.Drawing.Size(205, 17)
        Me.chkInfractionCourtRequired.TabIndex = 48
        Me.chkInfractionCourtRequired.Text = "Infraction Court Appearance Required"
        Me.chkInfractionCourtRequired.UseVisualStyleBackColor = True
        '
        'lblSpeedMeasuringDevice
        '
        Me.lblSpeedMeasuringDevice.AutoSize = True
        Me.lblSpeedMeasuringDevice.Location = New System.Drawing.Point(5, 324)
        Me.lblSpeedMeasuringDevice.Name = "lblSpeedMeasuringDevice"
        Me.lblSpeedMeasuringDevice.Size = New System.Drawing.Size(142, 13)
        Me.lblSpeedMeasuringDevice.TabIndex = 154
        Me.lblSpeedMeasuringDevice.Tag = "tblCitation.DUITemporaryPermitNotEligibleReason"
        Me.lblSpeedMeasuringDevice.Text = "Speed Measurement Device"
        '
        'txtSpeedMeasurementDevice
        '
        Me.txtSpeedMeasurementDevice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSpeedMeasurementDevice.Location = New System.Drawing.Point(153, 321)
        Me.txtSpeedMeasurementDevice.Name = "txtSpeedMeasurementDevice"
        Me.txtSpeedMeasurementDevice.Size = New System.Drawing.Size(222, 20)
        Me.txtSpeedMeasurementDevice.TabIndex = 30
        Me.txtSpeedMeasurementDevice.Tag = "tblCitation.SpeedMeasuringDevice"
        '
        'chkCriminalCourtRequired
        '
        Me.chkCriminalCourtRequired.AutoSize = True
        Me.chkCriminalCourtRequired.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCriminalCourtRequired.Location = New System.Drawing.Point(8, 529)
        Me.chkCriminalCourtRequired.Name = "chkCriminalCourtRequired"
        Me.chkCriminalCourtRequired.Size = New System.Drawing.Size(197, 17)
        Me.chkCriminalCourtRequired.TabIndex = 47
        Me.chkCriminalCourtRequired.Text = "Criminal Court Appearance Required"
        Me.chkCriminalCourtRequired.UseVisualStyleBackColor = True
        '
        'lblOfficer2BadgeNumber
        '
        Me.lblOfficer2BadgeNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficer2BadgeNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficer2BadgeNumber.ForeColor = System.Drawing.Color.Black
        Me.lblOfficer2BadgeNumber.Location = New System.Drawing.Point(0, 759)
        Me.lblOfficer2BadgeNumber.Name = "lblOfficer2BadgeNumber"
        Me.lblOfficer2BadgeNumber.Size = New System.Drawing.Size(37, 18)
        Me.lblOfficer2BadgeNumber.TabIndex = 150
        '
        'lblOfficer2Name
        '
        Me.lblOfficer2Name.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficer2Name.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficer2Name.ForeColor = System.Drawing.Color.Black
        Me.lblOfficer2Name.Location = New System.Drawing.Point(43, 759)
        Me.lblOfficer2Name.Name = "lblOfficer2Name"
        Me.lblOfficer2Name.Size = New System.Drawing.Size(161, 42)
        Me.lblOfficer2Name.TabIndex = 149
        '
        'txtOfficer2Information
        '
        Me.txtOfficer2Information.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOfficer2Information.Location = New System.Drawing.Point(239, 736)
        Me.txtOfficer2Information.Name = "txtOfficer2Information"
        Me.txtOfficer2Information.Size = New System.Drawing.Size(133, 20)
        Me.txtOfficer2Information.TabIndex = 59
        Me.txtOfficer2Information.Tag = "tblCitation.Officer2Information"
        '
        'lblOfficer2Information
        '
        Me.lblOfficer2Information.AutoSize = True
        Me.lblOfficer2Information.Location = New System.Drawing.Point(200, 739)
        Me.lblOfficer2Information.Name = "lblOfficer2Information"
        Me.lblOfficer2Information.Size = New System.Drawing.Size(33, 13)
        Me.lblOfficer2Information.TabIndex = 148
        Me.lblOfficer2Information.Tag = "tblCitation.OfficerInformation"
        Me.lblOfficer2Information.Text = "Other"
        '
        'lblOfficer2ID
        '
        Me.lblOfficer2ID.AutoSize = True
        Me.lblOfficer2ID.Location = New System.Drawing.Point(2, 739)
        Me.lblOfficer2ID.Name = "lblOfficer2ID"
        Me.lblOfficer2ID.Size = New System.Drawing.Size(47, 13)
        Me.lblOfficer2ID.TabIndex = 147
        Me.lblOfficer2ID.Tag = "tblCitation.OfficerID"
        Me.lblOfficer2ID.Text = "Officer 2"
        '
        'ttbOfficer2
        '
        Me.ttbOfficer2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ttbOfficer2.FilterLookupWindow = False
        Me.ttbOfficer2.Location = New System.Drawing.Point(49, 736)
        Me.ttbOfficer2.LookupFieldDefault = Nothing
        Me.ttbOfficer2.Name = "ttbOfficer2"
        Me.ttbOfficer2.FENRIZADisplayClassObject = Nothing
        Me.ttbOfficer2.FENRIZAFilter.Field = Nothing
        Me.ttbOfficer2.FENRIZAFilter.Value = Nothing
        Me.ttbOfficer2.FENRIZAForceUpperCase = True
        Me.ttbOfficer2.FENRIZALookupValueField = ""
        Me.ttbOfficer2.FENRIZASelectedObject = Nothing
        Me.ttbOfficer2.FENRIZAValueFieldName = Nothing
        Me.ttbOfficer2.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbOfficer2.Size = New System.Drawing.Size(122, 20)
        Me.ttbOfficer2.TabIndex = 58
        Me.ttbOfficer2.Tag = "tblCitation.Officer2ID"
        Me.ttbOfficer2.Value = ""
        '
        'chkSchoolZone
        '
        Me.chkSchoolZone.AutoSize = True
        Me.chkSchoolZone.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSchoolZone.Location = New System.Drawing.Point(289, 506)
        Me.chkSchoolZone.Name = "chkSchoolZone"
        Me.chkSchoolZone.Size = New System.Drawing.Size(87, 17)
        Me.chkSchoolZone.TabIndex = 46
        Me.chkSchoolZone.Text = "School Zone"
        Me.chkSchoolZone.UseVisualStyleBackColor = True
        '
        'chkConstructionZone
        '
        Me.chkConstructionZone.AutoSize = True
        Me.chkConstructionZone.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkConstructionZone.Location = New System.Drawing.Point(195, 506)
        Me.chkConstructionZone.Name = "chkConstructionZone"
        Me.chkConstructionZone.Size = New System.Drawing.Size(87, 17)
        Me.chkConstructionZone.TabIndex = 45
        Me.chkConstructionZone.Text = "Constr. Zone"
        Me.chkConstructionZone.UseVisualStyleBackColor = True
        '
        'lblOfficerBadgeNumber
        '
        Me.lblOfficerBadgeNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficerBadgeNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficerBadgeNumber.ForeColor = System.Drawing.Color.Black
        Me.lblOfficerBadgeNumber.Location = New System.Drawing.Point(0, 691)
        Me.lblOfficerBadgeNumber.Name = "lblOfficerBadgeNumber"
        Me.lblOfficerBadgeNumber.Size = New System.Drawing.Size(37, 18)
        Me.lblOfficerBadgeNumber.TabIndex = 141
        '
        'chkOfficerDeliveryVerification
        '
        Me.chkOfficerDeliveryVerification.AutoSize = True
        Me.chkOfficerDeliveryVerification.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOfficerDeliveryVerification.Location = New System.Drawing.Point(218, 774)
        Me.chkOfficerDeliveryVerification.Name = "chkOfficerDeliveryVerification"
        Me.chkOfficerDeliveryVerification.Size = New System.Drawing.Size(153, 17)
        Me.chkOfficerDeliveryVerification.TabIndex = 60
        Me.chkOfficerDeliveryVerification.Tag = "tblCitation.OfficerDeliveryVerification"
        Me.chkOfficerDeliveryVerification.Text = "Officer Delivery Verification"
        Me.chkOfficerDeliveryVerification.UseVisualStyleBackColor = True
        '
        'chkDLSeized
        '
        Me.chkDLSeized.AutoSize = True
        Me.chkDLSeized.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDLSeized.Location = New System.Drawing.Point(108, 506)
        Me.chkDLSeized.Name = "chkDLSeized"
        Me.chkDLSeized.Size = New System.Drawing.Size(75, 17)
        Me.chkDLSeized.TabIndex = 44
        Me.chkDLSeized.Tag = "tblCitation.DLSeized"
        Me.chkDLSeized.Text = "DL Seized"
        Me.chkDLSeized.UseVisualStyleBackColor = True
        '
        'chkOfficerReExam
        '
        Me.chkOfficerReExam.AutoSize = True
        Me.chkOfficerReExam.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOfficerReExam.Location = New System.Drawing.Point(12, 506)
        Me.chkOfficerReExam.Name = "chkOfficerReExam"
        Me.chkOfficerReExam.Size = New System.Drawing.Size(86, 17)
        Me.chkOfficerReExam.TabIndex = 43
        Me.chkOfficerReExam.Tag = "tblCitation.OfficerReExam"
        Me.chkOfficerReExam.Text = "Off Re-Exam"
        Me.chkOfficerReExam.UseVisualStyleBackColor = True
        '
        'chkSixteenPassengerVehicle
        '
        Me.chkSixteenPassengerVehicle.AutoSize = True
        Me.chkSixteenPassengerVehicle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSixteenPassengerVehicle.Location = New System.Drawing.Point(246, 101)
        Me.chkSixteenPassengerVehicle.Name = "chkSixteenPassengerVehicle"
        Me.chkSixteenPassengerVehicle.Size = New System.Drawing.Size(129, 17)
        Me.chkSixteenPassengerVehicle.TabIndex = 11
        Me.chkSixteenPassengerVehicle.Tag = "tblCitation.SixteenPassengerVehicle"
        Me.chkSixteenPassengerVehicle.Text = "16 Passenger Vehicle"
        Me.chkSixteenPassengerVehicle.UseVisualStyleBackColor = True
        '
        'chkMotorcycle
        '
        Me.chkMotorcycle.AutoSize = True
        Me.chkMotorcycle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMotorcycle.Location = New System.Drawing.Point(165, 101)
        Me.chkMotorcycle.Name = "chkMotorcycle"
        Me.chkMotorcycle.Size = New System.Drawing.Size(78, 17)
        Me.chkMotorcycle.TabIndex = 10
        Me.chkMotorcycle.Tag = "tblCitation.Motorcycle"
        Me.chkMotorcycle.Text = "Motorcycle"
        Me.chkMotorcycle.UseVisualStyleBackColor = True
        '
        'ittbVehicleColor
        '
        Me.ittbVehicleColor.FilterLookupWindow = False
        Me.ittbVehicleColor.Location = New System.Drawing.Point(49, 142)
        Me.ittbVehicleColor.LookupFieldDefault = Nothing
        Me.ittbVehicleColor.Name = "ittbVehicleColor"
        Me.ittbVehicleColor.FENRIZADisplayClassObject = Nothing
        Me.ittbVehicleColor.FENRIZAFilter.Field = "LookupGroup"
        Me.ittbVehicleColor.FENRIZAFilter.Value = "CitationColor"
        Me.ittbVehicleColor.FENRIZAForceUpperCase = True
        Me.ittbVehicleColor.FENRIZALookupRequired = False
        Me.ittbVehicleColor.FENRIZALookupValueField = ""
        Me.ittbVehicleColor.FENRIZASelectedObject = Nothing
        Me.ittbVehicleColor.FENRIZAShowLookupButton = False
        Me.ittbVehicleColor.FENRIZAValueFieldName = Nothing
        Me.ittbVehicleColor.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ittbVehicleColor.Size = New System.Drawing.Size(76, 20)
        Me.ittbVehicleColor.TabIndex = 15
        Me.ittbVehicleColor.Tag = "tblCitation.VehicleColor"
        Me.ittbVehicleColor.Value = ""
        '
        'ittbVehicleMake
        '
        Me.ittbVehicleMake.FilterLookupWindow = False
        Me.ittbVehicleMake.Location = New System.Drawing.Point(129, 120)
        Me.ittbVehicleMake.LookupFieldDefault = Nothing
        Me.ittbVehicleMake.Name = "ittbVehicleMake"
        Me.ittbVehicleMake.FENRIZADisplayClassObject = Nothing
        Me.ittbVehicleMake.FENRIZAFilter.Field = "LookupGroup"
        Me.ittbVehicleMake.FENRIZAFilter.Value = "CitationMake"
        Me.ittbVehicleMake.FENRIZAForceUpperCase = True
        Me.ittbVehicleMake.FENRIZALookupRequired = False
        Me.ittbVehicleMake.FENRIZALookupValueField = ""
        Me.ittbVehicleMake.FENRIZASelectedObject = Nothing
        Me.ittbVehicleMake.FENRIZAShowLookupButton = False
        Me.ittbVehicleMake.FENRIZAValueFieldName = Nothing
        Me.ittbVehicleMake.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ittbVehicleMake.Size = New System.Drawing.Size(81, 20)
        Me.ittbVehicleMake.TabIndex = 13
        Me.ittbVehicleMake.Tag = "tblCitation.VehicleMake"
        Me.ittbVehicleMake.Value = ""
        '
        'ittbVehicleStyle
        '
        Me.ittbVehicleStyle.FilterLookupWindow = False
        Me.ittbVehicleStyle.Location = New System.Drawing.Point(289, 120)
        Me.ittbVehicleStyle.LookupFieldDefault = Nothing
        Me.ittbVehicleStyle.Name = "ittbVehicleStyle"
        Me.ittbVehicleStyle.FENRIZADisplayClassObject = Nothing
        Me.ittbVehicleStyle.FENRIZAFilter.Field = "LookupGroup"
        Me.ittbVehicleStyle.FENRIZAFilter.Value = "CitationModel"
        Me.ittbVehicleStyle.FENRIZAForceUpperCase = True
        Me.ittbVehicleStyle.FENRIZALookupRequired = False
        Me.ittbVehicleStyle.FENRIZALookupValueField = ""
        Me.ittbVehicleStyle.FENRIZASelectedObject = Nothing
        Me.ittbVehicleStyle.FENRIZAShowLookupButton = False
        Me.ittbVehicleStyle.FENRIZAValueFieldName = Nothing
        Me.ittbVehicleStyle.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ittbVehicleStyle.Size = New System.Drawing.Size(86, 20)
        Me.ittbVehicleStyle.TabIndex = 14
        Me.ittbVehicleStyle.Tag = "tblCitation.VehicleStyle"
        Me.ittbVehicleStyle.Value = ""
        '
        'luMethodOfArrest
        '
        Me.luMethodOfArrest.AllowedLookupCodes = ""
        Me.luMethodOfArrest.DisplayMemberMode = Court.CourtControls.LookupComboBox.eDisplayMemberMode.LookupDescrOnly
        Me.luMethodOfArrest.DisplayStatusMode = Court.CourtControls.LookupComboBox.eDisplayStatusMode.Show_Non
        Me.luMethodOfArrest.FormattingEnabled = True
        Me.luMethodOfArrest.InGrid = False
        Me.luMethodOfArrest.Location = New System.Drawing.Point(119, 455)
        Me.luMethodOfArrest.LookupGroup = "MethodOfArrest"
        Me.luMethodOfArrest.MaxWidth = 256
        Me.luMethodOfArrest.Name = "luMethodOfArrest"
        Me.luMethodOfArrest.ReadOnly = False
        Me.luMethodOfArrest.SelectedCode = ""
        Me.luMethodOfArrest.SelectedItem = Nothing
        Me.luMethodOfArrest.SelectedValue = ""
        Me.luMethodOfArrest.Size = New System.Drawing.Size(256, 21)
        Me.luMethodOfArrest.TabAfterSelection = False
        Me.luMethodOfArrest.TabIndex = 41
        Me.luMethodOfArrest.Tag = "tblCitation.MethodOfArrest"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 458)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "Method of Arrest"
        '
        'txtDLNumber
        '
        Me.txtDLNumber.Location = New System.Drawing.Point(242, 68)
        Me.txtDLNumber.Name = "txtDLNumber"
        Me.txtDLNumber.ReadOnly = True
        Me.txtDLNumber.Size = New System.Drawing.Size(128, 20)
        Me.txtDLNumber.TabIndex = 7
        Me.txtDLNumber.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(210, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "DL#"
        '
        'txtAdditionalAlcoholLevel
        '
        Me.txtAdditionalAlcoholLevel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAdditionalAlcoholLevel.Location = New System.Drawing.Point(338, 389)
        Me.txtAdditionalAlcoholLevel.MaxLength = 4
        Me.txtAdditionalAlcoholLevel.Name = "txtAdditionalAlcoholLevel"
        Me.txtAdditionalAlcoholLevel.Size = New System.Drawing.Size(37, 20)
        Me.txtAdditionalAlcoholLevel.TabIndex = 36
        Me.txtAdditionalAlcoholLevel.Tag = "tblCitation.AdditionalAlcoholLevel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(272, 393)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 137
        Me.Label1.Tag = "tblCitation.AdditionalAlcoholLevel"
        Me.Label1.Text = "Addl Alc Lvl"
        '
        'lblOfficerName
        '
        Me.lblOfficerName.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficerName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficerName.ForeColor = System.Drawing.Color.Black
        Me.lblOfficerName.Location = New System.Drawing.Point(43, 691)
        Me.lblOfficerName.Name = "lblOfficerName"
        Me.lblOfficerName.Size = New System.Drawing.Size(161, 42)
        Me.lblOfficerName.TabIndex = 136
        '
        'txtViolationTime
        '
        Me.txtViolationTime.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtViolationTime.Location = New System.Drawing.Point(242, 24)
        Me.txtViolationTime.MaxLength = 10
        Me.txtViolationTime.Name = "txtViolationTime"
        Me.txtViolationTime.Size = New System.Drawing.Size(84, 20)
        Me.txtViolationTime.TabIndex = 4
        Me.txtViolationTime.Tag = "tblCitation.ViolationTime"
        Me.txtViolationTime.Text = "HH:MM AM/PM"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(169, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 13)
        Me.Label22.TabIndex = 135
        Me.Label22.Tag = "tblCitation.ViolationTime"
        Me.Label22.Text = "Violation Time"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 302)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "Unlawful Speed"
        '
        'lblDUITemporaryPermitNotEligibleReason
        '
        Me.lblDUITemporaryPermitNotEligibleReason.AutoSize = True
        Me.lblDUITemporaryPermitNotEligibleReason.Location = New System.Drawing.Point(139, 436)
        Me.lblDUITemporaryPermitNotEligibleReason.Name = "lblDUITemporaryPermitNotEligibleReason"
        Me.lblDUITemporaryPermitNotEligibleReason.Size = New System.Drawing.Size(44, 13)
        Me.lblDUITemporaryPermitNotEligibleReason.TabIndex = 133
        Me.lblDUITemporaryPermitNotEligibleReason.Tag = "tblCitation.DUITemporaryPermitNotEligibleReason"
        Me.lblDUITemporaryPermitNotEligibleReason.Text = "Reason"
        '
        'txtDUITemporaryPermitNotEligibleReason
        '
        Me.txtDUITemporaryPermitNotEligibleReason.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDUITemporaryPermitNotEligibleReason.Location = New System.Drawing.Point(187, 433)
        Me.txtDUITemporaryPermitNotEligibleReason.Name = "txtDUITemporaryPermitNotEligibleReason"
        Me.txtDUITemporaryPermitNotEligibleReason.Size = New System.Drawing.Size(188, 20)
        Me.txtDUITemporaryPermitNotEligibleReason.TabIndex = 40
        Me.txtDUITemporaryPermitNotEligibleReason.Tag = "tblCitation.DUITemporaryPermitNotEligibleReason"
        '
        'chkDUITemporaryPermitEligible
        '
        Me.chkDUITemporaryPermitEligible.AutoSize = True
        Me.chkDUITemporaryPermitEligible.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDUITemporaryPermitEligible.Location = New System.Drawing.Point(28, 435)
        Me.chkDUITemporaryPermitEligible.Name = "chkDUITemporaryPermitEligible"
        Me.chkDUITemporaryPermitEligible.Size = New System.Drawing.Size(106, 17)
        Me.chkDUITemporaryPermitEligible.TabIndex = 39
        Me.chkDUITemporaryPermitEligible.Tag = "tblCitation.DUITemporaryPermitEligible"
        Me.chkDUITemporaryPermitEligible.Text = "Eligible for Permit"
        Me.chkDUITemporaryPermitEligible.UseVisualStyleBackColor = True
        '
        'lblDUILicenseNotSurrenderedReason
        '
        Me.lblDUILicenseNotSurrenderedReason.AutoSize = True
        Me.lblDUILicenseNotSurrenderedReason.Location = New System.Drawing.Point(138, 412)
        Me.lblDUILicenseNotSurrenderedReason.Name = "lblDUILicenseNotSurrenderedReason"
        Me.lblDUILicenseNotSurrenderedReason.Size = New System.Drawing.Size(44, 13)
        Me.lblDUILicenseNotSurrenderedReason.TabIndex = 130
        Me.lblDUILicenseNotSurrenderedReason.Tag = "tblCitation.DUILicenseNotSurrenderedReason"
        Me.lblDUILicenseNotSurrenderedReason.Text = "Reason"
        '
        'txtDUILicenseNotSurrenderedReason
        '
        Me.txtDUILicenseNotSurrenderedReason.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDUILicenseNotSurrenderedReason.Location = New System.Drawing.Point(187, 411)
        Me.txtDUILicenseNotSurrenderedReason.Name = "txtDUILicenseNotSurrenderedReason"
        Me.txtDUILicenseNotSurrenderedReason.Size = New System.Drawing.Size(188, 20)
        Me.txtDUILicenseNotSurrenderedReason.TabIndex = 38
        Me.txtDUILicenseNotSurrenderedReason.Tag = "tblCitation.DUILicenseNotSurrenderedReason"
        '
        'chkDUILicenseSurrendered
        '
        Me.chkDUILicenseSurrendered.AutoSize = True
        Me.chkDUILicenseSurrendered.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDUILicenseSurrendered.Location = New System.Drawing.Point(6, 411)
        Me.chkDUILicenseSurrendered.Name = "chkDUILicenseSurrendered"
        Me.chkDUILicenseSurrendered.Size = New System.Drawing.Size(124, 17)
        Me.chkDUILicenseSurrendered.TabIndex = 37
        Me.chkDUILicenseSurrendered.Tag = "tblCitation.DUILicenseSurrendered"
        Me.chkDUILicenseSurrendered.Text = "License Surrendered"
        Me.chkDUILicenseSurrendered.UseVisualStyleBackColor = True
        '
        'chkDUIRefused
        '
        Me.chkDUIRefused.AutoSize = True
        Me.chkDUIRefused.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDUIRefused.Location = New System.Drawing.Point(178, 391)
        Me.chkDUIRefused.Name = "chkDUIRefused"
        Me.chkDUIRefused.Size = New System.Drawing.Size(88, 17)
        Me.chkDUIRefused.TabIndex = 35
        Me.chkDUIRefused.Tag = "tblCitation.DUIRefused"
        Me.chkDUIRefused.Text = "DUI Refused"
        Me.chkDUIRefused.UseVisualStyleBackColor = True
        '
        'txtOfficerInformation
        '
        Me.txtOfficerInformation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOfficerInformation.Location = New System.Drawing.Point(239, 668)
        Me.txtOfficerInformation.Name = "txtOfficerInformation"
        Me.txtOfficerInformation.Size = New System.Drawing.Size(133, 20)
        Me.txtOfficerInformation.TabIndex = 57
        Me.txtOfficerInformation.Tag = "tblCitation.OfficerInformation"
        '
        'lblOfficerInformation
        '
        Me.lblOfficerInformation.AutoSize = True
        Me.lblOfficerInformation.Location = New System.Drawing.Point(200, 671)
        Me.lblOfficerInformation.Name = "lblOfficerInformation"
        Me.lblOfficerInformation.Size = New System.Drawing.Size(33, 13)
        Me.lblOfficerInformation.TabIndex = 125
        Me.lblOfficerInformation.Tag = "tblCitation.OfficerInformation"
        Me.lblOfficerInformation.Text = "Other"
        '
        'lblOfficerID
        '
        Me.lblOfficerID.AutoSize = True
        Me.lblOfficerID.Location = New System.Drawing.Point(2, 671)
        Me.lblOfficerID.Name = "lblOfficerID"
        Me.lblOfficerID.Size = New System.Drawing.Size(47, 13)
        Me.lblOfficerID.TabIndex = 124
        Me.lblOfficerID.Tag = "tblCitation.OfficerID"
        Me.lblOfficerID.Text = "Officer 1"
        '
        'ttbOfficer
        '
        Me.ttbOfficer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ttbOfficer.FilterLookupWindow = False
        Me.ttbOfficer.Location = New System.Drawing.Point(49, 668)
        Me.ttbOfficer.LookupFieldDefault = Nothing
        Me.ttbOfficer.Name = "ttbOfficer"
        Me.ttbOfficer.FENRIZADisplayClassObject = Nothing
        Me.ttbOfficer.FENRIZAFilter.Field = Nothing
        Me.ttbOfficer.FENRIZAFilter.Value = Nothing
        Me.ttbOfficer.FENRIZAForceUpperCase = True
        Me.ttbOfficer.FENRIZALookupValueField = ""
        Me.ttbOfficer.FENRIZASelectedObject = Nothing
        Me.ttbOfficer.FENRIZAValueFieldName = Nothing
        Me.ttbOfficer.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbOfficer.Size = New System.Drawing.Size(122, 20)
        Me.ttbOfficer.TabIndex = 56
        Me.ttbOfficer.Tag = "tblCitation.OfficerID"
        Me.ttbOfficer.Value = ""
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = My.Resources.Resources.blue_line
        Me.PictureBox5.Location = New System.Drawing.Point(4, 658)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 122
        Me.PictureBox5.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(1, 642)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(115, 13)
        Me.Label32.TabIndex = 121
        Me.Label32.Text = "Officer Information"
        '
        'chkFatalInjury
        '
        Me.chkFatalInjury.AutoSize = True
        Me.chkFatalInjury.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFatalInjury.Location = New System.Drawing.Point(210, 620)
        Me.chkFatalInjury.Name = "chkFatalInjury"
        Me.chkFatalInjury.Size = New System.Drawing.Size(77, 17)
        Me.chkFatalInjury.TabIndex = 55
        Me.chkFatalInjury.Tag = "tblCitation.FatalInjury"
        Me.chkFatalInjury.Text = "Fatal Injury"
        Me.chkFatalInjury.UseVisualStyleBackColor = True
        '
        'chkSeriousInjury
        '
        Me.chkSeriousInjury.AutoSize = True
        Me.chkSeriousInjury.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSeriousInjury.Location = New System.Drawing.Point(115, 620)
        Me.chkSeriousInjury.Name = "chkSeriousInjury"
        Me.chkSeriousInjury.Size = New System.Drawing.Size(89, 17)
        Me.chkSeriousInjury.TabIndex = 54
        Me.chkSeriousInjury.Tag = "tblCitation.SeriousInjury"
        Me.chkSeriousInjury.Text = "Serious Injury"
        Me.chkSeriousInjury.UseVisualStyleBackColor = True
        '
        'chkInjury
        '
        Me.chkInjury.AutoSize = True
        Me.chkInjury.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInjury.Location = New System.Drawing.Point(6, 620)
        Me.chkInjury.Name = "chkInjury"
        Me.chkInjury.Size = New System.Drawing.Size(103, 17)
        Me.chkInjury.TabIndex = 53
        Me.chkInjury.Tag = "tblCitation.Injury"
        Me.chkInjury.Text = "Injury to Another"
        Me.chkInjury.UseVisualStyleBackColor = True
        '
        'chkPropertyDamage
        '
        Me.chkPropertyDamage.AutoSize = True
        Me.chkPropertyDamage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPropertyDamage.Location = New System.Drawing.Point(174, 597)
        Me.chkPropertyDamage.Name = "chkPropertyDamage"
        Me.chkPropertyDamage.Size = New System.Drawing.Size(108, 17)
        Me.chkPropertyDamage.TabIndex = 51
        Me.chkPropertyDamage.Tag = "tblCitation.PropertyDamage"
        Me.chkPropertyDamage.Text = "Property Damage"
        Me.chkPropertyDamage.UseVisualStyleBackColor = True
        '
        'txtPropertyDamageAmount
        '
        Me.txtPropertyDamageAmount.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPropertyDamageAmount.Location = New System.Drawing.Point(304, 597)
        Me.txtPropertyDamageAmount.MaxLength = 10
        Me.txtPropertyDamageAmount.Name = "txtPropertyDamageAmount"
        Me.txtPropertyDamageAmount.Size = New System.Drawing.Size(67, 20)
        Me.txtPropertyDamageAmount.TabIndex = 52
        Me.txtPropertyDamageAmount.Tag = "tblCitation.PropertyDamageAmount"
        '
        'lblPropertyDamageAmount
        '
        Me.lblPropertyDamageAmount.AutoSize = True
        Me.lblPropertyDamageAmount.Location = New System.Drawing.Point(288, 600)
        Me.lblPropertyDamageAmount.Name = "lblPropertyDamageAmount"
        Me.lblPropertyDamageAmount.Size = New System.Drawing.Size(13, 13)
        Me.lblPropertyDamageAmount.TabIndex = 115
        Me.lblPropertyDamageAmount.Tag = "tblCitation.PropertyDamageAmount"
        Me.lblPropertyDamageAmount.Text = "$"
        '
        'chkCrash
        '
        Me.chkCrash.AutoSize = True
        Me.chkCrash.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCrash.Location = New System.Drawing.Point(115, 597)
        Me.chkCrash.Name = "chkCrash"
        Me.chkCrash.Size = New System.Drawing.Size(53, 17)
        Me.chkCrash.TabIndex = 50
        Me.chkCrash.Tag = "tblCitation.Crash"
        Me.chkCrash.Text = "Crash"
        Me.chkCrash.UseVisualStyleBackColor = True
        '
        'chkAgressiveDriver
        '
        Me.chkAgressiveDriver.AutoSize = True
        Me.chkAgressiveDriver.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAgressiveDriver.Location = New System.Drawing.Point(6, 597)
        Me.chkAgressiveDriver.Name = "chkAgressiveDriver"
        Me.chkAgressiveDriver.Size = New System.Drawing.Size(103, 17)
        Me.chkAgressiveDriver.TabIndex = 49
        Me.chkAgressiveDriver.Tag = "tblCitation.AgressiveDriver"
        Me.chkAgressiveDriver.Text = "Agressive Driver"
        Me.chkAgressiveDriver.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.blue_line
        Me.PictureBox4.Location = New System.Drawing.Point(6, 587)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 112
        Me.PictureBox4.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(3, 572)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(83, 13)
        Me.Label30.TabIndex = 111
        Me.Label30.Text = "Crash / Other"
        '
        'txtOtherComments
        '
        Me.txtOtherComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOtherComments.Location = New System.Drawing.Point(71, 480)
        Me.txtOtherComments.Name = "txtOtherComments"
        Me.txtOtherComments.Size = New System.Drawing.Size(304, 20)
        Me.txtOtherComments.TabIndex = 42
        Me.txtOtherComments.Tag = "tblCitation.OtherComments"
        '
        'lblOtherComments
        '
        Me.lblOtherComments.AutoSize = True
        Me.lblOtherComments.Location = New System.Drawing.Point(12, 483)
        Me.lblOtherComments.Name = "lblOtherComments"
        Me.lblOtherComments.Size = New System.Drawing.Size(56, 13)
        Me.lblOtherComments.TabIndex = 109
        Me.lblOtherComments.Tag = "tblCitation.OtherComments"
        Me.lblOtherComments.Text = "Comments"
        '
        'txtAlcoholLevel
        '
        Me.txtAlcoholLevel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAlcoholLevel.Location = New System.Drawing.Point(135, 389)
        Me.txtAlcoholLevel.MaxLength = 4
        Me.txtAlcoholLevel.Name = "txtAlcoholLevel"
        Me.txtAlcoholLevel.Size = New System.Drawing.Size(37, 20)
        Me.txtAlcoholLevel.TabIndex = 34
        Me.txtAlcoholLevel.Tag = "tblCitation.AlcoholLevel"
        '
        'lblAlcoholLevel
        '
        Me.lblAlcoholLevel.AutoSize = True
        Me.lblAlcoholLevel.Location = New System.Drawing.Point(58, 393)
        Me.lblAlcoholLevel.Name = "lblAlcoholLevel"
        Me.lblAlcoholLevel.Size = New System.Drawing.Size(71, 13)
        Me.lblAlcoholLevel.TabIndex = 107
        Me.lblAlcoholLevel.Tag = "tblCitation.AlcoholLevel"
        Me.lblAlcoholLevel.Text = "Alcohol Level"
        '
        'chkViolationDUI
        '
        Me.chkViolationDUI.AutoSize = True
        Me.chkViolationDUI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkViolationDUI.Location = New System.Drawing.Point(7, 391)
        Me.chkViolationDUI.Name = "chkViolationDUI"
        Me.chkViolationDUI.Size = New System.Drawing.Size(45, 17)
        Me.chkViolationDUI.TabIndex = 33
        Me.chkViolationDUI.Tag = "tblCitation.ViolationDUI"
        Me.chkViolationDUI.Text = "DUI"
        Me.chkViolationDUI.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 369)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 13)
        Me.Label26.TabIndex = 105
        Me.Label26.Tag = "tblCitation.Violation"
        Me.Label26.Text = "Violation"
        '
        'luViolation
        '
        Me.luViolation.AllowedLookupCodes = ""
        Me.luViolation.DisplayMemberMode = Court.CourtControls.LookupComboBox.eDisplayMemberMode.LookupDescrOnly
        Me.luViolation.DisplayStatusMode = Court.CourtControls.LookupComboBox.eDisplayStatusMode.Show_Non
        Me.luViolation.FormattingEnabled = True
        Me.luViolation.InGrid = False
        Me.luViolation.Location = New System.Drawing.Point(71, 366)
        Me.luViolation.LookupGroup = "TrafficViolation"
        Me.luViolation.MaxWidth = 304
        Me.luViolation.Name = "luViolation"
        Me.luViolation.ReadOnly = False
        Me.luViolation.SelectedCode = ""
        Me.luViolation.SelectedItem = Nothing
        Me.luViolation.SelectedValue = ""
        Me.luViolation.Size = New System.Drawing.Size(304, 21)
        Me.luViolation.TabAfterSelection = False
        Me.luViolation.TabIndex = 32
        Me.luViolation.Tag = "tblCitation.Violation"
        '
        'txtRoadType
        '
        Me.txtRoadType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRoadType.Location = New System.Drawing.Point(71, 344)
        Me.txtRoadType.Name = "txtRoadType"
        Me.txtRoadType.Size = New System.Drawing.Size(304, 20)
        Me.txtRoadType.TabIndex = 31
        Me.txtRoadType.Tag = "tblCitation.RoadType"
        '
        'lblRoadType
        '
        Me.lblRoadType.AutoSize = True
        Me.lblRoadType.Location = New System.Drawing.Point(5, 347)
        Me.lblRoadType.Name = "lblRoadType"
        Me.lblRoadType.Size = New System.Drawing.Size(60, 13)
        Me.lblRoadType.TabIndex = 102
        Me.lblRoadType.Tag = "tblCitation.RoadType"
        Me.lblRoadType.Text = "Road Type"
        '
        'txtPostedSpeed
        '
        Me.txtPostedSpeed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPostedSpeed.Location = New System.Drawing.Point(229, 299)
        Me.txtPostedSpeed.MaxLength = 4
        Me.txtPostedSpeed.Name = "txtPostedSpeed"
        Me.txtPostedSpeed.Size = New System.Drawing.Size(37, 20)
        Me.txtPostedSpeed.TabIndex = 29
        Me.txtPostedSpeed.Tag = "tblCitation.PostedSpeed"
        '
        'lblPostedSpeed
        '
        Me.lblPostedSpeed.AutoSize = True
        Me.lblPostedSpeed.Location = New System.Drawing.Point(183, 302)
        Me.lblPostedSpeed.Name = "lblPostedSpeed"
        Me.lblPostedSpeed.Size = New System.Drawing.Size(40, 13)
        Me.lblPostedSpeed.TabIndex = 100
        Me.lblPostedSpeed.Text = "Posted"
        '
        'txtActualSpeed
        '
        Me.txtActualSpeed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtActualSpeed.Location = New System.Drawing.Point(138, 299)
        Me.txtActualSpeed.MaxLength = 4
        Me.txtActualSpeed.Name = "txtActualSpeed"
        Me.txtActualSpeed.Size = New System.Drawing.Size(37, 20)
        Me.txtActualSpeed.TabIndex = 28
        Me.txtActualSpeed.Tag = "tblCitation.ActualSpeed"
        '
        'lblActualSpeed
        '
        Me.lblActualSpeed.AutoSize = True
        Me.lblActualSpeed.Location = New System.Drawing.Point(95, 302)
        Me.lblActualSpeed.Name = "lblActualSpeed"
        Me.lblActualSpeed.Size = New System.Drawing.Size(37, 13)
        Me.lblActualSpeed.TabIndex = 98
        Me.lblActualSpeed.Text = "Actual"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.blue_line
        Me.PictureBox3.Location = New System.Drawing.Point(7, 292)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 93
        Me.PictureBox3.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(4, 277)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 92
        Me.Label21.Text = "Offense"
        '
        'txtOfNode
        '
        Me.txtOfNode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOfNode.Location = New System.Drawing.Point(277, 253)
        Me.txtOfNode.MaxLength = 4
        Me.txtOfNode.Name = "txtOfNode"
        Me.txtOfNode.Size = New System.Drawing.Size(37, 20)
        Me.txtOfNode.TabIndex = 27
        Me.txtOfNode.Tag = "tblCitation.OfNode"
        '
        'lblOfNode
        '
        Me.lblOfNode.AutoSize = True
        Me.lblOfNode.Location = New System.Drawing.Point(224, 257)
        Me.lblOfNode.Name = "lblOfNode"
        Me.lblOfNode.Size = New System.Drawing.Size(47, 13)
        Me.lblOfNode.TabIndex = 90
        Me.lblOfNode.Tag = "tblCitation.OfNode"
        Me.lblOfNode.Text = "Of Node"
        '
        'chkCompanionCitation
        '
        Me.chkCompanionCitation.AutoSize = True
        Me.chkCompanionCitation.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompanionCitation.Location = New System.Drawing.Point(295, 5)
        Me.chkCompanionCitation.Name = "chkCompanionCitation"
        Me.chkCompanionCitation.Size = New System.Drawing.Size(79, 17)
        Me.chkCompanionCitation.TabIndex = 2
        Me.chkCompanionCitation.Tag = "tblCitation.CompanionCitation"
        Me.chkCompanionCitation.Text = "Companion"
        Me.chkCompanionCitation.UseVisualStyleBackColor = True
        '
        'chkDirectionW
        '
        Me.chkDirectionW.AutoSize = True
        Me.chkDirectionW.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDirectionW.Location = New System.Drawing.Point(181, 256)
        Me.chkDirectionW.Name = "chkDirectionW"
        Me.chkDirectionW.Size = New System.Drawing.Size(37, 17)
        Me.chkDirectionW.TabIndex = 26
        Me.chkDirectionW.Tag = "tblCitation.DirectionW"
        Me.chkDirectionW.Text = "W"
        Me.chkDirectionW.UseVisualStyleBackColor = True
        '
        'chkDirectionE
        '
        Me.chkDirectionE.AutoSize = True
        Me.chkDirectionE.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDirectionE.Location = New System.Drawing.Point(141, 256)
        Me.chkDirectionE.Name = "chkDirectionE"
        Me.chkDirectionE.Size = New System.Drawing.Size(33, 17)
        Me.chkDirectionE.TabIndex = 25
        Me.chkDirectionE.Tag = "tblCitation.DirectionE"
        Me.chkDirectionE.Text = "E"
        Me.chkDirectionE.UseVisualStyleBackColor = True
        '
        'chkDirectionS
        '
        Me.chkDirectionS.AutoSize = True
        Me.chkDirectionS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDirectionS.Location = New System.Drawing.Point(101, 256)
        Me.chkDirectionS.Name = "chkDirectionS"
        Me.chkDirectionS.Size = New System.Drawing.Size(33, 17)
        Me.chkDirectionS.TabIndex = 24
        Me.chkDirectionS.Tag = "tblCitation.DirectionS"
        Me.chkDirectionS.Text = "S"
        Me.chkDirectionS.UseVisualStyleBackColor = True
        '
        'chkDirectionN
        '
        Me.chkDirectionN.AutoSize = True
        Me.chkDirectionN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDirectionN.Location = New System.Drawing.Point(61, 256)
        Me.chkDirectionN.Name = "chkDirectionN"
        Me.chkDirectionN.Size = New System.Drawing.Size(34, 17)
        Me.chkDirectionN.TabIndex = 23
        Me.chkDirectionN.Tag = "tblCitation.DirectionN"
        Me.chkDirectionN.Text = "N"
        Me.chkDirectionN.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 257)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "Direction"
        '
        'txtDistanceMiles
        '
        Me.txtDistanceMiles.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDistanceMiles.Location = New System.Drawing.Point(141, 233)
        Me.txtDistanceMiles.MaxLength = 4
        Me.txtDistanceMiles.Name = "txtDistanceMiles"
        Me.txtDistanceMiles.Size = New System.Drawing.Size(37, 20)
        Me.txtDistanceMiles.TabIndex = 22
        Me.txtDistanceMiles.Tag = "tblCitation.DistanceMiles"
        '
        'lblDistanceMiles
        '
        Me.lblDistanceMiles.AutoSize = True
        Me.lblDistanceMiles.Location = New System.Drawing.Point(104, 236)
        Me.lblDistanceMiles.Name = "lblDistanceMiles"
        Me.lblDistanceMiles.Size = New System.Drawing.Size(31, 13)
        Me.lblDistanceMiles.TabIndex = 82
        Me.lblDistanceMiles.Tag = "tblCitation.DistanceMiles"
        Me.lblDistanceMiles.Text = "Miles"
        '
        'txtDistanceFeet
        '
        Me.txtDistanceFeet.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDistanceFeet.Location = New System.Drawing.Point(61, 233)
        Me.txtDistanceFeet.MaxLength = 4
        Me.txtDistanceFeet.Name = "txtDistanceFeet"
        Me.txtDistanceFeet.Size = New System.Drawing.Size(37, 20)
        Me.txtDistanceFeet.TabIndex = 21
        Me.txtDistanceFeet.Tag = "tblCitation.DistanceFeet"
        '
        'lblDistanceFeet
        '
        Me.lblDistanceFeet.AutoSize = True
        Me.lblDistanceFeet.Location = New System.Drawing.Point(27, 236)
        Me.lblDistanceFeet.Name = "lblDistanceFeet"
        Me.lblDistanceFeet.Size = New System.Drawing.Size(28, 13)
        Me.lblDistanceFeet.TabIndex = 80
        Me.lblDistanceFeet.Tag = "tblCitation.DistanceFeet"
        Me.lblDistanceFeet.Text = "Feet"
        '
        'txtViolationLocation
        '
        Me.txtViolationLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtViolationLocation.Location = New System.Drawing.Point(61, 211)
        Me.txtViolationLocation.Name = "txtViolationLocation"
        Me.txtViolationLocation.Size = New System.Drawing.Size(313, 20)
        Me.txtViolationLocation.TabIndex = 20
        Me.txtViolationLocation.Tag = "tblCitation.ViolationLocation"
        '
        'lblViolationLocation
        '
        Me.lblViolationLocation.AutoSize = True
        Me.lblViolationLocation.Location = New System.Drawing.Point(7, 214)
        Me.lblViolationLocation.Name = "lblViolationLocation"
        Me.lblViolationLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblViolationLocation.TabIndex = 78
        Me.lblViolationLocation.Tag = "tblCitation.ViolationLocation"
        Me.lblViolationLocation.Text = "Location"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.blue_line
        Me.PictureBox2.Location = New System.Drawing.Point(6, 203)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 77
        Me.PictureBox2.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(3, 187)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Location"
        '
        'ttbState
        '
        Me.ttbState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ttbState.FilterLookupWindow = False
        Me.ttbState.Location = New System.Drawing.Point(67, 164)
        Me.ttbState.LookupFieldDefault = Nothing
        Me.ttbState.Name = "ttbState"
        Me.ttbState.FENRIZADisplayClassObject = Nothing
        Me.ttbState.FENRIZAFilter.Field = "LookupGroup"
        Me.ttbState.FENRIZAFilter.Value = "States"
        Me.ttbState.FENRIZAForceUpperCase = True
        Me.ttbState.FENRIZALookupValueField = ""
        Me.ttbState.FENRIZASelectedObject = Nothing
        Me.ttbState.FENRIZAValueFieldName = Nothing
        Me.ttbState.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbState.Size = New System.Drawing.Size(25, 20)
        Me.ttbState.TabIndex = 18
        Me.ttbState.Tag = "tblCitation.VehicleState"
        Me.ttbState.Text = "{BASE OBJ NOT FOUND}"
        Me.ttbState.Value = ""
        '
        'txtVehicleTagExpirationYear
        '
        Me.txtVehicleTagExpirationYear.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVehicleTagExpirationYear.Location = New System.Drawing.Point(173, 164)
        Me.txtVehicleTagExpirationYear.MaxLength = 4
        Me.txtVehicleTagExpirationYear.Name = "txtVehicleTagExpirationYear"
        Me.txtVehicleTagExpirationYear.Size = New System.Drawing.Size(39, 20)
        Me.txtVehicleTagExpirationYear.TabIndex = 19
        Me.txtVehicleTagExpirationYear.Tag = "tblCitation.VehicleTagExpirationYear"
        '
        'lblVehicleState
        '
        Me.lblVehicleState.AutoSize = True
        Me.lblVehicleState.Location = New System.Drawing.Point(7, 167)
        Me.lblVehicleState.Name = "lblVehicleState"
        Me.lblVehicleState.Size = New System.Drawing.Size(54, 13)
        Me.lblVehicleState.TabIndex = 73
        Me.lblVehicleState.Tag = "tblCitation.VehicleState"
        Me.lblVehicleState.Text = "Tag State"
        '
        'lblVehicleTagExpirationYear
        '
        Me.lblVehicleTagExpirationYear.AutoSize = True
        Me.lblVehicleTagExpirationYear.Location = New System.Drawing.Point(126, 167)
        Me.lblVehicleTagExpirationYear.Name = "lblVehicleTagExpirationYear"
        Me.lblVehicleTagExpirationYear.Size = New System.Drawing.Size(41, 13)
        Me.lblVehicleTagExpirationYear.TabIndex = 73
        Me.lblVehicleTagExpirationYear.Tag = "tblCitation.VehicleTagExpirationYear"
        Me.lblVehicleTagExpirationYear.Text = "Exp. Yr"
        '
        'txtVehicleTrailerTagNumber
        '
        Me.txtVehicleTrailerTagNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVehicleTrailerTagNumber.Location = New System.Drawing.Point(311, 142)
        Me.txtVehicleTrailerTagNumber.Name = "txtVehicleTrailerTagNumber"
        Me.txtVehicleTrailerTagNumber.Size = New System.Drawing.Size(63, 20)
        Me.txtVehicleTrailerTagNumber.TabIndex = 17
        Me.txtVehicleTrailerTagNumber.Tag = "tblCitation.VehicleTrailerTagNumber"
        '
        'lblVehicleTrailerTagNumber
        '
        Me.lblVehicleTrailerTagNumber.AutoSize = True
        Me.lblVehicleTrailerTagNumber.Location = New System.Drawing.Point(237, 145)
        Me.lblVehicleTrailerTagNumber.Name = "lblVehicleTrailerTagNumber"
        Me.lblVehicleTrailerTagNumber.Size = New System.Drawing.Size(68, 13)
        Me.lblVehicleTrailerTagNumber.TabIndex = 71
        Me.lblVehicleTrailerTagNumber.Tag = "tblCitation.VehicleTrailerTagNumber"
        Me.lblVehicleTrailerTagNumber.Text = "Trailer Tag #"
        '
        'chkHazardousMaterials
        '
        Me.chkHazardousMaterials.AutoSize = True
        Me.chkHazardousMaterials.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHazardousMaterials.Location = New System.Drawing.Point(90, 101)
        Me.chkHazardousMaterials.Name = "chkHazardousMaterials"
        Me.chkHazardousMaterials.Size = New System.Drawing.Size(66, 17)
        Me.chkHazardousMaterials.TabIndex = 9
        Me.chkHazardousMaterials.Tag = "tblCitation.HazardousMaterials"
        Me.chkHazardousMaterials.Text = "Haz Mat"
        Me.chkHazardousMaterials.UseVisualStyleBackColor = True
        '
        'txtVehicleTagNumber
        '
        Me.txtVehicleTagNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVehicleTagNumber.Location = New System.Drawing.Point(173, 142)
        Me.txtVehicleTagNumber.Name = "txtVehicleTagNumber"
        Me.txtVehicleTagNumber.Size = New System.Drawing.Size(58, 20)
        Me.txtVehicleTagNumber.TabIndex = 16
        Me.txtVehicleTagNumber.Tag = "tblCitation.VehicleTagNumber"
        '
        'lblVehicleTagNumber
        '
        Me.lblVehicleTagNumber.AutoSize = True
        Me.lblVehicleTagNumber.Location = New System.Drawing.Point(131, 145)
        Me.lblVehicleTagNumber.Name = "lblVehicleTagNumber"
        Me.lblVehicleTagNumber.Size = New System.Drawing.Size(36, 13)
        Me.lblVehicleTagNumber.TabIndex = 68
        Me.lblVehicleTagNumber.Tag = "tblCitation.VehicleTagNumber"
        Me.lblVehicleTagNumber.Text = "Tag #"
        '
        'txtVehicleYear
        '
        Me.txtVehicleYear.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVehicleYear.Location = New System.Drawing.Point(49, 120)
        Me.txtVehicleYear.MaxLength = 4
        Me.txtVehicleYear.Name = "txtVehicleYear"
        Me.txtVehicleYear.Size = New System.Drawing.Size(37, 20)
        Me.txtVehicleYear.TabIndex = 12
        Me.txtVehicleYear.Tag = "tblCitation.VehicleYear"
        '
        'chkCommercialVehicle
        '
        Me.chkCommercialVehicle.AutoSize = True
        Me.chkCommercialVehicle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCommercialVehicle.Location = New System.Drawing.Point(4, 101)
        Me.chkCommercialVehicle.Name = "chkCommercialVehicle"
        Me.chkCommercialVehicle.Size = New System.Drawing.Size(80, 17)
        Me.chkCommercialVehicle.TabIndex = 8
        Me.chkCommercialVehicle.Tag = "tblCitation.CommercialVehicle"
        Me.chkCommercialVehicle.Text = "Commercial"
        Me.chkCommercialVehicle.UseVisualStyleBackColor = True
        '
        'lblVehicleColor
        '
        Me.lblVehicleColor.AutoSize = True
        Me.lblVehicleColor.Location = New System.Drawing.Point(12, 145)
        Me.lblVehicleColor.Name = "lblVehicleColor"
        Me.lblVehicleColor.Size = New System.Drawing.Size(31, 13)
        Me.lblVehicleColor.TabIndex = 61
        Me.lblVehicleColor.Tag = "tblCitation.VehicleColor"
        Me.lblVehicleColor.Text = "Color"
        '
        'lblVehicleStyle
        '
        Me.lblVehicleStyle.AutoSize = True
        Me.lblVehicleStyle.Location = New System.Drawing.Point(218, 123)
        Me.lblVehicleStyle.Name = "lblVehicleStyle"
        Me.lblVehicleStyle.Size = New System.Drawing.Size(64, 13)
        Me.lblVehicleStyle.TabIndex = 59
        Me.lblVehicleStyle.Tag = "tblCitation.VehicleStyle"
        Me.lblVehicleStyle.Text = "Model/Style"
        '
        'lblVehicleMake
        '
        Me.lblVehicleMake.AutoSize = True
        Me.lblVehicleMake.Location = New System.Drawing.Point(91, 123)
        Me.lblVehicleMake.Name = "lblVehicleMake"
        Me.lblVehicleMake.Size = New System.Drawing.Size(34, 13)
        Me.lblVehicleMake.TabIndex = 58
        Me.lblVehicleMake.Tag = "tblCitation.VehicleMake"
        Me.lblVehicleMake.Text = "Make"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.blue_line
        Me.PictureBox1.Location = New System.Drawing.Point(6, 90)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 57
        Me.PictureBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(3, 74)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 13)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "Vehicle"
        '
        'lblVehicleYear
        '
        Me.lblVehicleYear.AutoSize = True
        Me.lblVehicleYear.Location = New System.Drawing.Point(14, 123)
        Me.lblVehicleYear.Name = "lblVehicleYear"
        Me.lblVehicleYear.Size = New System.Drawing.Size(29, 13)
        Me.lblVehicleYear.TabIndex = 10
        Me.lblVehicleYear.Tag = "tblCitation.VehicleYear"
        Me.lblVehicleYear.Text = "Year"
        '
        'lblJurisdictionID
        '
        Me.lblJurisdictionID.AutoSize = True
        Me.lblJurisdictionID.Location = New System.Drawing.Point(183, 49)
        Me.lblJurisdictionID.Name = "lblJurisdictionID"
        Me.lblJurisdictionID.Size = New System.Drawing.Size(59, 13)
        Me.lblJurisdictionID.TabIndex = 9
        Me.lblJurisdictionID.Tag = "tblCitation.JurisdictionID"
        Me.lblJurisdictionID.Text = "Jurisdiction"
        '
        'ttbJurisdiction
        '
        Me.ttbJurisdiction.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ttbJurisdiction.FilterLookupWindow = False
        Me.ttbJurisdiction.Location = New System.Drawing.Point(242, 46)
        Me.ttbJurisdiction.LookupFieldDefault = Nothing
        Me.ttbJurisdiction.Name = "ttbJurisdiction"
        Me.ttbJurisdiction.FENRIZADisplayClassObject = Nothing
        Me.ttbJurisdiction.FENRIZAFilter.Field = Nothing
        Me.ttbJurisdiction.FENRIZAFilter.Value = Nothing
        Me.ttbJurisdiction.FENRIZAForceUpperCase = True
        Me.ttbJurisdiction.FENRIZALookupValueField = ""
        Me.ttbJurisdiction.FENRIZASelectedObject = Nothing
        Me.ttbJurisdiction.FENRIZAShowLookupButton = False
        Me.ttbJurisdiction.FENRIZAValueFieldName = Nothing
        Me.ttbJurisdiction.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbJurisdiction.Size = New System.Drawing.Size(84, 20)
        Me.ttbJurisdiction.TabIndex = 6
        Me.ttbJurisdiction.Tag = "tblCitation.JurisdictionID"
        Me.ttbJurisdiction.Text = "{BASE OBJ NOT FOUND}"
        Me.ttbJurisdiction.Value = ""
        '
        'lblAgencyID
        '
        Me.lblAgencyID.AutoSize = True
        Me.lblAgencyID.Location = New System.Drawing.Point(34, 53)
        Me.lblAgencyID.Name = "lblAgencyID"
        Me.lblAgencyID.Size = New System.Drawing.Size(43, 13)
        Me.lblAgencyID.TabIndex = 7
        Me.lblAgencyID.Tag = "tblCitation.AgencyID"
        Me.lblAgencyID.Text = "Agency"
        '
        'lblViolationDate
        '
        Me.lblViolationDate.AutoSize = True
        Me.lblViolationDate.Location = New System.Drawing.Point(4, 31)
        Me.lblViolationDate.Name = "lblViolationDate"
        Me.lblViolationDate.Size = New System.Drawing.Size(73, 13)
        Me.lblViolationDate.TabIndex = 6
        Me.lblViolationDate.Tag = "tblCitation.ViolationDate"
        Me.lblViolationDate.Text = "Violation Date"
        '
        'dtpViolationDate
        '
        Me.dtpViolationDate.BackColor = System.Drawing.SystemColors.Window
        Me.dtpViolationDate.IsInFrmScanBatch = False
        Me.dtpViolationDate.Location = New System.Drawing.Point(83, 28)
        Me.dtpViolationDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.dtpViolationDate.MinDate = New Date(CType(0, Long))
        Me.dtpViolationDate.Name = "dtpViolationDate"
        Me.dtpViolationDate.Size = New System.Drawing.Size(83, 20)
        Me.dtpViolationDate.TabIndex = 3
        Me.dtpViolationDate.Tag = "tblCitation.ViolationDate"
        Me.dtpViolationDate.Value = New Date(CType(0, Long))
        '
        'ttbAgency
        '
        Me.ttbAgency.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ttbAgency.FilterLookupWindow = False
        Me.ttbAgency.Location = New System.Drawing.Point(83, 50)
        Me.ttbAgency.LookupFieldDefault = Nothing
        Me.ttbAgency.Name = "ttbAgency"
        Me.ttbAgency.FENRIZADisplayClassObject = Nothing
        Me.ttbAgency.FENRIZAFilter.Field = Nothing
        Me.ttbAgency.FENRIZAFilter.Value = Nothing
        Me.ttbAgency.FENRIZAForceUpperCase = True
        Me.ttbAgency.FENRIZALookupValueField = ""
        Me.ttbAgency.FENRIZASelectedObject = Nothing
        Me.ttbAgency.FENRIZAShowLookupButton = False
        Me.ttbAgency.FENRIZAValueFieldName = Nothing
        Me.ttbAgency.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbAgency.Size = New System.Drawing.Size(84, 20)
        Me.ttbAgency.TabIndex = 5
        Me.ttbAgency.Tag = "tblCitation.AgencyID"
        Me.ttbAgency.Value = ""
        '
        'txtCheckDigit
        '
        Me.txtCheckDigit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCheckDigit.Location = New System.Drawing.Point(242, 3)
        Me.txtCheckDigit.Name = "txtCheckDigit"
        Me.txtCheckDigit.Size = New System.Drawing.Size(15, 20)
        Me.txtCheckDigit.TabIndex = 1
        Me.txtCheckDigit.Tag = "tblCitation.CheckDigit"
        Me.txtCheckDigit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCheckDigit
        '
        Me.lblCheckDigit.AutoSize = True
        Me.lblCheckDigit.Location = New System.Drawing.Point(180, 6)
        Me.lblCheckDigit.Name = "lblCheckDigit"
        Me.lblCheckDigit.Size = New System.Drawing.Size(62, 13)
        Me.lblCheckDigit.TabIndex = 2
        Me.lblCheckDigit.Tag = "tblCitation.CheckDigit"
        Me.lblCheckDigit.Text = "Check Digit"
        '
        'lblCitationNumber
        '
        Me.lblCitationNumber.AutoSize = True
        Me.lblCitationNumber.Location = New System.Drawing.Point(25, 9)
        Me.lblCitationNumber.Name = "lblCitationNumber"
        Me.lblCitationNumber.Size = New System.Drawing.Size(52, 13)
        Me.lblCitationNumber.TabIndex = 1
        Me.lblCitationNumber.Tag = "tblCitation.CitationNumber"
        Me.lblCitationNumber.Text = "Citation #"
        '
        'txtCitationNumber
        '
        Me.txtCitationNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCitationNumber.Location = New System.Drawing.Point(83, 6)
        Me.txtCitationNumber.MaxLength = 50
        Me.txtCitationNumber.Name = "txtCitationNumber"
        Me.txtCitationNumber.Size = New System.Drawing.Size(83, 20)
        Me.txtCitationNumber.TabIndex = 0
        Me.txtCitationNumber.Tag = "tblCitation.CitationNumber"
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblCopy.Location = New System.Drawing.Point(272, 3)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopy.Size = New System.Drawing.Size(119, 13)
        Me.lblCopy.TabIndex = 40
        Me.lblCopy.Text = "Copy From Previous"
        '
        'ucCitationGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbCitation)
        Me.Name = "ucCitationGrid"
        Me.Size = New System.Drawing.Size(393, 837)
        CType(Me.ugbCitation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCitation.ResumeLayout(False)
        Me.ugbCitation.PerformLayout()
        Me.pnlCitation.ResumeLayout(False)
        Me.pnlCitation.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblClearCitation As System.Windows.Forms.Label
    Friend WithEvents pnlCitation As System.Windows.Forms.Panel
    Friend WithEvents chkInfractionCourtRequired As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpeedMeasuringDevice As System.Windows.Forms.Label
    Friend WithEvents txtSpeedMeasurementDevice As System.Windows.Forms.TextBox
    Friend WithEvents chkCriminalCourtRequired As System.Windows.Forms.CheckBox
    Friend WithEvents lblOfficer2BadgeNumber As System.Windows.Forms.Label
    Friend WithEvents lblOfficer2Name As System.Windows.Forms.Label
    Friend WithEvents txtOfficer2Information As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficer2Information As System.Windows.Forms.Label
    Friend WithEvents lblOfficer2ID As System.Windows.Forms.Label
    Friend WithEvents ttbOfficer2 As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents chkSchoolZone As System.Windows.Forms.CheckBox
    Friend WithEvents chkConstructionZone As System.Windows.Forms.CheckBox
    Friend WithEvents lblOfficerBadgeNumber As System.Windows.Forms.Label
    Friend WithEvents chkOfficerDeliveryVerification As System.Windows.Forms.CheckBox
    Friend WithEvents chkDLSeized As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfficerReExam As System.Windows.Forms.CheckBox
    Friend WithEvents chkSixteenPassengerVehicle As System.Windows.Forms.CheckBox
    Friend WithEvents chkMotorcycle As System.Windows.Forms.CheckBox
    Friend WithEvents ittbVehicleColor As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents ittbVehicleMake As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents ittbVehicleStyle As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents luMethodOfArrest As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDLNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAdditionalAlcoholLevel As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblOfficerName As System.Windows.Forms.Label
    Friend WithEvents txtViolationTime As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDUITemporaryPermitNotEligibleReason As System.Windows.Forms.Label
    Friend WithEvents txtDUITemporaryPermitNotEligibleReason As System.Windows.Forms.TextBox
    Friend WithEvents chkDUITemporaryPermitEligible As System.Windows.Forms.CheckBox
    Friend WithEvents lblDUILicenseNotSurrenderedReason As System.Windows.Forms.Label
    Friend WithEvents txtDUILicenseNotSurrenderedReason As System.Windows.Forms.TextBox
    Friend WithEvents chkDUILicenseSurrendered As System.Windows.Forms.CheckBox
    Friend WithEvents chkDUIRefused As System.Windows.Forms.CheckBox
    Friend WithEvents txtOfficerInformation As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficerInformation As System.Windows.Forms.Label
    Friend WithEvents lblOfficerID As System.Windows.Forms.Label
    Friend WithEvents ttbOfficer As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents chkFatalInjury As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeriousInjury As System.Windows.Forms.CheckBox
    Friend WithEvents chkInjury As System.Windows.Forms.CheckBox
    Friend WithEvents chkPropertyDamage As System.Windows.Forms.CheckBox
    Friend WithEvents txtPropertyDamageAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPropertyDamageAmount As System.Windows.Forms.Label
    Friend WithEvents chkCrash As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgressiveDriver As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtOtherComments As System.Windows.Forms.TextBox
    Friend WithEvents lblOtherComments As System.Windows.Forms.Label
    Friend WithEvents txtAlcoholLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblAlcoholLevel As System.Windows.Forms.Label
    Friend WithEvents chkViolationDUI As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents luViolation As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents txtRoadType As System.Windows.Forms.TextBox
    Friend WithEvents lblRoadType As System.Windows.Forms.Label
    Friend WithEvents txtPostedSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblPostedSpeed As System.Windows.Forms.Label
    Friend WithEvents txtActualSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblActualSpeed As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtOfNode As System.Windows.Forms.TextBox
    Friend WithEvents lblOfNode As System.Windows.Forms.Label
    Friend WithEvents chkCompanionCitation As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirectionW As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirectionE As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirectionS As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirectionN As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDistanceMiles As System.Windows.Forms.TextBox
    Friend WithEvents lblDistanceMiles As System.Windows.Forms.Label
    Friend WithEvents txtDistanceFeet As System.Windows.Forms.TextBox
    Friend WithEvents lblDistanceFeet As System.Windows.Forms.Label
    Friend WithEvents txtViolationLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblViolationLocation As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ttbState As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents txtVehicleTagExpirationYear As System.Windows.Forms.TextBox
    Friend WithEvents lblVehicleState As System.Windows.Forms.Label
    Friend WithEvents lblVehicleTagExpirationYear As System.Windows.Forms.Label
    Friend WithEvents txtVehicleTrailerTagNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblVehicleTrailerTagNumber As System.Windows.Forms.Label
    Friend WithEvents chkHazardousMaterials As System.Windows.Forms.CheckBox
    Friend WithEvents txtVehicleTagNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblVehicleTagNumber As System.Windows.Forms.Label
    Friend WithEvents txtVehicleYear As System.Windows.Forms.TextBox
    Friend WithEvents chkCommercialVehicle As System.Windows.Forms.CheckBox
    Friend WithEvents lblVehicleColor As System.Windows.Forms.Label
    Friend WithEvents lblVehicleStyle As System.Windows.Forms.Label
    Friend WithEvents lblVehicleMake As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblVehicleYear As System.Windows.Forms.Label
    Friend WithEvents lblJurisdictionID As System.Windows.Forms.Label
    Friend WithEvents ttbJurisdiction As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents lblAgencyID As System.Windows.Forms.Label
    Friend WithEvents lblViolationDate As System.Windows.Forms.Label
    Friend WithEvents dtpViolationDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ttbAgency As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents txtCheckDigit As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckDigit As System.Windows.Forms.Label
    Friend WithEvents lblCitationNumber As System.Windows.Forms.Label
    Friend WithEvents txtCitationNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCopy As System.Windows.Forms.Label

End Class
