<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseGeneralHeaderCivil
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    'USERCONTROL overrides dispose to clean up component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not fenriZaClassAssigner1 Is Nothing Then
                fenriZaClassAssigner1.Dispose()
            End If
            If TypeOf Me.ParentForm Is FENRIZA.DradaNo.FENRIZAForm Then
                Dim parentFenrizaForm As FENRIZA.DradaNo.FENRIZAForm = CType(Me.ParentForm, FENRIZA.DradaNo.FENRIZAForm)
                If parentFenrizaForm IsNot Nothing Then
                    RemoveHandler parentFenrizaForm.KeyDown, AddressOf MyBase.DoParentKeyDown
                    RemoveHandler parentFenrizaForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
                End If
            End If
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
        Me.components = New System.ComponentModel.Container
        Me.pnlThumbnail = New System.Windows.Forms.Panel
        Me.chkTotalCase = New System.Windows.Forms.CheckBox
        Me.pnlAppeal = New System.Windows.Forms.Panel
        Me.lblLowerTrib = New System.Windows.Forms.Label
        Me.txtLowerTrib = New System.Windows.Forms.TextBox
        Me.lblSentToCollections = New System.Windows.Forms.Label
        Me.pdbVerdictDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlComplexCase = New System.Windows.Forms.Panel
        Me.ptgdbComplexCaseDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlSubType_Probate = New System.Windows.Forms.Panel
        Me.chkHeirs = New System.Windows.Forms.CheckBox
        Me.chkEstateTax = New System.Windows.Forms.CheckBox
        Me.pdbLettersOfAdministrationDate_Probate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEstateAmount = New System.Windows.Forms.TextBox
        Me.pnlSubType_Guardianship = New System.Windows.Forms.Panel
        Me.pdbLettersOfAdministrationDate_Guardianship = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlSubType_Foreclosure = New System.Windows.Forms.Panel
        Me.pdbForeclosureSaleDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.pdbTitleIssuedDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pdbJudgementDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlSubType_SmallClaims = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtInterest = New System.Windows.Forms.TextBox
        Me.txtAttorneyFees = New System.Windows.Forms.TextBox
        Me.txtServiceOfProcess = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnManageReopens = New System.Windows.Forms.Button
        Me.lblViewEditReopenCharges = New System.Windows.Forms.Label
        Me.pttCaseType = New FENRIZA.GalsaLix.CourtTranslatedLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtJudgmentAmount = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.lblCrossReferenceCaseNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkJury = New System.Windows.Forms.CheckBox
        Me.chkContested = New System.Windows.Forms.CheckBox
        Me.chkSentToCollection = New System.Windows.Forms.CheckBox
        Me.ptgdbClosedDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.ptgdbReopenedCloseDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.fenrizaReopenDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.luCaseStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.luReopenReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblClosedDate = New System.Windows.Forms.Label
        Me.lblReopenedClosedDate = New System.Windows.Forms.Label
        Me.lblReOpenReason = New System.Windows.Forms.Label
        Me.lblReopenDate = New System.Windows.Forms.Label
        Me.lblAlerts2 = New System.Windows.Forms.Label
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.pdbFileDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.lblBalance2 = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblAlerts = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblFileDate = New System.Windows.Forms.Label
        Me.lblJudgmentAmount = New System.Windows.Forms.Label
        Me.txtClaimAmount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.OrgReopenGroupBox = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblOrgReopenCloseDate = New System.Windows.Forms.Label
        Me.lblOrgReopenDate = New System.Windows.Forms.Label
        Me.lblOrgReopenReason = New System.Windows.Forms.Label
        Me.fenriZaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlThumbnail.SuspendLayout()
        Me.pnlAppeal.SuspendLayout()
        Me.pnlComplexCase.SuspendLayout()
        Me.pnlSubType_Probate.SuspendLayout()
        Me.pnlSubType_Guardianship.SuspendLayout()
        Me.pnlSubType_Foreclosure.SuspendLayout()
        Me.pnlSubType_SmallClaims.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OrgReopenGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlThumbnail
        '
        Me.pnlThumbnail.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlThumbnail.Controls.Add(Me.chkTotalCase)
        Me.pnlThumbnail.Controls.Add(Me.pnlAppeal)
        Me.pnlThumbnail.Controls.Add(Me.lblSentToCollections)
        Me.pnlThumbnail.Controls.Add(Me.pdbVerdictDate)
        Me.pnlThumbnail.Controls.Add(Me.Label15)
        Me.pnlThumbnail.Controls.Add(Me.pnlComplexCase)
        Me.pnlThumbnail.Controls.Add(Me.pnlSubType_Probate)
        Me.pnlThumbnail.Controls.Add(Me.pnlSubType_Guardianship)
        Me.pnlThumbnail.Controls.Add(Me.pnlSubType_Foreclosure)
        Me.pnlThumbnail.Controls.Add(Me.pnlSubType_SmallClaims)
        Me.pnlThumbnail.Controls.Add(Me.btnManageReopens)
        Me.pnlThumbnail.Controls.Add(Me.lblViewEditReopenCharges)
        Me.pnlThumbnail.Controls.Add(Me.pttCaseType)
        Me.pnlThumbnail.Controls.Add(Me.Label4)
        Me.pnlThumbnail.Controls.Add(Me.txtJudgmentAmount)
        Me.pnlThumbnail.Controls.Add(Me.Label3)
        Me.pnlThumbnail.Controls.Add(Me.txtRemark)
        Me.pnlThumbnail.Controls.Add(Me.lblCrossReferenceCaseNumber)
        Me.pnlThumbnail.Controls.Add(Me.Label1)
        Me.pnlThumbnail.Controls.Add(Me.chkJury)
        Me.pnlThumbnail.Controls.Add(Me.chkContested)
        Me.pnlThumbnail.Controls.Add(Me.chkSentToCollection)
        Me.pnlThumbnail.Controls.Add(Me.ptgdbClosedDate)
        Me.pnlThumbnail.Controls.Add(Me.ptgdbReopenedCloseDate)
        Me.pnlThumbnail.Controls.Add(Me.fenrizaReopenDate)
        Me.pnlThumbnail.Controls.Add(Me.luCaseStatus)
        Me.pnlThumbnail.Controls.Add(Me.luReopenReason)
        Me.pnlThumbnail.Controls.Add(Me.lblClosedDate)
        Me.pnlThumbnail.Controls.Add(Me.lblReopenedClosedDate)
        Me.pnlThumbnail.Controls.Add(Me.lblReOpenReason)
        Me.pnlThumbnail.Controls.Add(Me.lblReopenDate)
        Me.pnlThumbnail.Controls.Add(Me.lblAlerts2)
        Me.pnlThumbnail.Controls.Add(Me.picHelp)
        Me.pnlThumbnail.Controls.Add(Me.pdbFileDate)
        Me.pnlThumbnail.Controls.Add(Me.lblBalance2)
        Me.pnlThumbnail.Controls.Add(Me.lblBalance)
        Me.pnlThumbnail.Controls.Add(Me.lblAlerts)
        Me.pnlThumbnail.Controls.Add(Me.lblStatus)
        Me.pnlThumbnail.Controls.Add(Me.lblFileDate)
        Me.pnlThumbnail.Controls.Add(Me.lblJudgmentAmount)
        Me.pnlThumbnail.Controls.Add(Me.txtClaimAmount)
        Me.pnlThumbnail.Controls.Add(Me.Label2)
        Me.pnlThumbnail.Controls.Add(Me.OrgReopenGroupBox)
        Me.pnlThumbnail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlThumbnail.Location = New System.Drawing.Point(0, 0)
        Me.pnlThumbnail.Name = "pnlThumbnail"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlThumbnail, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlThumbnail, "")
        Me.pnlThumbnail.Size = New System.Drawing.Size(1227, 129)
        Me.pnlThumbnail.TabIndex = 0
        '
        'chkTotalCase
        '
        Me.chkTotalCase.AutoSize = True
        Me.chkTotalCase.Checked = True
        Me.chkTotalCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTotalCase.Enabled = False
        Me.chkTotalCase.Location = New System.Drawing.Point(1133, 43)
        Me.chkTotalCase.Name = "chkTotalCase"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkTotalCase, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkTotalCase, Nothing)
        Me.chkTotalCase.Size = New System.Drawing.Size(77, 17)
        Me.chkTotalCase.TabIndex = 103
        Me.chkTotalCase.Text = "Total Case"
        Me.chkTotalCase.UseVisualStyleBackColor = True
        Me.chkTotalCase.Visible = False
        '
        'pnlAppeal
        '
        Me.pnlAppeal.Controls.Add(Me.lblLowerTrib)
        Me.pnlAppeal.Controls.Add(Me.txtLowerTrib)
        Me.pnlAppeal.Location = New System.Drawing.Point(937, 100)
        Me.pnlAppeal.Name = "pnlAppeal"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlAppeal, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAppeal, Nothing)
        Me.pnlAppeal.Size = New System.Drawing.Size(245, 26)
        Me.pnlAppeal.TabIndex = 100
        Me.pnlAppeal.Visible = False
        '
        'lblLowerTrib
        '
        Me.lblLowerTrib.AutoSize = True
        Me.lblLowerTrib.Location = New System.Drawing.Point(6, 9)
        Me.lblLowerTrib.Name = "lblLowerTrib"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblLowerTrib, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblLowerTrib, Nothing)
        Me.lblLowerTrib.Size = New System.Drawing.Size(114, 13)
        Me.lblLowerTrib.TabIndex = 98
        Me.lblLowerTrib.Text = "Lower Tribunal Case#:"
        '
        'txtLowerTrib
        '
        Me.txtLowerTrib.Location = New System.Drawing.Point(126, 3)
        Me.txtLowerTrib.Name = "txtLowerTrib"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtLowerTrib, "LowerTribunalCaseNumber")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtLowerTrib, "CaseObject")
        Me.txtLowerTrib.Size = New System.Drawing.Size(114, 20)
        Me.txtLowerTrib.TabIndex = 99
        '
        'lblSentToCollections
        '
        Me.lblSentToCollections.AutoSize = True
        Me.lblSentToCollections.Location = New System.Drawing.Point(554, 81)
        Me.lblSentToCollections.Name = "lblSentToCollections"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblSentToCollections, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentToCollections, Nothing)
        Me.lblSentToCollections.Size = New System.Drawing.Size(166, 13)
        Me.lblSentToCollections.TabIndex = 97
        Me.lblSentToCollections.Text = "Sent To Collections (04/01/2008)"
        '
        'pdbVerdictDate
        '
        Me.pdbVerdictDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbVerdictDate.IsInFrmScanBatch = False
        Me.pdbVerdictDate.Location = New System.Drawing.Point(817, 104)
        Me.pdbVerdictDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbVerdictDate.MinDate = New Date(CType(0, Long))
        Me.pdbVerdictDate.Name = "pdbVerdictDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbVerdictDate, "VerdictDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbVerdictDate, "CaseObject")
        Me.pdbVerdictDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbVerdictDate.TabIndex = 95
        Me.pdbVerdictDate.Value = New Date(CType(0, Long))
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(742, 109)
        Me.Label15.Name = "Label15"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label15, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, Nothing)
        Me.Label15.Size = New System.Drawing.Size(69, 13)
        Me.Label15.TabIndex = 96
        Me.Label15.Text = "Verdict Date:"
        '
        'pnlComplexCase
        '
        Me.pnlComplexCase.Controls.Add(Me.ptgdbComplexCaseDate)
        Me.pnlComplexCase.Controls.Add(Me.Label14)
        Me.pnlComplexCase.Location = New System.Drawing.Point(534, 97)
        Me.pnlComplexCase.Name = "pnlComplexCase"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlComplexCase, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlComplexCase, Nothing)
        Me.pnlComplexCase.Size = New System.Drawing.Size(212, 27)
        Me.pnlComplexCase.TabIndex = 94
        '
        'ptgdbComplexCaseDate
        '
        Me.ptgdbComplexCaseDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbComplexCaseDate.IsInFrmScanBatch = False
        Me.ptgdbComplexCaseDate.Location = New System.Drawing.Point(89, 4)
        Me.ptgdbComplexCaseDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbComplexCaseDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbComplexCaseDate.Name = "ptgdbComplexCaseDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptgdbComplexCaseDate, "ComplexCaseDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbComplexCaseDate, "CaseObject")
        Me.ptgdbComplexCaseDate.Size = New System.Drawing.Size(90, 21)
        Me.ptgdbComplexCaseDate.TabIndex = 69
        Me.ptgdbComplexCaseDate.Value = New Date(CType(0, Long))
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 7)
        Me.Label14.Name = "Label14"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label14, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, Nothing)
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "Complex Case:"
        '
        'pnlSubType_Probate
        '
        Me.pnlSubType_Probate.Controls.Add(Me.chkHeirs)
        Me.pnlSubType_Probate.Controls.Add(Me.chkEstateTax)
        Me.pnlSubType_Probate.Controls.Add(Me.pdbLettersOfAdministrationDate_Probate)
        Me.pnlSubType_Probate.Controls.Add(Me.Label11)
        Me.pnlSubType_Probate.Controls.Add(Me.Label10)
        Me.pnlSubType_Probate.Controls.Add(Me.txtEstateAmount)
        Me.pnlSubType_Probate.Location = New System.Drawing.Point(320, 30)
        Me.pnlSubType_Probate.Name = "pnlSubType_Probate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlSubType_Probate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSubType_Probate, Nothing)
        Me.pnlSubType_Probate.Size = New System.Drawing.Size(210, 96)
        Me.pnlSubType_Probate.TabIndex = 92
        '
        'chkHeirs
        '
        Me.chkHeirs.AutoSize = True
        Me.chkHeirs.Location = New System.Drawing.Point(19, 73)
        Me.chkHeirs.Name = "chkHeirs"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkHeirs, "Heirs")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkHeirs, "CaseObject")
        Me.chkHeirs.Size = New System.Drawing.Size(50, 17)
        Me.chkHeirs.TabIndex = 11
        Me.chkHeirs.Text = "Heirs"
        Me.chkHeirs.UseVisualStyleBackColor = True
        '
        'chkEstateTax
        '
        Me.chkEstateTax.AutoSize = True
        Me.chkEstateTax.Location = New System.Drawing.Point(19, 50)
        Me.chkEstateTax.Name = "chkEstateTax"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkEstateTax, "EstateTax")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkEstateTax, "CaseObject")
        Me.chkEstateTax.Size = New System.Drawing.Size(77, 17)
        Me.chkEstateTax.TabIndex = 10
        Me.chkEstateTax.Text = "Estate Tax"
        Me.chkEstateTax.UseVisualStyleBackColor = True
        '
        'pdbLettersOfAdministrationDate_Probate
        '
        Me.pdbLettersOfAdministrationDate_Probate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbLettersOfAdministrationDate_Probate.IsInFrmScanBatch = False
        Me.pdbLettersOfAdministrationDate_Probate.Location = New System.Drawing.Point(106, 26)
        Me.pdbLettersOfAdministrationDate_Probate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbLettersOfAdministrationDate_Probate.MinDate = New Date(CType(0, Long))
        Me.pdbLettersOfAdministrationDate_Probate.Name = "pdbLettersOfAdministrationDate_Probate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbLettersOfAdministrationDate_Probate, "LettersOfAdministrationDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbLettersOfAdministrationDate_Probate, "CaseObject")
        Me.pdbLettersOfAdministrationDate_Probate.Size = New System.Drawing.Size(90, 21)
        Me.pdbLettersOfAdministrationDate_Probate.TabIndex = 9
        Me.pdbLettersOfAdministrationDate_Probate.Value = New Date(CType(0, Long))
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 30)
        Me.Label11.Name = "Label11"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Letters of Admin:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 7)
        Me.Label10.Name = "Label10"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Estate Amount:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEstateAmount
        '
        Me.txtEstateAmount.Location = New System.Drawing.Point(106, 2)
        Me.txtEstateAmount.Name = "txtEstateAmount"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtEstateAmount, "EstateAmount")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtEstateAmount, "CaseObject")
        Me.fenriZaClassAssigner1.SetFENRIZADisplayFormat(Me.txtEstateAmount, "#,##0.00")
        Me.txtEstateAmount.Size = New System.Drawing.Size(90, 20)
        Me.txtEstateAmount.TabIndex = 6
        '
        'pnlSubType_Guardianship
        '
        Me.pnlSubType_Guardianship.Controls.Add(Me.pdbLettersOfAdministrationDate_Guardianship)
        Me.pnlSubType_Guardianship.Controls.Add(Me.Label13)
        Me.pnlSubType_Guardianship.Location = New System.Drawing.Point(320, 7)
        Me.pnlSubType_Guardianship.Name = "pnlSubType_Guardianship"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlSubType_Guardianship, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSubType_Guardianship, Nothing)
        Me.pnlSubType_Guardianship.Size = New System.Drawing.Size(210, 119)
        Me.pnlSubType_Guardianship.TabIndex = 93
        '
        'pdbLettersOfAdministrationDate_Guardianship
        '
        Me.pdbLettersOfAdministrationDate_Guardianship.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbLettersOfAdministrationDate_Guardianship.IsInFrmScanBatch = False
        Me.pdbLettersOfAdministrationDate_Guardianship.Location = New System.Drawing.Point(106, 2)
        Me.pdbLettersOfAdministrationDate_Guardianship.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbLettersOfAdministrationDate_Guardianship.MinDate = New Date(CType(0, Long))
        Me.pdbLettersOfAdministrationDate_Guardianship.Name = "pdbLettersOfAdministrationDate_Guardianship"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbLettersOfAdministrationDate_Guardianship, "LettersOfAdministrationDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbLettersOfAdministrationDate_Guardianship, "CaseObject")
        Me.pdbLettersOfAdministrationDate_Guardianship.Size = New System.Drawing.Size(90, 21)
        Me.pdbLettersOfAdministrationDate_Guardianship.TabIndex = 9
        Me.pdbLettersOfAdministrationDate_Guardianship.Value = New Date(CType(0, Long))
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 6)
        Me.Label13.Name = "Label13"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(97, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Letters of Grdnshp:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSubType_Foreclosure
        '
        Me.pnlSubType_Foreclosure.Controls.Add(Me.pdbForeclosureSaleDate)
        Me.pnlSubType_Foreclosure.Controls.Add(Me.Label12)
        Me.pnlSubType_Foreclosure.Controls.Add(Me.pdbTitleIssuedDate)
        Me.pnlSubType_Foreclosure.Controls.Add(Me.Label6)
        Me.pnlSubType_Foreclosure.Controls.Add(Me.pdbJudgementDate)
        Me.pnlSubType_Foreclosure.Controls.Add(Me.Label5)
        Me.pnlSubType_Foreclosure.Location = New System.Drawing.Point(320, 54)
        Me.pnlSubType_Foreclosure.Name = "pnlSubType_Foreclosure"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlSubType_Foreclosure, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSubType_Foreclosure, Nothing)
        Me.pnlSubType_Foreclosure.Size = New System.Drawing.Size(210, 72)
        Me.pnlSubType_Foreclosure.TabIndex = 90
        '
        'pdbForeclosureSaleDate
        '
        Me.pdbForeclosureSaleDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbForeclosureSaleDate.IsInFrmScanBatch = False
        Me.pdbForeclosureSaleDate.Location = New System.Drawing.Point(106, 47)
        Me.pdbForeclosureSaleDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbForeclosureSaleDate.MinDate = New Date(CType(0, Long))
        Me.pdbForeclosureSaleDate.Name = "pdbForeclosureSaleDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbForeclosureSaleDate, "ForeclosureSaleDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbForeclosureSaleDate, "CaseObject")
        Me.pdbForeclosureSaleDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbForeclosureSaleDate.TabIndex = 13
        Me.pdbForeclosureSaleDate.Value = New Date(CType(0, Long))
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(47, 50)
        Me.Label12.Name = "Label12"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Sale Date:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pdbTitleIssuedDate
        '
        Me.pdbTitleIssuedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbTitleIssuedDate.IsInFrmScanBatch = False
        Me.pdbTitleIssuedDate.Location = New System.Drawing.Point(106, 24)
        Me.pdbTitleIssuedDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbTitleIssuedDate.MinDate = New Date(CType(0, Long))
        Me.pdbTitleIssuedDate.Name = "pdbTitleIssuedDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbTitleIssuedDate, "TitleIssueDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbTitleIssuedDate, "CaseObject")
        Me.pdbTitleIssuedDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbTitleIssuedDate.TabIndex = 11
        Me.pdbTitleIssuedDate.Value = New Date(CType(0, Long))
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(40, 27)
        Me.Label6.Name = "Label6"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Title Issued:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pdbJudgementDate
        '
        Me.pdbJudgementDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbJudgementDate.IsInFrmScanBatch = False
        Me.pdbJudgementDate.Location = New System.Drawing.Point(106, 1)
        Me.pdbJudgementDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbJudgementDate.MinDate = New Date(CType(0, Long))
        Me.pdbJudgementDate.Name = "pdbJudgementDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbJudgementDate, "JudgmentDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbJudgementDate, "CaseObject")
        Me.pdbJudgementDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbJudgementDate.TabIndex = 9
        Me.pdbJudgementDate.Value = New Date(CType(0, Long))
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 6)
        Me.Label5.Name = "Label5"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Judgment Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSubType_SmallClaims
        '
        Me.pnlSubType_SmallClaims.Controls.Add(Me.Label9)
        Me.pnlSubType_SmallClaims.Controls.Add(Me.txtInterest)
        Me.pnlSubType_SmallClaims.Controls.Add(Me.txtAttorneyFees)
        Me.pnlSubType_SmallClaims.Controls.Add(Me.txtServiceOfProcess)
        Me.pnlSubType_SmallClaims.Controls.Add(Me.Label7)
        Me.pnlSubType_SmallClaims.Controls.Add(Me.Label8)
        Me.pnlSubType_SmallClaims.Location = New System.Drawing.Point(320, 54)
        Me.pnlSubType_SmallClaims.Name = "pnlSubType_SmallClaims"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlSubType_SmallClaims, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSubType_SmallClaims, Nothing)
        Me.pnlSubType_SmallClaims.Size = New System.Drawing.Size(210, 72)
        Me.pnlSubType_SmallClaims.TabIndex = 91
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(58, 52)
        Me.Label9.Name = "Label9"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Interest:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInterest
        '
        Me.txtInterest.Location = New System.Drawing.Point(106, 49)
        Me.txtInterest.Name = "txtInterest"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtInterest, "Interest")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtInterest, "CaseObject")
        Me.fenriZaClassAssigner1.SetFENRIZADisplayFormat(Me.txtInterest, "#,##0.00")
        Me.txtInterest.Size = New System.Drawing.Size(90, 20)
        Me.txtInterest.TabIndex = 13
        '
        'txtAttorneyFees
        '
        Me.txtAttorneyFees.Location = New System.Drawing.Point(106, 26)
        Me.txtAttorneyFees.Name = "txtAttorneyFees"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtAttorneyFees, "AttorneyFees")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtAttorneyFees, "CaseObject")
        Me.fenriZaClassAssigner1.SetFENRIZADisplayFormat(Me.txtAttorneyFees, "#,##0.00")
        Me.txtAttorneyFees.Size = New System.Drawing.Size(90, 20)
        Me.txtAttorneyFees.TabIndex = 12
        '
        'txtServiceOfProcess
        '
        Me.txtServiceOfProcess.Location = New System.Drawing.Point(106, 3)
        Me.txtServiceOfProcess.Name = "txtServiceOfProcess"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtServiceOfProcess, "ServiceOfProcess")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtServiceOfProcess, "CaseObject")
        Me.fenriZaClassAssigner1.SetFENRIZADisplayFormat(Me.txtServiceOfProcess, "#,##0.00")
        Me.txtServiceOfProcess.Size = New System.Drawing.Size(90, 20)
        Me.txtServiceOfProcess.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 30)
        Me.Label7.Name = "Label7"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Attorney Fees:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Service of Process:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnManageReopens
        '
        Me.btnManageReopens.Location = New System.Drawing.Point(817, 79)
        Me.btnManageReopens.Name = "btnManageReopens"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnManageReopens, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnManageReopens, Nothing)
        Me.btnManageReopens.Size = New System.Drawing.Size(114, 23)
        Me.btnManageReopens.TabIndex = 13
        Me.btnManageReopens.TabStop = False
        Me.btnManageReopens.Text = "Manage Reopens"
        Me.btnManageReopens.UseVisualStyleBackColor = True
        '
        'lblViewEditReopenCharges
        '
        Me.lblViewEditReopenCharges.AutoSize = True
        Me.lblViewEditReopenCharges.ForeColor = System.Drawing.Color.Blue
        Me.lblViewEditReopenCharges.Location = New System.Drawing.Point(946, 35)
        Me.lblViewEditReopenCharges.Name = "lblViewEditReopenCharges"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblViewEditReopenCharges, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblViewEditReopenCharges, Nothing)
        Me.lblViewEditReopenCharges.Size = New System.Drawing.Size(136, 13)
        Me.lblViewEditReopenCharges.TabIndex = 89
        Me.lblViewEditReopenCharges.Text = "View/Edit Reopen Charges"
        Me.lblViewEditReopenCharges.Visible = False
        '
        'pttCaseType
        '
        Me.pttCaseType.AutoEllipsis = True
        Me.pttCaseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pttCaseType.Location = New System.Drawing.Point(77, 36)
        Me.pttCaseType.Name = "pttCaseType"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pttCaseType, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pttCaseType, "")
        Me.pttCaseType.FENRIZADisplayClass = ""
        Me.pttCaseType.FENRIZADisplayField = ""
        Me.pttCaseType.FENRIZAFilter.Field = Nothing
        Me.pttCaseType.FENRIZAFilter.Value = Nothing
        Me.pttCaseType.FENRIZAValueMember = "CaseTypeID"
        Me.pttCaseType.Size = New System.Drawing.Size(236, 13)
        Me.pttCaseType.TabIndex = 1
        Me.pttCaseType.Text = "Case Type................................."
        Me.pttCaseType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pttCaseType.Value = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 36)
        Me.Label4.Name = "Label4"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label4, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, "")
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "Case Type:"
        '
        'txtJudgmentAmount
        '
        Me.txtJudgmentAmount.Location = New System.Drawing.Point(426, 33)
        Me.txtJudgmentAmount.Name = "txtJudgmentAmount"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtJudgmentAmount, "JudgmentAmount")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtJudgmentAmount, "CaseObject")
        Me.fenriZaClassAssigner1.SetFENRIZADisplayFormat(Me.txtJudgmentAmount, "#,##0.00")
        Me.txtJudgmentAmount.Size = New System.Drawing.Size(90, 20)
        Me.txtJudgmentAmount.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 60)
        Me.Label3.Name = "Label3"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label3, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, "")
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Remarks:"
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.Location = New System.Drawing.Point(16, 74)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtRemark, "Remark")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtRemark, "CaseObject")
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(297, 50)
        Me.txtRemark.TabIndex = 14
        '
        'lblCrossReferenceCaseNumber
        '
        Me.lblCrossReferenceCaseNumber.AutoEllipsis = True
        Me.lblCrossReferenceCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCrossReferenceCaseNumber.Location = New System.Drawing.Point(1045, 81)
        Me.lblCrossReferenceCaseNumber.Name = "lblCrossReferenceCaseNumber"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblCrossReferenceCaseNumber, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblCrossReferenceCaseNumber, "CaseObject")
        Me.lblCrossReferenceCaseNumber.Size = New System.Drawing.Size(137, 17)
        Me.lblCrossReferenceCaseNumber.TabIndex = 2
        Me.lblCrossReferenceCaseNumber.Text = "NONE"
        Me.lblCrossReferenceCaseNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCrossReferenceCaseNumber.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(953, 83)
        Me.Label1.Name = "Label1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Cross Ref Case:"
        Me.Label1.Visible = False
        '
        'chkJury
        '
        Me.chkJury.AutoSize = True
        Me.chkJury.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkJury.Location = New System.Drawing.Point(256, 10)
        Me.chkJury.Name = "chkJury"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkJury, "Jury")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkJury, "CaseObject")
        Me.chkJury.Size = New System.Drawing.Size(45, 17)
        Me.chkJury.TabIndex = 4
        Me.chkJury.Text = "Jury"
        Me.chkJury.UseVisualStyleBackColor = True
        '
        'chkContested
        '
        Me.chkContested.AutoSize = True
        Me.chkContested.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkContested.Location = New System.Drawing.Point(176, 10)
        Me.chkContested.Name = "chkContested"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkContested, "Contested")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkContested, "CaseObject")
        Me.chkContested.Size = New System.Drawing.Size(74, 17)
        Me.chkContested.TabIndex = 3
        Me.chkContested.Text = "Contested"
        Me.chkContested.UseVisualStyleBackColor = True
        '
        'chkSentToCollection
        '
        Me.chkSentToCollection.Location = New System.Drawing.Point(539, 79)
        Me.chkSentToCollection.Name = "chkSentToCollection"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkSentToCollection, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkSentToCollection, Nothing)
        Me.chkSentToCollection.Size = New System.Drawing.Size(14, 18)
        Me.chkSentToCollection.TabIndex = 9
        Me.chkSentToCollection.UseVisualStyleBackColor = True
        '
        'ptgdbClosedDate
        '
        Me.ptgdbClosedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbClosedDate.IsInFrmScanBatch = False
        Me.ptgdbClosedDate.Location = New System.Drawing.Point(610, 33)
        Me.ptgdbClosedDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbClosedDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbClosedDate.Name = "ptgdbClosedDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptgdbClosedDate, "CaseCloseDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbClosedDate, "CaseObject")
        Me.ptgdbClosedDate.Size = New System.Drawing.Size(92, 21)
        Me.ptgdbClosedDate.TabIndex = 8
        Me.ptgdbClosedDate.Value = New Date(CType(0, Long))
        '
        'ptgdbReopenedCloseDate
        '
        Me.ptgdbReopenedCloseDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbReopenedCloseDate.IsInFrmScanBatch = False
        Me.ptgdbReopenedCloseDate.Location = New System.Drawing.Point(817, 56)
        Me.ptgdbReopenedCloseDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbReopenedCloseDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbReopenedCloseDate.Name = "ptgdbReopenedCloseDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ptgdbReopenedCloseDate, "ReOpenCloseDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbReopenedCloseDate, "CaseObject")
        Me.ptgdbReopenedCloseDate.Size = New System.Drawing.Size(90, 21)
        Me.ptgdbReopenedCloseDate.TabIndex = 12
        Me.ptgdbReopenedCloseDate.Value = New Date(CType(0, Long))
        '
        'fenrizaReopenDate
        '
        Me.fenrizaReopenDate.BackColor = System.Drawing.Color.AliceBlue
        Me.fenrizaReopenDate.IsInFrmScanBatch = False
        Me.fenrizaReopenDate.Location = New System.Drawing.Point(817, 32)
        Me.fenrizaReopenDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.fenrizaReopenDate.MinDate = New Date(CType(0, Long))
        Me.fenrizaReopenDate.Name = "fenrizaReopenDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.fenrizaReopenDate, "ReOpenDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.fenrizaReopenDate, "CaseObject")
        Me.fenrizaReopenDate.Size = New System.Drawing.Size(90, 21)
        Me.fenrizaReopenDate.TabIndex = 11
        Me.fenrizaReopenDate.Value = New Date(CType(0, Long))
        '
        'luCaseStatus
        '
        Me.luCaseStatus.AllowedLookupCodes = ""
        Me.fenriZaClassAssigner1.SetAutoSave(Me.luCaseStatus, False)
        Me.luCaseStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionOnly
        Me.luCaseStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.FromSearch
        Me.luCaseStatus.FormattingEnabled = True
        Me.luCaseStatus.InGrid = False
        Me.luCaseStatus.Location = New System.Drawing.Point(610, 8)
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
        Me.luCaseStatus.TabIndex = 7
        '
        'luReopenReason
        '
        Me.luReopenReason.AllowedLookupCodes = ""
        Me.luReopenReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luReopenReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.CodeAndDescription
        Me.luReopenReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.FromSearch
        Me.luReopenReason.FormattingEnabled = True
        Me.luReopenReason.InGrid = False
        Me.luReopenReason.Location = New System.Drawing.Point(817, 8)
        Me.luReopenReason.LookupGroup = "ReopenReason"
        Me.luReopenReason.MaxWidth = 393
        Me.luReopenReason.Name = "luReopenReason"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.luReopenReason, "ReOpenReason")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.luReopenReason, "CaseObject")
        Me.luReopenReason.ReadOnly = False
        Me.luReopenReason.SelectedCode = ""
        Me.luReopenReason.SelectedItem = Nothing
        Me.luReopenReason.SelectedValue = ""
        Me.luReopenReason.Size = New System.Drawing.Size(393, 21)
        Me.luReopenReason.TabAfterSelection = False
        Me.luReopenReason.TabIndex = 10
        '
        'lblClosedDate
        '
        Me.lblClosedDate.AutoSize = True
        Me.lblClosedDate.Location = New System.Drawing.Point(538, 37)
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
        Me.lblReopenedClosedDate.Location = New System.Drawing.Point(702, 60)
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
        Me.lblReOpenReason.Location = New System.Drawing.Point(721, 11)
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
        Me.lblReopenDate.Location = New System.Drawing.Point(737, 37)
        Me.lblReopenDate.Name = "lblReopenDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblReopenDate, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblReopenDate, Nothing)
        Me.lblReopenDate.Size = New System.Drawing.Size(74, 13)
        Me.lblReopenDate.TabIndex = 62
        Me.lblReopenDate.Text = "Reopen Date:"
        '
        'lblAlerts2
        '
        Me.lblAlerts2.AutoEllipsis = True
        Me.lblAlerts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlerts2.Location = New System.Drawing.Point(1019, 63)
        Me.lblAlerts2.Name = "lblAlerts2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts2, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts2, "")
        Me.lblAlerts2.Size = New System.Drawing.Size(134, 17)
        Me.lblAlerts2.TabIndex = 30
        Me.lblAlerts2.Text = "NONE"
        Me.lblAlerts2.Visible = False
        '
        'picHelp
        '
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(3, 3)
        Me.picHelp.Name = "picHelp"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.picHelp, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.picHelp, "")
        Me.picHelp.Size = New System.Drawing.Size(16, 16)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 56
        Me.picHelp.TabStop = False
        '
        'pdbFileDate
        '
        Me.pdbFileDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbFileDate.IsInFrmScanBatch = False
        Me.pdbFileDate.Location = New System.Drawing.Point(80, 9)
        Me.pdbFileDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbFileDate.MinDate = New Date(CType(0, Long))
        Me.pdbFileDate.Name = "pdbFileDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pdbFileDate, "CaseOpenDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pdbFileDate, "CaseObject")
        Me.pdbFileDate.Size = New System.Drawing.Size(90, 21)
        Me.pdbFileDate.TabIndex = 0
        Me.pdbFileDate.Value = New Date(CType(0, Long))
        '
        'lblBalance2
        '
        Me.lblBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance2.Location = New System.Drawing.Point(613, 60)
        Me.lblBalance2.Name = "lblBalance2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblBalance2, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblBalance2, "")
        Me.lblBalance2.Size = New System.Drawing.Size(86, 14)
        Me.lblBalance2.TabIndex = 32
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Location = New System.Drawing.Point(534, 60)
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
        Me.lblAlerts.Location = New System.Drawing.Point(969, 63)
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
        Me.lblStatus.Location = New System.Drawing.Point(565, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, "")
        Me.lblStatus.Size = New System.Drawing.Size(40, 13)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Status:"
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(22, 12)
        Me.lblFileDate.Name = "lblFileDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblFileDate, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblFileDate, "")
        Me.lblFileDate.Size = New System.Drawing.Size(52, 13)
        Me.lblFileDate.TabIndex = 5
        Me.lblFileDate.Text = "File Date:"
        '
        'lblJudgmentAmount
        '
        Me.lblJudgmentAmount.Location = New System.Drawing.Point(328, 36)
        Me.lblJudgmentAmount.Name = "lblJudgmentAmount"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblJudgmentAmount, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudgmentAmount, "")
        Me.lblJudgmentAmount.Size = New System.Drawing.Size(95, 13)
        Me.lblJudgmentAmount.TabIndex = 79
        Me.lblJudgmentAmount.Text = "Judgment Amount:"
        Me.lblJudgmentAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtClaimAmount
        '
        Me.txtClaimAmount.Location = New System.Drawing.Point(426, 9)
        Me.txtClaimAmount.Name = "txtClaimAmount"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtClaimAmount, "ClaimAmount")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtClaimAmount, "CaseObject")
        Me.fenriZaClassAssigner1.SetFENRIZADisplayFormat(Me.txtClaimAmount, "#,##0.00")
        Me.txtClaimAmount.Size = New System.Drawing.Size(90, 20)
        Me.txtClaimAmount.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(349, 13)
        Me.Label2.Name = "Label2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label2, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "")
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Claim Amount:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OrgReopenGroupBox
        '
        Me.OrgReopenGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.OrgReopenGroupBox.Controls.Add(Me.Label16)
        Me.OrgReopenGroupBox.Controls.Add(Me.Label17)
        Me.OrgReopenGroupBox.Controls.Add(Me.Label18)
        Me.OrgReopenGroupBox.Controls.Add(Me.lblOrgReopenCloseDate)
        Me.OrgReopenGroupBox.Controls.Add(Me.lblOrgReopenDate)
        Me.OrgReopenGroupBox.Controls.Add(Me.lblOrgReopenReason)
        Me.OrgReopenGroupBox.Location = New System.Drawing.Point(705, 0)
        Me.OrgReopenGroupBox.Name = "OrgReopenGroupBox"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.OrgReopenGroupBox, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.OrgReopenGroupBox, Nothing)
        Me.OrgReopenGroupBox.Size = New System.Drawing.Size(235, 77)
        Me.OrgReopenGroupBox.TabIndex = 101
        Me.OrgReopenGroupBox.TabStop = False
        Me.OrgReopenGroupBox.Text = "Original Reopen"
        Me.OrgReopenGroupBox.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 37)
        Me.Label16.Name = "Label16"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label16, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label16, Nothing)
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Opened:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 57)
        Me.Label17.Name = "Label17"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label17, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label17, Nothing)
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Closed:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 16)
        Me.Label18.Name = "Label18"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label18, Nothing)
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label18, Nothing)
        Me.Label18.Size = New System.Drawing.Size(47, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Reason:"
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
        'ucCaseGeneralHeaderCivil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlThumbnail)
        Me.Name = "ucCaseGeneralHeaderCivil"
        Me.Size = New System.Drawing.Size(1227, 129)
        Me.pnlThumbnail.ResumeLayout(False)
        Me.pnlThumbnail.PerformLayout()
        Me.pnlAppeal.ResumeLayout(False)
        Me.pnlAppeal.PerformLayout()
        Me.pnlComplexCase.ResumeLayout(False)
        Me.pnlComplexCase.PerformLayout()
        Me.pnlSubType_Probate.ResumeLayout(False)
        Me.pnlSubType_Probate.PerformLayout()
        Me.pnlSubType_Guardianship.ResumeLayout(False)
        Me.pnlSubType_Guardianship.PerformLayout()
        Me.pnlSubType_Foreclosure.ResumeLayout(False)
        Me.pnlSubType_Foreclosure.PerformLayout()
        Me.pnlSubType_SmallClaims.ResumeLayout(False)
        Me.pnlSubType_SmallClaims.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OrgReopenGroupBox.ResumeLayout(False)
        Me.OrgReopenGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlThumbnail As System.Windows.Forms.Panel
    Private WithEvents lblBalance2 As System.Windows.Forms.Label
    Private WithEvents lblBalance As System.Windows.Forms.Label
    Private WithEvents lblAlerts2 As System.Windows.Forms.Label
    Private WithEvents lblAlerts As System.Windows.Forms.Label
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Private WithEvents lblFileDate As System.Windows.Forms.Label
    Friend WithEvents fenriZaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents lblReOpenReason As System.Windows.Forms.Label
    Friend WithEvents lblReopenDate As System.Windows.Forms.Label
    Friend WithEvents lblClosedDate As System.Windows.Forms.Label
    Friend WithEvents lblReopenedClosedDate As System.Windows.Forms.Label
    Friend WithEvents luReopenReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents luCaseStatus As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents chkSentToCollection As System.Windows.Forms.CheckBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkJury As System.Windows.Forms.CheckBox
    Friend WithEvents chkContested As System.Windows.Forms.CheckBox
    Private WithEvents lblCrossReferenceCaseNumber As System.Windows.Forms.Label
    Friend WithEvents txtClaimAmount As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents txtJudgmentAmount As System.Windows.Forms.TextBox
    Private WithEvents lblJudgmentAmount As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblViewEditReopenCharges As System.Windows.Forms.Label
    Friend WithEvents txtEstateAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnManageReopens As System.Windows.Forms.Button
    Friend WithEvents pnlSubType_Foreclosure As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlSubType_SmallClaims As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents txtAttorneyFees As System.Windows.Forms.TextBox
    Friend WithEvents txtServiceOfProcess As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlSubType_Probate As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlSubType_Guardianship As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlComplexCase As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblSentToCollections As System.Windows.Forms.Label
    Friend WithEvents txtLowerTrib As System.Windows.Forms.TextBox
    Friend WithEvents lblLowerTrib As System.Windows.Forms.Label
    Friend WithEvents pdbFileDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptgdbClosedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptgdbReopenedCloseDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents fenrizaReopenDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pttCaseType As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pdbJudgementDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbTitleIssuedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbLettersOfAdministrationDate_Probate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbLettersOfAdministrationDate_Guardianship As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbForeclosureSaleDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptgdbComplexCaseDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbVerdictDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pnlAppeal As System.Windows.Forms.Panel
    Friend WithEvents chkHeirs As System.Windows.Forms.CheckBox
    Friend WithEvents chkEstateTax As System.Windows.Forms.CheckBox
    Friend WithEvents OrgReopenGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblOrgReopenCloseDate As System.Windows.Forms.Label
    Friend WithEvents lblOrgReopenDate As System.Windows.Forms.Label
    Friend WithEvents lblOrgReopenReason As System.Windows.Forms.Label
    Friend WithEvents chkTotalCase As System.Windows.Forms.CheckBox

End Class
