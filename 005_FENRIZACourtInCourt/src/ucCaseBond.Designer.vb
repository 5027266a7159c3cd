Partial Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseBond))
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAvailable = New System.Windows.Forms.Label()
        Me.chkNonCase = New System.Windows.Forms.CheckBox()
        Me.chkBlanket = New System.Windows.Forms.CheckBox()
        Me.txtIssuedDate = New System.Windows.Forms.TextBox()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.txtBondNumber = New System.Windows.Forms.TextBox()
        Me.lblBondStatus = New System.Windows.Forms.Label()
        Me.txtDefendantName = New System.Windows.Forms.TextBox()
        Me.txtDefendantAddress1 = New System.Windows.Forms.TextBox()
        Me.txtDefendantAddress2 = New System.Windows.Forms.TextBox()
        Me.txtDefendantCity = New System.Windows.Forms.TextBox()
        Me.txtDefendantCountry = New System.Windows.Forms.TextBox()
        Me.txtDefendantState = New System.Windows.Forms.TextBox()
        Me.txtDefendantZip = New System.Windows.Forms.TextBox()
        Me.txtDepositorZip = New System.Windows.Forms.TextBox()
        Me.txtDepositorState = New System.Windows.Forms.TextBox()
        Me.txtDepositorCountry = New System.Windows.Forms.TextBox()
        Me.txtDepositorCity = New System.Windows.Forms.TextBox()
        Me.txtDepositorAddress2 = New System.Windows.Forms.TextBox()
        Me.txtDepositorAddress1 = New System.Windows.Forms.TextBox()
        Me.txtDepositorName = New System.Windows.Forms.TextBox()
        Me.lblReleasedDate = New System.Windows.Forms.Label()
        Me.lblForfeitDate = New System.Windows.Forms.Label()
        Me.lblJudgementDate = New System.Windows.Forms.Label()
        Me.lblSurrenderDate = New System.Windows.Forms.Label()
        Me.lblRevokeDate = New System.Windows.Forms.Label()
        Me.lblPostDate = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblReceiptAvailable = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblPaymentReceiptNumber = New System.Windows.Forms.Label()
        Me.lblPaymentType = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCharge = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblBondInfo = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDefendantPartyID = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblDepositorPartyID = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPartyCode = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkSameAsDefendant = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlRelatedCases = New System.Windows.Forms.Panel()
        Me.fgRelatedCaseBonds = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnRemoveRelatedCase = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnAddRelatedCase = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lkbBondStatus = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.lblBondStatus2 = New System.Windows.Forms.Label()
        Me.btnAmount = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnIssuedDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.lkbBondType = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.lkbReceiptNumber = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.lkbPaymentType = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnDefendantSearch = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDefendantEditParty = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDefendantClearParty = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnDepositorClearParty = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDepositorSearch = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDepositorEditParty = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.pnlRelatedCases.SuspendLayout()
        CType(Me.fgRelatedCaseBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(19, 302)
        Me.txtAmount.Name = "txtAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAmount, "BondAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAmount, "CaseBond")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtAmount, "#.##")
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmount.Size = New System.Drawing.Size(133, 24)
        Me.txtAmount.TabIndex = 446
        '
        'lblAvailable
        '
        Me.lblAvailable.AutoSize = True
        Me.lblAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailable.Location = New System.Drawing.Point(396, 91)
        Me.lblAvailable.Name = "lblAvailable"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAvailable, "BondAmountAvailable")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAvailable, "CaseBond")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.lblAvailable, "#.##")
        Me.lblAvailable.Size = New System.Drawing.Size(32, 18)
        Me.lblAvailable.TabIndex = 440
        Me.lblAvailable.Text = "300"
        '
        'chkNonCase
        '
        Me.chkNonCase.AutoSize = True
        Me.chkNonCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNonCase.Location = New System.Drawing.Point(101, 212)
        Me.chkNonCase.Name = "chkNonCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkNonCase, "NonCase")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkNonCase, "CaseBond")
        Me.chkNonCase.Size = New System.Drawing.Size(95, 22)
        Me.chkNonCase.TabIndex = 436
        Me.chkNonCase.Text = "Non-Case"
        Me.chkNonCase.UseVisualStyleBackColor = True
        '
        'chkBlanket
        '
        Me.chkBlanket.AutoSize = True
        Me.chkBlanket.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlanket.Location = New System.Drawing.Point(19, 212)
        Me.chkBlanket.Name = "chkBlanket"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkBlanket, "Blanket")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkBlanket, "CaseBond")
        Me.chkBlanket.Size = New System.Drawing.Size(76, 22)
        Me.chkBlanket.TabIndex = 433
        Me.chkBlanket.Text = "Blanket"
        Me.chkBlanket.UseVisualStyleBackColor = True
        '
        'txtIssuedDate
        '
        Me.txtIssuedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssuedDate.Location = New System.Drawing.Point(102, 112)
        Me.txtIssuedDate.Name = "txtIssuedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtIssuedDate, "DateIssued")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtIssuedDate, "CaseBond")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtIssuedDate, "MM/dd/yyyy")
        Me.txtIssuedDate.Size = New System.Drawing.Size(92, 24)
        Me.txtIssuedDate.TabIndex = 431
        Me.txtIssuedDate.Text = "10/24/1966"
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBookingNumber.Location = New System.Drawing.Point(102, 81)
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBookingNumber, "BookingNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBookingNumber, "CaseBond")
        Me.txtBookingNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBookingNumber.Size = New System.Drawing.Size(147, 24)
        Me.txtBookingNumber.TabIndex = 429
        '
        'txtBondNumber
        '
        Me.txtBondNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBondNumber.Location = New System.Drawing.Point(102, 49)
        Me.txtBondNumber.Name = "txtBondNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBondNumber, "BondNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBondNumber, "CaseBond")
        Me.txtBondNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBondNumber.Size = New System.Drawing.Size(147, 24)
        Me.txtBondNumber.TabIndex = 428
        '
        'lblBondStatus
        '
        Me.lblBondStatus.AutoSize = True
        Me.lblBondStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBondStatus.Location = New System.Drawing.Point(252, 13)
        Me.lblBondStatus.Name = "lblBondStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondStatus, "BondStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondStatus, "CaseBond")
        Me.lblBondStatus.Size = New System.Drawing.Size(154, 24)
        Me.lblBondStatus.TabIndex = 424
        Me.lblBondStatus.Text = "BOND STATUS"
        '
        'txtDefendantName
        '
        Me.txtDefendantName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantName.Location = New System.Drawing.Point(97, 46)
        Me.txtDefendantName.Name = "txtDefendantName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantName, "DefendantName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantName, "CaseBond")
        Me.txtDefendantName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantName.Size = New System.Drawing.Size(423, 24)
        Me.txtDefendantName.TabIndex = 464
        '
        'txtDefendantAddress1
        '
        Me.txtDefendantAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantAddress1.Location = New System.Drawing.Point(97, 80)
        Me.txtDefendantAddress1.Name = "txtDefendantAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantAddress1, "DefendantAddress1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantAddress1, "CaseBond")
        Me.txtDefendantAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantAddress1.Size = New System.Drawing.Size(423, 24)
        Me.txtDefendantAddress1.TabIndex = 467
        '
        'txtDefendantAddress2
        '
        Me.txtDefendantAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantAddress2.Location = New System.Drawing.Point(97, 112)
        Me.txtDefendantAddress2.Name = "txtDefendantAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantAddress2, "DefendantAddress2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantAddress2, "CaseBond")
        Me.txtDefendantAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantAddress2.Size = New System.Drawing.Size(423, 24)
        Me.txtDefendantAddress2.TabIndex = 469
        '
        'txtDefendantCity
        '
        Me.txtDefendantCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantCity.Location = New System.Drawing.Point(97, 148)
        Me.txtDefendantCity.Name = "txtDefendantCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantCity, "DefendantCity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantCity, "CaseBond")
        Me.txtDefendantCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantCity.Size = New System.Drawing.Size(179, 24)
        Me.txtDefendantCity.TabIndex = 471
        '
        'txtDefendantCountry
        '
        Me.txtDefendantCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantCountry.Location = New System.Drawing.Point(97, 181)
        Me.txtDefendantCountry.Name = "txtDefendantCountry"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantCountry, "DefendantCountry")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantCountry, "CaseBond")
        Me.txtDefendantCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantCountry.Size = New System.Drawing.Size(423, 24)
        Me.txtDefendantCountry.TabIndex = 473
        '
        'txtDefendantState
        '
        Me.txtDefendantState.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantState.Location = New System.Drawing.Point(283, 148)
        Me.txtDefendantState.Name = "txtDefendantState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantState, "DefendantState")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantState, "CaseBond")
        Me.txtDefendantState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantState.Size = New System.Drawing.Size(70, 24)
        Me.txtDefendantState.TabIndex = 474
        '
        'txtDefendantZip
        '
        Me.txtDefendantZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefendantZip.Location = New System.Drawing.Point(359, 148)
        Me.txtDefendantZip.Name = "txtDefendantZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDefendantZip, "DefendantZip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefendantZip, "CaseBond")
        Me.txtDefendantZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefendantZip.Size = New System.Drawing.Size(161, 24)
        Me.txtDefendantZip.TabIndex = 475
        '
        'txtDepositorZip
        '
        Me.txtDepositorZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorZip.Location = New System.Drawing.Point(363, 179)
        Me.txtDepositorZip.Name = "txtDepositorZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorZip, "DepositorZip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorZip, "CaseBond")
        Me.txtDepositorZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorZip.Size = New System.Drawing.Size(161, 24)
        Me.txtDepositorZip.TabIndex = 493
        '
        'txtDepositorState
        '
        Me.txtDepositorState.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorState.Location = New System.Drawing.Point(287, 179)
        Me.txtDepositorState.Name = "txtDepositorState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorState, "DepositorState")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorState, "CaseBond")
        Me.txtDepositorState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorState.Size = New System.Drawing.Size(70, 24)
        Me.txtDepositorState.TabIndex = 492
        '
        'txtDepositorCountry
        '
        Me.txtDepositorCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorCountry.Location = New System.Drawing.Point(101, 212)
        Me.txtDepositorCountry.Name = "txtDepositorCountry"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorCountry, "DepositorCountry")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorCountry, "CaseBond")
        Me.txtDepositorCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorCountry.Size = New System.Drawing.Size(423, 24)
        Me.txtDepositorCountry.TabIndex = 491
        '
        'txtDepositorCity
        '
        Me.txtDepositorCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorCity.Location = New System.Drawing.Point(101, 179)
        Me.txtDepositorCity.Name = "txtDepositorCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorCity, "DepositorCity")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorCity, "CaseBond")
        Me.txtDepositorCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorCity.Size = New System.Drawing.Size(179, 24)
        Me.txtDepositorCity.TabIndex = 489
        '
        'txtDepositorAddress2
        '
        Me.txtDepositorAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorAddress2.Location = New System.Drawing.Point(101, 143)
        Me.txtDepositorAddress2.Name = "txtDepositorAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorAddress2, "DepositorAddress2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorAddress2, "CaseBond")
        Me.txtDepositorAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorAddress2.Size = New System.Drawing.Size(423, 24)
        Me.txtDepositorAddress2.TabIndex = 487
        '
        'txtDepositorAddress1
        '
        Me.txtDepositorAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorAddress1.Location = New System.Drawing.Point(101, 111)
        Me.txtDepositorAddress1.Name = "txtDepositorAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorAddress1, "DepositorAddress1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorAddress1, "CaseBond")
        Me.txtDepositorAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorAddress1.Size = New System.Drawing.Size(423, 24)
        Me.txtDepositorAddress1.TabIndex = 485
        '
        'txtDepositorName
        '
        Me.txtDepositorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositorName.Location = New System.Drawing.Point(101, 77)
        Me.txtDepositorName.Name = "txtDepositorName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDepositorName, "DepositorName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDepositorName, "CaseBond")
        Me.txtDepositorName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepositorName.Size = New System.Drawing.Size(423, 24)
        Me.txtDepositorName.TabIndex = 482
        '
        'lblReleasedDate
        '
        Me.lblReleasedDate.AutoSize = True
        Me.lblReleasedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReleasedDate.Location = New System.Drawing.Point(704, 131)
        Me.lblReleasedDate.Name = "lblReleasedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReleasedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReleasedDate, Nothing)
        Me.lblReleasedDate.Size = New System.Drawing.Size(80, 18)
        Me.lblReleasedDate.TabIndex = 461
        Me.lblReleasedDate.Text = "02/01/2008"
        '
        'lblForfeitDate
        '
        Me.lblForfeitDate.AutoSize = True
        Me.lblForfeitDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForfeitDate.Location = New System.Drawing.Point(704, 81)
        Me.lblForfeitDate.Name = "lblForfeitDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblForfeitDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblForfeitDate, Nothing)
        Me.lblForfeitDate.Size = New System.Drawing.Size(80, 18)
        Me.lblForfeitDate.TabIndex = 460
        Me.lblForfeitDate.Text = "02/01/2008"
        '
        'lblJudgementDate
        '
        Me.lblJudgementDate.AutoSize = True
        Me.lblJudgementDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJudgementDate.Location = New System.Drawing.Point(704, 106)
        Me.lblJudgementDate.Name = "lblJudgementDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJudgementDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudgementDate, Nothing)
        Me.lblJudgementDate.Size = New System.Drawing.Size(80, 18)
        Me.lblJudgementDate.TabIndex = 459
        Me.lblJudgementDate.Text = "02/01/2008"
        '
        'lblSurrenderDate
        '
        Me.lblSurrenderDate.AutoSize = True
        Me.lblSurrenderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSurrenderDate.Location = New System.Drawing.Point(704, 56)
        Me.lblSurrenderDate.Name = "lblSurrenderDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSurrenderDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSurrenderDate, Nothing)
        Me.lblSurrenderDate.Size = New System.Drawing.Size(80, 18)
        Me.lblSurrenderDate.TabIndex = 458
        Me.lblSurrenderDate.Text = "02/01/2008"
        '
        'lblRevokeDate
        '
        Me.lblRevokeDate.AutoSize = True
        Me.lblRevokeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevokeDate.Location = New System.Drawing.Point(704, 31)
        Me.lblRevokeDate.Name = "lblRevokeDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRevokeDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRevokeDate, Nothing)
        Me.lblRevokeDate.Size = New System.Drawing.Size(80, 18)
        Me.lblRevokeDate.TabIndex = 457
        Me.lblRevokeDate.Text = "02/01/2008"
        '
        'lblPostDate
        '
        Me.lblPostDate.AutoSize = True
        Me.lblPostDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostDate.Location = New System.Drawing.Point(704, 6)
        Me.lblPostDate.Name = "lblPostDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPostDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPostDate, Nothing)
        Me.lblPostDate.Size = New System.Drawing.Size(80, 18)
        Me.lblPostDate.TabIndex = 456
        Me.lblPostDate.Text = "02/01/2008"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(618, 131)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(74, 18)
        Me.Label12.TabIndex = 455
        Me.Label12.Text = "Released:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(638, 81)
        Me.Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label15, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, Nothing)
        Me.Label15.Size = New System.Drawing.Size(54, 18)
        Me.Label15.TabIndex = 454
        Me.Label15.Text = "Forfeit:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(607, 106)
        Me.Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label14, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, Nothing)
        Me.Label14.Size = New System.Drawing.Size(85, 18)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "Judgement:"
        '
        'lblReceiptAvailable
        '
        Me.lblReceiptAvailable.AutoSize = True
        Me.lblReceiptAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiptAvailable.Location = New System.Drawing.Point(607, 213)
        Me.lblReceiptAvailable.Name = "lblReceiptAvailable"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReceiptAvailable, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReceiptAvailable, Nothing)
        Me.lblReceiptAvailable.Size = New System.Drawing.Size(93, 18)
        Me.lblReceiptAvailable.TabIndex = 452
        Me.lblReceiptAvailable.Text = "(1000.00 Avl)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(615, 56)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(77, 18)
        Me.Label11.TabIndex = 451
        Me.Label11.Text = "Surrender:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(629, 31)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(63, 18)
        Me.Label10.TabIndex = 450
        Me.Label10.Text = "Revoke:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(649, 6)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(43, 18)
        Me.Label9.TabIndex = 449
        Me.Label9.Text = "Post:"
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(230, 302)
        Me.txtDescription.Name = "txtDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDescription, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDescription, Nothing)
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(449, 24)
        Me.txtDescription.TabIndex = 448
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(227, 281)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(83, 18)
        Me.Label8.TabIndex = 447
        Me.Label8.Text = "Description"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 281)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(59, 18)
        Me.Label7.TabIndex = 445
        Me.Label7.Text = "Amount"
        '
        'lblPaymentReceiptNumber
        '
        Me.lblPaymentReceiptNumber.AutoSize = True
        Me.lblPaymentReceiptNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentReceiptNumber.Location = New System.Drawing.Point(205, 213)
        Me.lblPaymentReceiptNumber.Name = "lblPaymentReceiptNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentReceiptNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentReceiptNumber, Nothing)
        Me.lblPaymentReceiptNumber.Size = New System.Drawing.Size(218, 18)
        Me.lblPaymentReceiptNumber.TabIndex = 443
        Me.lblPaymentReceiptNumber.Text = "Payment Received on Receipt #"
        '
        'lblPaymentType
        '
        Me.lblPaymentType.AutoSize = True
        Me.lblPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentType.Location = New System.Drawing.Point(283, 167)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentType, Nothing)
        Me.lblPaymentType.Size = New System.Drawing.Size(102, 18)
        Me.lblPaymentType.TabIndex = 441
        Me.lblPaymentType.Text = "Payment Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(283, 91)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 439
        Me.Label3.Text = "Available"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(283, 53)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(79, 18)
        Me.Label2.TabIndex = 438
        Me.Label2.Text = "Bond Type"
        '
        'lblCharge
        '
        Me.lblCharge.AutoSize = True
        Me.lblCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharge.Location = New System.Drawing.Point(18, 249)
        Me.lblCharge.MaximumSize = New System.Drawing.Size(735, 20)
        Me.lblCharge.MinimumSize = New System.Drawing.Size(735, 20)
        Me.lblCharge.Name = "lblCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCharge, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCharge, Nothing)
        Me.lblCharge.Size = New System.Drawing.Size(735, 20)
        Me.lblCharge.TabIndex = 437
        Me.lblCharge.Text = "No Charge Assigned"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.DimGray
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 600)
        Me.Panel12.Name = "Panel12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel12, Nothing)
        Me.Panel12.Size = New System.Drawing.Size(685, 1)
        Me.Panel12.TabIndex = 434
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 115)
        Me.Label34.Name = "Label34"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label34, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label34, Nothing)
        Me.Label34.Size = New System.Drawing.Size(51, 18)
        Me.Label34.TabIndex = 430
        Me.Label34.Text = "Issued"
        '
        'lblBondInfo
        '
        Me.lblBondInfo.AutoSize = True
        Me.lblBondInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBondInfo.Location = New System.Drawing.Point(13, 17)
        Me.lblBondInfo.Name = "lblBondInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondInfo, Nothing)
        Me.lblBondInfo.Size = New System.Drawing.Size(148, 20)
        Me.lblBondInfo.TabIndex = 427
        Me.lblBondInfo.Text = "Bond Information"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(16, 53)
        Me.Label33.Name = "Label33"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label33, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label33, Nothing)
        Me.Label33.Size = New System.Drawing.Size(55, 18)
        Me.Label33.TabIndex = 426
        Me.Label33.Text = "Bond #"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(16, 84)
        Me.Label36.Name = "Label36"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label36, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label36, Nothing)
        Me.Label36.Size = New System.Drawing.Size(75, 18)
        Me.Label36.TabIndex = 425
        Me.Label36.Text = "Booking #"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 14)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(191, 20)
        Me.Label1.TabIndex = 462
        Me.Label1.Text = "Defendant Information"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 49)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(48, 18)
        Me.Label4.TabIndex = 463
        Me.Label4.Text = "Name"
        '
        'lblDefendantPartyID
        '
        Me.lblDefendantPartyID.AutoSize = True
        Me.lblDefendantPartyID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefendantPartyID.Location = New System.Drawing.Point(497, 14)
        Me.lblDefendantPartyID.Name = "lblDefendantPartyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDefendantPartyID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDefendantPartyID, Nothing)
        Me.lblDefendantPartyID.Size = New System.Drawing.Size(74, 20)
        Me.lblDefendantPartyID.TabIndex = 465
        Me.lblDefendantPartyID.Text = "PartyID:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 83)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(70, 18)
        Me.Label13.TabIndex = 466
        Me.Label13.Text = "Address1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 115)
        Me.Label16.Name = "Label16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label16, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label16, Nothing)
        Me.Label16.Size = New System.Drawing.Size(70, 18)
        Me.Label16.TabIndex = 468
        Me.Label16.Text = "Address2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(13, 151)
        Me.Label17.Name = "Label17"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label17, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label17, Nothing)
        Me.Label17.Size = New System.Drawing.Size(75, 18)
        Me.Label17.TabIndex = 470
        Me.Label17.Text = "City/St/Zip"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 184)
        Me.Label18.Name = "Label18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label18, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label18, Nothing)
        Me.Label18.Size = New System.Drawing.Size(60, 18)
        Me.Label18.TabIndex = 472
        Me.Label18.Text = "Country"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(17, 215)
        Me.Label19.Name = "Label19"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label19, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label19, Nothing)
        Me.Label19.Size = New System.Drawing.Size(60, 18)
        Me.Label19.TabIndex = 490
        Me.Label19.Text = "Country"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(17, 182)
        Me.Label20.Name = "Label20"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label20, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label20, Nothing)
        Me.Label20.Size = New System.Drawing.Size(75, 18)
        Me.Label20.TabIndex = 488
        Me.Label20.Text = "City/St/Zip"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(17, 146)
        Me.Label21.Name = "Label21"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label21, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label21, Nothing)
        Me.Label21.Size = New System.Drawing.Size(70, 18)
        Me.Label21.TabIndex = 486
        Me.Label21.Text = "Address2"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(17, 114)
        Me.Label22.Name = "Label22"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label22, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label22, Nothing)
        Me.Label22.Size = New System.Drawing.Size(70, 18)
        Me.Label22.TabIndex = 484
        Me.Label22.Text = "Address1"
        '
        'lblDepositorPartyID
        '
        Me.lblDepositorPartyID.AutoSize = True
        Me.lblDepositorPartyID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepositorPartyID.Location = New System.Drawing.Point(501, 11)
        Me.lblDepositorPartyID.Name = "lblDepositorPartyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDepositorPartyID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDepositorPartyID, Nothing)
        Me.lblDepositorPartyID.Size = New System.Drawing.Size(74, 20)
        Me.lblDepositorPartyID.TabIndex = 483
        Me.lblDepositorPartyID.Text = "PartyID:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(17, 80)
        Me.Label24.Name = "Label24"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label24, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label24, Nothing)
        Me.Label24.Size = New System.Drawing.Size(48, 18)
        Me.Label24.TabIndex = 481
        Me.Label24.Text = "Name"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 11)
        Me.Label25.Name = "Label25"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label25, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label25, Nothing)
        Me.Label25.Size = New System.Drawing.Size(184, 20)
        Me.Label25.TabIndex = 480
        Me.Label25.Text = "Depositor Information"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 377)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(685, 1)
        Me.Panel1.TabIndex = 479
        '
        'txtPartyCode
        '
        Me.txtPartyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyCode.Location = New System.Drawing.Point(101, 44)
        Me.txtPartyCode.Name = "txtPartyCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtPartyCode, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtPartyCode, Nothing)
        Me.txtPartyCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartyCode.Size = New System.Drawing.Size(119, 24)
        Me.txtPartyCode.TabIndex = 498
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(17, 47)
        Me.Label26.Name = "Label26"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label26, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label26, Nothing)
        Me.Label26.Size = New System.Drawing.Size(82, 18)
        Me.Label26.TabIndex = 497
        Me.Label26.Text = "Party Code"
        '
        'chkSameAsDefendant
        '
        Me.chkSameAsDefendant.AutoSize = True
        Me.chkSameAsDefendant.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSameAsDefendant.Location = New System.Drawing.Point(231, 43)
        Me.chkSameAsDefendant.Name = "chkSameAsDefendant"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkSameAsDefendant, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkSameAsDefendant, Nothing)
        Me.chkSameAsDefendant.Size = New System.Drawing.Size(158, 22)
        Me.chkSameAsDefendant.TabIndex = 499
        Me.chkSameAsDefendant.Text = "Same As Defendant"
        Me.chkSameAsDefendant.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 854)
        Me.Panel2.Name = "Panel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel2, Nothing)
        Me.Panel2.Size = New System.Drawing.Size(685, 1)
        Me.Panel2.TabIndex = 502
        '
        'pnlRelatedCases
        '
        Me.pnlRelatedCases.Controls.Add(Me.fgRelatedCaseBonds)
        Me.pnlRelatedCases.Controls.Add(Me.Panel3)
        Me.pnlRelatedCases.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRelatedCases.Location = New System.Drawing.Point(0, 855)
        Me.pnlRelatedCases.Name = "pnlRelatedCases"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRelatedCases, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRelatedCases, Nothing)
        Me.pnlRelatedCases.Size = New System.Drawing.Size(685, 302)
        Me.pnlRelatedCases.TabIndex = 504
        '
        'fgRelatedCaseBonds
        '
        Me.fgRelatedCaseBonds.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgRelatedCaseBonds.AllowEditing = False
        Me.fgRelatedCaseBonds.AutoGenerateColumns = False
        Me.fgRelatedCaseBonds.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgRelatedCaseBonds.ColumnInfo = resources.GetString("fgRelatedCaseBonds.ColumnInfo")
        Me.fgRelatedCaseBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRelatedCaseBonds.ExtendLastCol = True
        Me.fgRelatedCaseBonds.Font = New System.Drawing.Font("Candara", 14.25!)
        Me.fgRelatedCaseBonds.Location = New System.Drawing.Point(0, 58)
        Me.fgRelatedCaseBonds.Name = "fgRelatedCaseBonds"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgRelatedCaseBonds, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgRelatedCaseBonds, Nothing)
        Me.fgRelatedCaseBonds.Rows.Count = 4
        Me.fgRelatedCaseBonds.Rows.DefaultSize = 30
        Me.fgRelatedCaseBonds.Rows.MinSize = 30
        Me.fgRelatedCaseBonds.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgRelatedCaseBonds.Size = New System.Drawing.Size(685, 244)
        Me.fgRelatedCaseBonds.StyleInfo = resources.GetString("fgRelatedCaseBonds.StyleInfo")
        Me.fgRelatedCaseBonds.TabIndex = 507
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnRemoveRelatedCase)
        Me.Panel3.Controls.Add(Me.btnAddRelatedCase)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel3, Nothing)
        Me.Panel3.Size = New System.Drawing.Size(685, 58)
        Me.Panel3.TabIndex = 508
        '
        'btnRemoveRelatedCase
        '
        Me.btnRemoveRelatedCase.AutoEllipsis = True
        Me.btnRemoveRelatedCase.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRemoveRelatedCase.ComboItem = Nothing
        Me.btnRemoveRelatedCase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemoveRelatedCase.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnRemoveRelatedCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveRelatedCase.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveRelatedCase.GlowColor = System.Drawing.Color.White
        Me.btnRemoveRelatedCase.ICP = False
        Me.btnRemoveRelatedCase.ICPComboCollectionName = ""
        Me.btnRemoveRelatedCase.ICPSelectionTitle = ""
        Me.btnRemoveRelatedCase.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnRemoveRelatedCase.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRemoveRelatedCase.Location = New System.Drawing.Point(253, 8)
        Me.btnRemoveRelatedCase.Lookup = Nothing
        Me.btnRemoveRelatedCase.Name = "btnRemoveRelatedCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnRemoveRelatedCase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnRemoveRelatedCase, Nothing)
        Me.btnRemoveRelatedCase.Selected_Silent = False
        Me.btnRemoveRelatedCase.Size = New System.Drawing.Size(117, 39)
        Me.btnRemoveRelatedCase.TabIndex = 509
        Me.btnRemoveRelatedCase.Text = "REMOVE"
        '
        'btnAddRelatedCase
        '
        Me.btnAddRelatedCase.AutoEllipsis = True
        Me.btnAddRelatedCase.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAddRelatedCase.ComboItem = Nothing
        Me.btnAddRelatedCase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddRelatedCase.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnAddRelatedCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddRelatedCase.ForeColor = System.Drawing.Color.Black
        Me.btnAddRelatedCase.GlowColor = System.Drawing.Color.White
        Me.btnAddRelatedCase.ICP = False
        Me.btnAddRelatedCase.ICPComboCollectionName = ""
        Me.btnAddRelatedCase.ICPSelectionTitle = ""
        Me.btnAddRelatedCase.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnAddRelatedCase.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAddRelatedCase.Location = New System.Drawing.Point(130, 8)
        Me.btnAddRelatedCase.Lookup = Nothing
        Me.btnAddRelatedCase.Name = "btnAddRelatedCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnAddRelatedCase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnAddRelatedCase, Nothing)
        Me.btnAddRelatedCase.Selected_Silent = False
        Me.btnAddRelatedCase.Size = New System.Drawing.Size(117, 39)
        Me.btnAddRelatedCase.TabIndex = 508
        Me.btnAddRelatedCase.Text = "ADD"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1, 16)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(127, 20)
        Me.Label5.TabIndex = 507
        Me.Label5.Text = "Related Cases"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lkbBondStatus)
        Me.Panel7.Controls.Add(Me.lblBondStatus2)
        Me.Panel7.Controls.Add(Me.lblBondStatus)
        Me.Panel7.Controls.Add(Me.lblReleasedDate)
        Me.Panel7.Controls.Add(Me.lblForfeitDate)
        Me.Panel7.Controls.Add(Me.lblJudgementDate)
        Me.Panel7.Controls.Add(Me.lblSurrenderDate)
        Me.Panel7.Controls.Add(Me.lblRevokeDate)
        Me.Panel7.Controls.Add(Me.lblPostDate)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.btnAmount)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.lblBondInfo)
        Me.Panel7.Controls.Add(Me.lblReceiptAvailable)
        Me.Panel7.Controls.Add(Me.txtBondNumber)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.txtBookingNumber)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.btnIssuedDate)
        Me.Panel7.Controls.Add(Me.txtDescription)
        Me.Panel7.Controls.Add(Me.txtIssuedDate)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.chkBlanket)
        Me.Panel7.Controls.Add(Me.txtAmount)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.lkbBondType)
        Me.Panel7.Controls.Add(Me.lkbReceiptNumber)
        Me.Panel7.Controls.Add(Me.chkNonCase)
        Me.Panel7.Controls.Add(Me.lblPaymentReceiptNumber)
        Me.Panel7.Controls.Add(Me.lblCharge)
        Me.Panel7.Controls.Add(Me.lkbPaymentType)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.lblPaymentType)
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Controls.Add(Me.lblAvailable)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel7, Nothing)
        Me.Panel7.Size = New System.Drawing.Size(685, 377)
        Me.Panel7.TabIndex = 507
        '
        'lkbBondStatus
        '
        Me.lkbBondStatus.AutoEllipsis = True
        Me.lkbBondStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lkbBondStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lkbBondStatus.ComboItem = Nothing
        Me.lkbBondStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lkbBondStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.lkbBondStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lkbBondStatus.ForeColor = System.Drawing.Color.Black
        Me.lkbBondStatus.GlowColor = System.Drawing.Color.White
        Me.lkbBondStatus.ICP = False
        Me.lkbBondStatus.ICPComboCollectionName = ""
        Me.lkbBondStatus.ICPSelectionTitle = ""
        Me.lkbBondStatus.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.lkbBondStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lkbBondStatus.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.lkbBondStatus.Location = New System.Drawing.Point(393, 122)
        Me.lkbBondStatus.Lookup = Nothing
        Me.lkbBondStatus.Name = "lkbBondStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lkbBondStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lkbBondStatus, "")
        Me.lkbBondStatus.Selected_Silent = False
        Me.lkbBondStatus.Size = New System.Drawing.Size(144, 33)
        Me.lkbBondStatus.TabIndex = 503
        '
        'lblBondStatus2
        '
        Me.lblBondStatus2.AutoSize = True
        Me.lblBondStatus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblBondStatus2.Location = New System.Drawing.Point(283, 129)
        Me.lblBondStatus2.Name = "lblBondStatus2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondStatus2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondStatus2, Nothing)
        Me.lblBondStatus2.Size = New System.Drawing.Size(89, 18)
        Me.lblBondStatus2.TabIndex = 502
        Me.lblBondStatus2.Text = "Bond Status"
        '
        'btnAmount
        '
        Me.btnAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAmount.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount.ForeColor = System.Drawing.Color.Black
        Me.btnAmount.GlowColor = System.Drawing.Color.White
        Me.btnAmount.Image = My.Resources.Resources.Calculator
        Me.btnAmount.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAmount.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAmount.Location = New System.Drawing.Point(158, 297)
        Me.btnAmount.Name = "btnAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnAmount, Nothing)
        Me.btnAmount.Size = New System.Drawing.Size(47, 33)
        Me.btnAmount.TabIndex = 501
        Me.btnAmount.Tag = ""
        '
        'btnIssuedDate
        '
        Me.btnIssuedDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnIssuedDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssuedDate.ForeColor = System.Drawing.Color.Black
        Me.btnIssuedDate.GlowColor = System.Drawing.Color.White
        Me.btnIssuedDate.Image = My.Resources.Resources.Calendar_32
        Me.btnIssuedDate.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIssuedDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnIssuedDate.Location = New System.Drawing.Point(199, 108)
        Me.btnIssuedDate.Name = "btnIssuedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnIssuedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnIssuedDate, Nothing)
        Me.btnIssuedDate.Size = New System.Drawing.Size(49, 33)
        Me.btnIssuedDate.TabIndex = 432
        Me.btnIssuedDate.Tag = ""
        '
        'lkbBondType
        '
        Me.lkbBondType.AutoEllipsis = True
        Me.lkbBondType.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lkbBondType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lkbBondType.ComboItem = Nothing
        Me.lkbBondType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lkbBondType.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.lkbBondType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkbBondType.ForeColor = System.Drawing.Color.Black
        Me.lkbBondType.GlowColor = System.Drawing.Color.White
        Me.lkbBondType.ICP = False
        Me.lkbBondType.ICPComboCollectionName = ""
        Me.lkbBondType.ICPSelectionTitle = ""
        Me.lkbBondType.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.lkbBondType.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lkbBondType.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.lkbBondType.Location = New System.Drawing.Point(393, 46)
        Me.lkbBondType.Lookup = Nothing
        Me.lkbBondType.Name = "lkbBondType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lkbBondType, "BondType.Description")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lkbBondType, "CaseBond")
        Me.lkbBondType.Selected_Silent = False
        Me.lkbBondType.Size = New System.Drawing.Size(144, 33)
        Me.lkbBondType.TabIndex = 435
        Me.lkbBondType.Tag = ""
        Me.lkbBondType.Text = "BOND TYPE"
        '
        'lkbReceiptNumber
        '
        Me.lkbReceiptNumber.AutoEllipsis = True
        Me.lkbReceiptNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lkbReceiptNumber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lkbReceiptNumber.ComboItem = Nothing
        Me.lkbReceiptNumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lkbReceiptNumber.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.lkbReceiptNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkbReceiptNumber.ForeColor = System.Drawing.Color.Black
        Me.lkbReceiptNumber.GlowColor = System.Drawing.Color.White
        Me.lkbReceiptNumber.ICP = False
        Me.lkbReceiptNumber.ICPComboCollectionName = ""
        Me.lkbReceiptNumber.ICPSelectionTitle = ""
        Me.lkbReceiptNumber.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.lkbReceiptNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lkbReceiptNumber.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.lkbReceiptNumber.Location = New System.Drawing.Point(429, 206)
        Me.lkbReceiptNumber.Lookup = Nothing
        Me.lkbReceiptNumber.Name = "lkbReceiptNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lkbReceiptNumber, "HoldFeeReceiptNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lkbReceiptNumber, "CaseBond")
        Me.lkbReceiptNumber.Selected_Silent = False
        Me.lkbReceiptNumber.Size = New System.Drawing.Size(161, 33)
        Me.lkbReceiptNumber.TabIndex = 444
        Me.lkbReceiptNumber.Tag = ""
        Me.lkbReceiptNumber.Text = "RECEIPT NUMBER"
        '
        'lkbPaymentType
        '
        Me.lkbPaymentType.AutoEllipsis = True
        Me.lkbPaymentType.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lkbPaymentType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lkbPaymentType.ComboItem = Nothing
        Me.lkbPaymentType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lkbPaymentType.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.lkbPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkbPaymentType.ForeColor = System.Drawing.Color.Black
        Me.lkbPaymentType.GlowColor = System.Drawing.Color.White
        Me.lkbPaymentType.ICP = False
        Me.lkbPaymentType.ICPComboCollectionName = ""
        Me.lkbPaymentType.ICPSelectionTitle = ""
        Me.lkbPaymentType.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.lkbPaymentType.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lkbPaymentType.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.lkbPaymentType.Location = New System.Drawing.Point(393, 160)
        Me.lkbPaymentType.Lookup = Nothing
        Me.lkbPaymentType.Name = "lkbPaymentType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lkbPaymentType, "PaymentType.PaymentTypeDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lkbPaymentType, "ThisPaymentType")
        Me.lkbPaymentType.Selected_Silent = False
        Me.lkbPaymentType.Size = New System.Drawing.Size(144, 33)
        Me.lkbPaymentType.TabIndex = 442
        Me.lkbPaymentType.Tag = ""
        Me.lkbPaymentType.Text = "PAYMENT TYPE"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.txtDefendantName)
        Me.Panel6.Controls.Add(Me.lblDefendantPartyID)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txtDefendantAddress1)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.txtDefendantAddress2)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.txtDefendantCity)
        Me.Panel6.Controls.Add(Me.Label18)
        Me.Panel6.Controls.Add(Me.txtDefendantCountry)
        Me.Panel6.Controls.Add(Me.txtDefendantState)
        Me.Panel6.Controls.Add(Me.txtDefendantZip)
        Me.Panel6.Controls.Add(Me.btnDefendantSearch)
        Me.Panel6.Controls.Add(Me.btnDefendantEditParty)
        Me.Panel6.Controls.Add(Me.btnDefendantClearParty)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 378)
        Me.Panel6.Name = "Panel6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel6, Nothing)
        Me.Panel6.Size = New System.Drawing.Size(685, 222)
        Me.Panel6.TabIndex = 506
        '
        'btnDefendantSearch
        '
        Me.btnDefendantSearch.AutoEllipsis = True
        Me.btnDefendantSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDefendantSearch.ComboItem = Nothing
        Me.btnDefendantSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDefendantSearch.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDefendantSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefendantSearch.ForeColor = System.Drawing.Color.Black
        Me.btnDefendantSearch.GlowColor = System.Drawing.Color.White
        Me.btnDefendantSearch.ICP = False
        Me.btnDefendantSearch.ICPComboCollectionName = ""
        Me.btnDefendantSearch.ICPSelectionTitle = ""
        Me.btnDefendantSearch.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnDefendantSearch.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDefendantSearch.Location = New System.Drawing.Point(538, 42)
        Me.btnDefendantSearch.Lookup = Nothing
        Me.btnDefendantSearch.Name = "btnDefendantSearch"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDefendantSearch, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDefendantSearch, Nothing)
        Me.btnDefendantSearch.Selected_Silent = False
        Me.btnDefendantSearch.Size = New System.Drawing.Size(117, 39)
        Me.btnDefendantSearch.TabIndex = 476
        Me.btnDefendantSearch.Text = "SEARCH"
        '
        'btnDefendantEditParty
        '
        Me.btnDefendantEditParty.AutoEllipsis = True
        Me.btnDefendantEditParty.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDefendantEditParty.ComboItem = Nothing
        Me.btnDefendantEditParty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDefendantEditParty.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDefendantEditParty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefendantEditParty.ForeColor = System.Drawing.Color.Black
        Me.btnDefendantEditParty.GlowColor = System.Drawing.Color.White
        Me.btnDefendantEditParty.ICP = False
        Me.btnDefendantEditParty.ICPComboCollectionName = ""
        Me.btnDefendantEditParty.ICPSelectionTitle = ""
        Me.btnDefendantEditParty.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnDefendantEditParty.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDefendantEditParty.Location = New System.Drawing.Point(538, 87)
        Me.btnDefendantEditParty.Lookup = Nothing
        Me.btnDefendantEditParty.Name = "btnDefendantEditParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDefendantEditParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDefendantEditParty, Nothing)
        Me.btnDefendantEditParty.Selected_Silent = False
        Me.btnDefendantEditParty.Size = New System.Drawing.Size(117, 39)
        Me.btnDefendantEditParty.TabIndex = 477
        Me.btnDefendantEditParty.Text = "EDIT PARTY"
        '
        'btnDefendantClearParty
        '
        Me.btnDefendantClearParty.AutoEllipsis = True
        Me.btnDefendantClearParty.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDefendantClearParty.ComboItem = Nothing
        Me.btnDefendantClearParty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDefendantClearParty.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDefendantClearParty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefendantClearParty.ForeColor = System.Drawing.Color.Black
        Me.btnDefendantClearParty.GlowColor = System.Drawing.Color.White
        Me.btnDefendantClearParty.ICP = False
        Me.btnDefendantClearParty.ICPComboCollectionName = ""
        Me.btnDefendantClearParty.ICPSelectionTitle = ""
        Me.btnDefendantClearParty.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnDefendantClearParty.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDefendantClearParty.Location = New System.Drawing.Point(538, 132)
        Me.btnDefendantClearParty.Lookup = Nothing
        Me.btnDefendantClearParty.Name = "btnDefendantClearParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDefendantClearParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDefendantClearParty, Nothing)
        Me.btnDefendantClearParty.Selected_Silent = False
        Me.btnDefendantClearParty.Size = New System.Drawing.Size(120, 39)
        Me.btnDefendantClearParty.TabIndex = 478
        Me.btnDefendantClearParty.Text = "CLEAR PARTY"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.txtDepositorName)
        Me.Panel5.Controls.Add(Me.lblDepositorPartyID)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Controls.Add(Me.txtDepositorAddress1)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.txtDepositorAddress2)
        Me.Panel5.Controls.Add(Me.chkSameAsDefendant)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Controls.Add(Me.txtDepositorCity)
        Me.Panel5.Controls.Add(Me.txtPartyCode)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.txtDepositorCountry)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.txtDepositorState)
        Me.Panel5.Controls.Add(Me.txtDepositorZip)
        Me.Panel5.Controls.Add(Me.btnDepositorClearParty)
        Me.Panel5.Controls.Add(Me.btnDepositorSearch)
        Me.Panel5.Controls.Add(Me.btnDepositorEditParty)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 601)
        Me.Panel5.Name = "Panel5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel5, Nothing)
        Me.Panel5.Size = New System.Drawing.Size(685, 253)
        Me.Panel5.TabIndex = 505
        '
        'btnDepositorClearParty
        '
        Me.btnDepositorClearParty.AutoEllipsis = True
        Me.btnDepositorClearParty.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDepositorClearParty.ComboItem = Nothing
        Me.btnDepositorClearParty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDepositorClearParty.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDepositorClearParty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepositorClearParty.ForeColor = System.Drawing.Color.Black
        Me.btnDepositorClearParty.GlowColor = System.Drawing.Color.White
        Me.btnDepositorClearParty.ICP = False
        Me.btnDepositorClearParty.ICPComboCollectionName = ""
        Me.btnDepositorClearParty.ICPSelectionTitle = ""
        Me.btnDepositorClearParty.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnDepositorClearParty.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDepositorClearParty.Location = New System.Drawing.Point(542, 129)
        Me.btnDepositorClearParty.Lookup = Nothing
        Me.btnDepositorClearParty.Name = "btnDepositorClearParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDepositorClearParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDepositorClearParty, Nothing)
        Me.btnDepositorClearParty.Selected_Silent = False
        Me.btnDepositorClearParty.Size = New System.Drawing.Size(120, 39)
        Me.btnDepositorClearParty.TabIndex = 496
        Me.btnDepositorClearParty.Text = "CLEAR PARTY"
        '
        'btnDepositorSearch
        '
        Me.btnDepositorSearch.AutoEllipsis = True
        Me.btnDepositorSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDepositorSearch.ComboItem = Nothing
        Me.btnDepositorSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDepositorSearch.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDepositorSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepositorSearch.ForeColor = System.Drawing.Color.Black
        Me.btnDepositorSearch.GlowColor = System.Drawing.Color.White
        Me.btnDepositorSearch.ICP = False
        Me.btnDepositorSearch.ICPComboCollectionName = ""
        Me.btnDepositorSearch.ICPSelectionTitle = ""
        Me.btnDepositorSearch.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnDepositorSearch.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDepositorSearch.Location = New System.Drawing.Point(542, 39)
        Me.btnDepositorSearch.Lookup = Nothing
        Me.btnDepositorSearch.Name = "btnDepositorSearch"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDepositorSearch, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDepositorSearch, Nothing)
        Me.btnDepositorSearch.Selected_Silent = False
        Me.btnDepositorSearch.Size = New System.Drawing.Size(117, 39)
        Me.btnDepositorSearch.TabIndex = 494
        Me.btnDepositorSearch.Text = "SEARCH"
        '
        'btnDepositorEditParty
        '
        Me.btnDepositorEditParty.AutoEllipsis = True
        Me.btnDepositorEditParty.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDepositorEditParty.ComboItem = Nothing
        Me.btnDepositorEditParty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDepositorEditParty.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDepositorEditParty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepositorEditParty.ForeColor = System.Drawing.Color.Black
        Me.btnDepositorEditParty.GlowColor = System.Drawing.Color.White
        Me.btnDepositorEditParty.ICP = False
        Me.btnDepositorEditParty.ICPComboCollectionName = ""
        Me.btnDepositorEditParty.ICPSelectionTitle = ""
        Me.btnDepositorEditParty.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.btnDepositorEditParty.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDepositorEditParty.Location = New System.Drawing.Point(542, 84)
        Me.btnDepositorEditParty.Lookup = Nothing
        Me.btnDepositorEditParty.Name = "btnDepositorEditParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDepositorEditParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDepositorEditParty, Nothing)
        Me.btnDepositorEditParty.Selected_Silent = False
        Me.btnDepositorEditParty.Size = New System.Drawing.Size(117, 39)
        Me.btnDepositorEditParty.TabIndex = 495
        Me.btnDepositorEditParty.Text = "EDIT PARTY"
        '
        'ucCaseBond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlRelatedCases)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel7)
        Me.Name = "ucCaseBond"
        Me.Size = New System.Drawing.Size(685, 700)
        Me.pnlRelatedCases.ResumeLayout(False)
        CType(Me.fgRelatedCaseBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
