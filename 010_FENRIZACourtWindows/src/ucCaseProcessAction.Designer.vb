Partial Class ucCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseProcessAction))
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.lblProcessActionTypeID = New System.Windows.Forms.Label()
        Me.ugbIssueInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboRequestedByPartyAddress = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboRequestedByParty = New FENRIZA.GalsaLix.CourtComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboIssuedToPartyAddressID = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboIssuedToParty = New FENRIZA.GalsaLix.CourtComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCaseEvent = New System.Windows.Forms.Label()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.txtProcessActionReasonCode = New System.Windows.Forms.TextBox()
        Me.txtWarrantNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIssuanceNotes = New System.Windows.Forms.TextBox()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ptgdbIssueDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ttbProcessActionTypeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.ptgdbOrderDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblJudge = New System.Windows.Forms.Label()
        Me.ttbPartyJudgeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblReason = New System.Windows.Forms.Label()
        Me.ugbExecuteInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.luMethod = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FenrizaTranslatedLabel3 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.FenrizaTranslatedTextBox2 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FenrizaTranslatedLabel2 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.FenrizaTranslatedTextBox1 = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.luExecuteStatusCode = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblExecuteStatus = New System.Windows.Forms.Label()
        Me.lblExecuteDate = New System.Windows.Forms.Label()
        Me.ptgdbExecuteDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ugbBondInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtBondAmount = New System.Windows.Forms.TextBox()
        Me.luReleaseOptions = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblReleaseOptions = New System.Windows.Forms.Label()
        Me.lblBondAmount = New System.Windows.Forms.Label()
        Me.ugbRearrest = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtArrestCaseNumber = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.luArrestReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pdbArrestDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pttAgency = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.FenrizaTranslatedLabel1 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArrestOBTSNumber = New System.Windows.Forms.TextBox()
        Me.lblArrestOBTS = New System.Windows.Forms.Label()
        Me.lblArrestCase = New System.Windows.Forms.Label()
        Me.FENRIZABaseSingleUC_Fill_Panel = New System.Windows.Forms.Panel()
        Me.ugbCases = New Infragistics.Win.Misc.UltraGroupBox()
        Me.RemoveBtn = New System.Windows.Forms.Button()
        Me.CaseSearchButton = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.fgCases = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ugbCharges = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tlblExecuteStatus = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.tlblCaseProcessType = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnuPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ProcessAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.ptgdbEndEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        CType(Me.ugbIssueInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbIssueInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbExecuteInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbExecuteInfo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.ugbBondInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBondInfo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.ugbRearrest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRearrest.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FENRIZABaseSingleUC_Fill_Panel.SuspendLayout()
        CType(Me.ugbCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCases.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'lblProcessActionTypeID
        '
        Me.lblProcessActionTypeID.AutoSize = True
        Me.lblProcessActionTypeID.Location = New System.Drawing.Point(49, 11)
        Me.lblProcessActionTypeID.Name = "lblProcessActionTypeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProcessActionTypeID, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProcessActionTypeID, "")
        Me.lblProcessActionTypeID.Size = New System.Drawing.Size(31, 13)
        Me.lblProcessActionTypeID.TabIndex = 2
        Me.lblProcessActionTypeID.Text = "Type"
        '
        'ugbIssueInfo
        '
        Me.ugbIssueInfo.Controls.Add(Me.Panel1)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbIssueInfo.HeaderAppearance = Appearance1
        Me.ugbIssueInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbIssueInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbIssueInfo.Location = New System.Drawing.Point(13, 37)
        Me.ugbIssueInfo.Name = "ugbIssueInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbIssueInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbIssueInfo, "")
        Me.ugbIssueInfo.Size = New System.Drawing.Size(271, 503)
        Me.ugbIssueInfo.TabIndex = 1
        Me.ugbIssueInfo.Text = "Issue Information"
        Me.ugbIssueInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ptgdbEndEffectiveDate)
        Me.Panel1.Controls.Add(Me.lblEndDate)
        Me.Panel1.Controls.Add(Me.cboRequestedByPartyAddress)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cboRequestedByParty)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cboIssuedToPartyAddressID)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cboIssuedToParty)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lblCaseEvent)
        Me.Panel1.Controls.Add(Me.picSearch)
        Me.Panel1.Controls.Add(Me.txtProcessActionReasonCode)
        Me.Panel1.Controls.Add(Me.txtWarrantNumber)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtIssuanceNotes)
        Me.Panel1.Controls.Add(Me.lblProcessActionTypeID)
        Me.Panel1.Controls.Add(Me.lblIssueDate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ptgdbIssueDate)
        Me.Panel1.Controls.Add(Me.ttbProcessActionTypeID)
        Me.Panel1.Controls.Add(Me.lblOrderDate)
        Me.Panel1.Controls.Add(Me.ptgdbOrderDate)
        Me.Panel1.Controls.Add(Me.lblJudge)
        Me.Panel1.Controls.Add(Me.ttbPartyJudgeID)
        Me.Panel1.Controls.Add(Me.lblReason)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(265, 479)
        Me.Panel1.TabIndex = 0
        '
        'cboRequestedByPartyAddress
        '
        Me.cboRequestedByPartyAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRequestedByPartyAddress.DropDownWidth = 300
        Me.cboRequestedByPartyAddress.FormattingEnabled = True
        Me.cboRequestedByPartyAddress.Location = New System.Drawing.Point(86, 139)
        Me.cboRequestedByPartyAddress.Name = "cboRequestedByPartyAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboRequestedByPartyAddress, "RequestedByAddressID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboRequestedByPartyAddress, "CaseProcessAction")
        Me.cboRequestedByPartyAddress.Size = New System.Drawing.Size(151, 21)
        Me.cboRequestedByPartyAddress.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 142)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Request Addr"
        '
        'cboRequestedByParty
        '
        Me.FenrizaClassAssigner1.SetAutoBind(Me.cboRequestedByParty, False)
        Me.FenrizaClassAssigner1.SetAutoSave(Me.cboRequestedByParty, False)
        Me.cboRequestedByParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRequestedByParty.DropDownWidth = 200
        Me.cboRequestedByParty.FormattingEnabled = True
        Me.cboRequestedByParty.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboRequestedByParty.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboRequestedByParty.Location = New System.Drawing.Point(86, 112)
        Me.cboRequestedByParty.Name = "cboRequestedByParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboRequestedByParty, "RequestedByPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboRequestedByParty, "CaseProcessAction")
        Me.cboRequestedByParty.FENRIZADisplayClass = "CaseParties"
        Me.cboRequestedByParty.FENRIZADisplayMember = "DisplayName"
        Me.cboRequestedByParty.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.ctEquals
        Me.cboRequestedByParty.FENRIZAFilter.Field = Nothing
        Me.cboRequestedByParty.FENRIZAFilter.Value = Nothing
        Me.cboRequestedByParty.FENRIZAValueMember = "PartyID"
        Me.cboRequestedByParty.Size = New System.Drawing.Size(152, 21)
        Me.cboRequestedByParty.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 115)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, "")
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Requested By"
        '
        'cboIssuedToPartyAddressID
        '
        Me.cboIssuedToPartyAddressID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIssuedToPartyAddressID.DropDownWidth = 300
        Me.cboIssuedToPartyAddressID.FormattingEnabled = True
        Me.cboIssuedToPartyAddressID.Location = New System.Drawing.Point(86, 85)
        Me.cboIssuedToPartyAddressID.Name = "cboIssuedToPartyAddressID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboIssuedToPartyAddressID, "IssuedToPartyAddressID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboIssuedToPartyAddressID, "CaseProcessAction")
        Me.cboIssuedToPartyAddressID.Size = New System.Drawing.Size(151, 21)
        Me.cboIssuedToPartyAddressID.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 88)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Issue Addr."
        '
        'cboIssuedToParty
        '
        Me.FenrizaClassAssigner1.SetAutoBind(Me.cboIssuedToParty, False)
        Me.FenrizaClassAssigner1.SetAutoSave(Me.cboIssuedToParty, False)
        Me.cboIssuedToParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIssuedToParty.DropDownWidth = 200
        Me.cboIssuedToParty.FormattingEnabled = True
        Me.cboIssuedToParty.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboIssuedToParty.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboIssuedToParty.Location = New System.Drawing.Point(86, 58)
        Me.cboIssuedToParty.Name = "cboIssuedToParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboIssuedToParty, "IssuedToPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboIssuedToParty, "CaseProcessAction")
        Me.cboIssuedToParty.FENRIZADisplayClass = "CaseParties"
        Me.cboIssuedToParty.FENRIZADisplayMember = "DisplayName"
        Me.cboIssuedToParty.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.ctEquals
        Me.cboIssuedToParty.FENRIZAFilter.Field = Nothing
        Me.cboIssuedToParty.FENRIZAFilter.Value = Nothing
        Me.cboIssuedToParty.FENRIZAValueMember = "PartyID"
        Me.cboIssuedToParty.Size = New System.Drawing.Size(152, 21)
        Me.cboIssuedToParty.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 61)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, "")
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Issued To"
        '
        'lblCaseEvent
        '
        Me.lblCaseEvent.AutoSize = True
        Me.lblCaseEvent.ForeColor = System.Drawing.Color.Blue
        Me.lblCaseEvent.Location = New System.Drawing.Point(20, 440)
        Me.lblCaseEvent.Name = "lblCaseEvent"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCaseEvent, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCaseEvent, Nothing)
        Me.lblCaseEvent.Size = New System.Drawing.Size(203, 13)
        Me.lblCaseEvent.TabIndex = 20
        Me.lblCaseEvent.Text = "Click here to choose an associated event"
        '
        'picSearch
        '
        Me.picSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSearch.Image = My.Resources.Resources.Window_Search_16
        Me.picSearch.Location = New System.Drawing.Point(245, 187)
        Me.picSearch.Name = "picSearch"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picSearch, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picSearch, Nothing)
        Me.picSearch.Size = New System.Drawing.Size(16, 16)
        Me.picSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearch.TabIndex = 19
        Me.picSearch.TabStop = False
        '
        'txtProcessActionReasonCode
        '
        Me.txtProcessActionReasonCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProcessActionReasonCode.Location = New System.Drawing.Point(20, 187)
        Me.txtProcessActionReasonCode.Multiline = True
        Me.txtProcessActionReasonCode.Name = "txtProcessActionReasonCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProcessActionReasonCode, "ProcessActionReasonCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProcessActionReasonCode, "CaseProcessAction")
        Me.txtProcessActionReasonCode.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProcessActionReasonCode.Size = New System.Drawing.Size(219, 73)
        Me.txtProcessActionReasonCode.TabIndex = 8
        Me.txtProcessActionReasonCode.WordWrap = False
        '
        'txtWarrantNumber
        '
        Me.txtWarrantNumber.Location = New System.Drawing.Point(84, 269)
        Me.txtWarrantNumber.Name = "txtWarrantNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtWarrantNumber, "WarrantNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtWarrantNumber, "CaseProcessAction")
        Me.txtWarrantNumber.Size = New System.Drawing.Size(153, 20)
        Me.txtWarrantNumber.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 272)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "")
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Warrant #"
        '
        'txtIssuanceNotes
        '
        Me.txtIssuanceNotes.Location = New System.Drawing.Point(19, 386)
        Me.txtIssuanceNotes.Multiline = True
        Me.txtIssuanceNotes.Name = "txtIssuanceNotes"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtIssuanceNotes, "IssuanceNotes")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtIssuanceNotes, "CaseProcessAction")
        Me.txtIssuanceNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIssuanceNotes.Size = New System.Drawing.Size(218, 47)
        Me.txtIssuanceNotes.TabIndex = 15
        '
        'lblIssueDate
        '
        Me.lblIssueDate.AutoSize = True
        Me.lblIssueDate.Location = New System.Drawing.Point(16, 300)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblIssueDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblIssueDate, "")
        Me.lblIssueDate.Size = New System.Drawing.Size(58, 13)
        Me.lblIssueDate.TabIndex = 3
        Me.lblIssueDate.Text = "Issue Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 370)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Notes"
        '
        'ptgdbIssueDate
        '
        Me.ptgdbIssueDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbIssueDate.IsInFrmScanBatch = False
        Me.ptgdbIssueDate.Location = New System.Drawing.Point(84, 296)
        Me.ptgdbIssueDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbIssueDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbIssueDate.Name = "ptgdbIssueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbIssueDate, "IssueDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbIssueDate, "CaseProcessAction")
        Me.ptgdbIssueDate.Size = New System.Drawing.Size(153, 21)
        Me.ptgdbIssueDate.TabIndex = 11
        Me.ptgdbIssueDate.Value = New Date(CType(0, Long))
        '
        'ttbProcessActionTypeID
        '
        Me.ttbProcessActionTypeID.DisplayClassObject = Nothing
        Me.ttbProcessActionTypeID.Location = New System.Drawing.Point(85, 8)
        Me.ttbProcessActionTypeID.Name = "ttbProcessActionTypeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ttbProcessActionTypeID, "ProcessActionTypeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ttbProcessActionTypeID, "CaseProcessAction")
        Me.ttbProcessActionTypeID.FENRIZADisplayClass = "ProcessActionTypes"
        Me.ttbProcessActionTypeID.FENRIZADisplayMember = "ProcessActionTypeCode"
        Me.ttbProcessActionTypeID.FENRIZAFilter.Field = Nothing
        Me.ttbProcessActionTypeID.FENRIZAFilter.Value = Nothing
        Me.ttbProcessActionTypeID.FENRIZAValueMember = "ProcessActionTypeID"
        Me.ttbProcessActionTypeID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.ttbProcessActionTypeID.Size = New System.Drawing.Size(152, 20)
        Me.ttbProcessActionTypeID.TabIndex = 0
        Me.ttbProcessActionTypeID.Value = ""
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Location = New System.Drawing.Point(21, 38)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOrderDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOrderDate, "")
        Me.lblOrderDate.Size = New System.Drawing.Size(59, 13)
        Me.lblOrderDate.TabIndex = 5
        Me.lblOrderDate.Text = "Order Date"
        '
        'ptgdbOrderDate
        '
        Me.ptgdbOrderDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbOrderDate.IsInFrmScanBatch = False
        Me.ptgdbOrderDate.Location = New System.Drawing.Point(86, 33)
        Me.ptgdbOrderDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbOrderDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbOrderDate.Name = "ptgdbOrderDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbOrderDate, "OrderDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbOrderDate, "CaseProcessAction")
        Me.ptgdbOrderDate.Size = New System.Drawing.Size(152, 21)
        Me.ptgdbOrderDate.TabIndex = 1
        Me.ptgdbOrderDate.Value = New Date(CType(0, Long))
        '
        'lblJudge
        '
        Me.lblJudge.AutoSize = True
        Me.lblJudge.Location = New System.Drawing.Point(37, 357)
        Me.lblJudge.Name = "lblJudge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJudge, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudge, "")
        Me.lblJudge.Size = New System.Drawing.Size(36, 13)
        Me.lblJudge.TabIndex = 7
        Me.lblJudge.Text = "Judge"
        '
        'ttbPartyJudgeID
        '
        Me.ttbPartyJudgeID.DisplayClassObject = Nothing
        Me.ttbPartyJudgeID.Location = New System.Drawing.Point(85, 353)
        Me.ttbPartyJudgeID.Name = "ttbPartyJudgeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ttbPartyJudgeID, "PartyJudgeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ttbPartyJudgeID, "CaseProcessAction")
        Me.ttbPartyJudgeID.FENRIZADisplayClass = "G.PartyJudges"
        Me.ttbPartyJudgeID.FENRIZADisplayMember = "DisplayName"
        Me.ttbPartyJudgeID.FENRIZAFilter.Field = Nothing
        Me.ttbPartyJudgeID.FENRIZAFilter.Value = Nothing
        Me.ttbPartyJudgeID.FENRIZAForceUpperCase = True
        Me.ttbPartyJudgeID.FENRIZAValueMember = "PartyID"
        Me.ttbPartyJudgeID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.ttbPartyJudgeID.Size = New System.Drawing.Size(152, 20)
        Me.ttbPartyJudgeID.TabIndex = 13
        Me.ttbPartyJudgeID.Value = ""
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(18, 171)
        Me.lblReason.Name = "lblReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReason, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReason, "")
        Me.lblReason.Size = New System.Drawing.Size(55, 13)
        Me.lblReason.TabIndex = 11
        Me.lblReason.Text = "Reason(s)"
        '
        'ugbExecuteInfo
        '
        Me.ugbExecuteInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbExecuteInfo.Controls.Add(Me.Panel4)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbExecuteInfo.HeaderAppearance = Appearance2
        Me.ugbExecuteInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbExecuteInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbExecuteInfo.Location = New System.Drawing.Point(293, 37)
        Me.ugbExecuteInfo.Name = "ugbExecuteInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbExecuteInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbExecuteInfo, "")
        Me.ugbExecuteInfo.Size = New System.Drawing.Size(292, 197)
        Me.ugbExecuteInfo.TabIndex = 2
        Me.ugbExecuteInfo.Text = "Status"
        Me.ugbExecuteInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.luMethod)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.FenrizaTranslatedLabel3)
        Me.Panel4.Controls.Add(Me.FenrizaTranslatedTextBox2)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.FenrizaTranslatedLabel2)
        Me.Panel4.Controls.Add(Me.FenrizaTranslatedTextBox1)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.luExecuteStatusCode)
        Me.Panel4.Controls.Add(Me.lblExecuteStatus)
        Me.Panel4.Controls.Add(Me.lblExecuteDate)
        Me.Panel4.Controls.Add(Me.ptgdbExecuteDate)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 21)
        Me.Panel4.Name = "Panel4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel4, Nothing)
        Me.Panel4.Size = New System.Drawing.Size(286, 173)
        Me.Panel4.TabIndex = 1
        '
        'luMethod
        '
        Me.luMethod.AllowedLookupCodes = ""
        Me.luMethod.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Code
        Me.luMethod.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Off
        Me.luMethod.FormattingEnabled = True
        Me.luMethod.InGrid = False
        Me.luMethod.Location = New System.Drawing.Point(57, 58)
        Me.luMethod.LookupGroup = "ProcessActionMethod"
        Me.luMethod.MaxWidth = 202
        Me.luMethod.Name = "luMethod"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luMethod, "Method")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luMethod, "CaseProcessAction")
        Me.luMethod.ReadOnly = False
        Me.luMethod.SelectedCode = ""
        Me.luMethod.SelectedItem = Nothing
        Me.luMethod.SelectedValue = ""
        Me.luMethod.Size = New System.Drawing.Size(202, 21)
        Me.luMethod.TabAfterSelection = False
        Me.luMethod.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 61)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Method"
        '
        'FenrizaTranslatedLabel3
        '
        Me.FenrizaTranslatedLabel3.AutoEllipsis = True
        Me.FenrizaTranslatedLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel3.Location = New System.Drawing.Point(12, 150)
        Me.FenrizaTranslatedLabel3.Name = "FenrizaTranslatedLabel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel3, "ExecuteOfficerPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel3, "CaseProcessAction")
        Me.FenrizaTranslatedLabel3.FENRIZADisplayClass = "G.PartyOfficers"
        Me.FenrizaTranslatedLabel3.FENRIZADisplayField = "DisplayName"
        Me.FenrizaTranslatedLabel3.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel3.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel3.FENRIZAValueMember = "PartyID"
        Me.FenrizaTranslatedLabel3.Size = New System.Drawing.Size(240, 17)
        Me.FenrizaTranslatedLabel3.TabIndex = 64
        Me.FenrizaTranslatedLabel3.Text = "Officer Display Name"
        Me.FenrizaTranslatedLabel3.Value = Nothing
        '
        'FenrizaTranslatedTextBox2
        '
        Me.FenrizaTranslatedTextBox2.DisplayClassObject = Nothing
        Me.FenrizaTranslatedTextBox2.Location = New System.Drawing.Point(57, 127)
        Me.FenrizaTranslatedTextBox2.Name = "FenrizaTranslatedTextBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedTextBox2, "ExecuteOfficerPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedTextBox2, "CaseProcessAction")
        Me.FenrizaTranslatedTextBox2.FENRIZADisplayClass = "G.PartyOfficers"
        Me.FenrizaTranslatedTextBox2.FENRIZADisplayMember = "PartyCode"
        Me.FenrizaTranslatedTextBox2.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedTextBox2.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedTextBox2.FENRIZAForceUpperCase = True
        Me.FenrizaTranslatedTextBox2.FENRIZAValueMember = "PartyID"
        Me.FenrizaTranslatedTextBox2.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.FenrizaTranslatedTextBox2.Size = New System.Drawing.Size(60, 20)
        Me.FenrizaTranslatedTextBox2.TabIndex = 29
        Me.FenrizaTranslatedTextBox2.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 130)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Officer"
        '
        'FenrizaTranslatedLabel2
        '
        Me.FenrizaTranslatedLabel2.AutoEllipsis = True
        Me.FenrizaTranslatedLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel2.Location = New System.Drawing.Point(12, 109)
        Me.FenrizaTranslatedLabel2.Name = "FenrizaTranslatedLabel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel2, "ExecuteAgencyPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel2, "CaseProcessAction")
        Me.FenrizaTranslatedLabel2.FENRIZADisplayClass = "G.PartyAgencies"
        Me.FenrizaTranslatedLabel2.FENRIZADisplayField = "DisplayName"
        Me.FenrizaTranslatedLabel2.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel2.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel2.FENRIZAValueMember = "PartyID"
        Me.FenrizaTranslatedLabel2.Size = New System.Drawing.Size(240, 17)
        Me.FenrizaTranslatedLabel2.TabIndex = 61
        Me.FenrizaTranslatedLabel2.Text = "Agency Display Name"
        Me.FenrizaTranslatedLabel2.Value = Nothing
        '
        'FenrizaTranslatedTextBox1
        '
        Me.FenrizaTranslatedTextBox1.DisplayClassObject = Nothing
        Me.FenrizaTranslatedTextBox1.Location = New System.Drawing.Point(57, 85)
        Me.FenrizaTranslatedTextBox1.Name = "FenrizaTranslatedTextBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedTextBox1, "ExecuteAgencyPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedTextBox1, "CaseProcessAction")
        Me.FenrizaTranslatedTextBox1.FENRIZADisplayClass = "G.PartyAgencies"
        Me.FenrizaTranslatedTextBox1.FENRIZADisplayMember = "PartyCode"
        Me.FenrizaTranslatedTextBox1.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedTextBox1.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedTextBox1.FENRIZAForceUpperCase = True
        Me.FenrizaTranslatedTextBox1.FENRIZAValueMember = "PartyID"
        Me.FenrizaTranslatedTextBox1.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.FenrizaTranslatedTextBox1.Size = New System.Drawing.Size(60, 20)
        Me.FenrizaTranslatedTextBox1.TabIndex = 27
        Me.FenrizaTranslatedTextBox1.Value = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 88)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Agency"
        '
        'luExecuteStatusCode
        '
        Me.luExecuteStatusCode.AllowedLookupCodes = ""
        Me.FenrizaClassAssigner1.SetAutoSave(Me.luExecuteStatusCode, False)
        Me.luExecuteStatusCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Code
        Me.luExecuteStatusCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Off
        Me.luExecuteStatusCode.FormattingEnabled = True
        Me.luExecuteStatusCode.InGrid = False
        Me.luExecuteStatusCode.Location = New System.Drawing.Point(57, 8)
        Me.luExecuteStatusCode.LookupGroup = "ExecuteStatus"
        Me.luExecuteStatusCode.MaxWidth = 202
        Me.luExecuteStatusCode.Name = "luExecuteStatusCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luExecuteStatusCode, "ExecuteStatusCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luExecuteStatusCode, "CaseProcessAction")
        Me.luExecuteStatusCode.ReadOnly = False
        Me.luExecuteStatusCode.SelectedCode = ""
        Me.luExecuteStatusCode.SelectedItem = Nothing
        Me.luExecuteStatusCode.SelectedValue = ""
        Me.luExecuteStatusCode.Size = New System.Drawing.Size(202, 21)
        Me.luExecuteStatusCode.TabAfterSelection = False
        Me.luExecuteStatusCode.TabIndex = 20
        '
        'lblExecuteStatus
        '
        Me.lblExecuteStatus.AutoSize = True
        Me.lblExecuteStatus.Location = New System.Drawing.Point(14, 12)
        Me.lblExecuteStatus.Name = "lblExecuteStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblExecuteStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblExecuteStatus, "")
        Me.lblExecuteStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblExecuteStatus.TabIndex = 4
        Me.lblExecuteStatus.Text = "Status"
        '
        'lblExecuteDate
        '
        Me.lblExecuteDate.AutoSize = True
        Me.lblExecuteDate.Location = New System.Drawing.Point(21, 38)
        Me.lblExecuteDate.Name = "lblExecuteDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblExecuteDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblExecuteDate, "")
        Me.lblExecuteDate.Size = New System.Drawing.Size(30, 13)
        Me.lblExecuteDate.TabIndex = 0
        Me.lblExecuteDate.Text = "Date"
        '
        'ptgdbExecuteDate
        '
        Me.ptgdbExecuteDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbExecuteDate.IsInFrmScanBatch = False
        Me.ptgdbExecuteDate.Location = New System.Drawing.Point(57, 33)
        Me.ptgdbExecuteDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbExecuteDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbExecuteDate.Name = "ptgdbExecuteDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbExecuteDate, "ExecuteDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbExecuteDate, "CaseProcessAction")
        Me.ptgdbExecuteDate.Size = New System.Drawing.Size(136, 21)
        Me.ptgdbExecuteDate.TabIndex = 22
        Me.ptgdbExecuteDate.Value = New Date(CType(0, Long))
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(300, 10)
        Me.lblStatus.Name = "lblStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, "")
        Me.lblStatus.Size = New System.Drawing.Size(0, 24)
        Me.lblStatus.TabIndex = 12
        '
        'ugbBondInfo
        '
        Me.ugbBondInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbBondInfo.Controls.Add(Me.Panel3)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbBondInfo.HeaderAppearance = Appearance3
        Me.ugbBondInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbBondInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbBondInfo.Location = New System.Drawing.Point(293, 240)
        Me.ugbBondInfo.Name = "ugbBondInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbBondInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbBondInfo, "")
        Me.ugbBondInfo.Size = New System.Drawing.Size(292, 95)
        Me.ugbBondInfo.TabIndex = 3
        Me.ugbBondInfo.Text = "Bond Information"
        Me.ugbBondInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtBondAmount)
        Me.Panel3.Controls.Add(Me.luReleaseOptions)
        Me.Panel3.Controls.Add(Me.lblReleaseOptions)
        Me.Panel3.Controls.Add(Me.lblBondAmount)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel3, Nothing)
        Me.Panel3.Size = New System.Drawing.Size(286, 71)
        Me.Panel3.TabIndex = 1
        '
        'txtBondAmount
        '
        Me.txtBondAmount.Location = New System.Drawing.Point(105, 38)
        Me.txtBondAmount.Name = "txtBondAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBondAmount, "SetBondAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBondAmount, "CaseProcessAction")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.txtBondAmount, "0.00")
        Me.txtBondAmount.Size = New System.Drawing.Size(151, 20)
        Me.txtBondAmount.TabIndex = 31
        '
        'luReleaseOptions
        '
        Me.luReleaseOptions.AllowedLookupCodes = ""
        Me.luReleaseOptions.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Code
        Me.luReleaseOptions.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Off
        Me.luReleaseOptions.FormattingEnabled = True
        Me.luReleaseOptions.InGrid = False
        Me.luReleaseOptions.Location = New System.Drawing.Point(105, 11)
        Me.luReleaseOptions.LookupGroup = "ReleaseOptions"
        Me.luReleaseOptions.MaxWidth = 151
        Me.luReleaseOptions.Name = "luReleaseOptions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luReleaseOptions, "ReleaseOptions")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luReleaseOptions, "CaseProcessAction")
        Me.luReleaseOptions.ReadOnly = False
        Me.luReleaseOptions.SelectedCode = ""
        Me.luReleaseOptions.SelectedItem = Nothing
        Me.luReleaseOptions.SelectedValue = ""
        Me.luReleaseOptions.Size = New System.Drawing.Size(151, 21)
        Me.luReleaseOptions.TabAfterSelection = False
        Me.luReleaseOptions.TabIndex = 30
        '
        'lblReleaseOptions
        '
        Me.lblReleaseOptions.AutoSize = True
        Me.lblReleaseOptions.Location = New System.Drawing.Point(14, 14)
        Me.lblReleaseOptions.Name = "lblReleaseOptions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblReleaseOptions, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblReleaseOptions, "")
        Me.lblReleaseOptions.Size = New System.Drawing.Size(85, 13)
        Me.lblReleaseOptions.TabIndex = 0
        Me.lblReleaseOptions.Text = "Release Options"
        '
        'lblBondAmount
        '
        Me.lblBondAmount.AutoSize = True
        Me.lblBondAmount.Location = New System.Drawing.Point(28, 41)
        Me.lblBondAmount.Name = "lblBondAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBondAmount, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBondAmount, "")
        Me.lblBondAmount.Size = New System.Drawing.Size(71, 13)
        Me.lblBondAmount.TabIndex = 2
        Me.lblBondAmount.Text = "Bond Amount"
        '
        'ugbRearrest
        '
        Me.ugbRearrest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbRearrest.Controls.Add(Me.Panel2)
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbRearrest.HeaderAppearance = Appearance4
        Me.ugbRearrest.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbRearrest.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRearrest.Location = New System.Drawing.Point(293, 341)
        Me.ugbRearrest.Name = "ugbRearrest"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbRearrest, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbRearrest, Nothing)
        Me.ugbRearrest.Size = New System.Drawing.Size(292, 199)
        Me.ugbRearrest.TabIndex = 4
        Me.ugbRearrest.Text = "Rearrest Information"
        Me.ugbRearrest.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtArrestCaseNumber)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.luArrestReason)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.pdbArrestDate)
        Me.Panel2.Controls.Add(Me.pttAgency)
        Me.Panel2.Controls.Add(Me.FenrizaTranslatedLabel1)
        Me.Panel2.Controls.Add(Me.txtBookingNumber)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtArrestOBTSNumber)
        Me.Panel2.Controls.Add(Me.lblArrestOBTS)
        Me.Panel2.Controls.Add(Me.lblArrestCase)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel2, Nothing)
        Me.Panel2.Size = New System.Drawing.Size(286, 175)
        Me.Panel2.TabIndex = 0
        '
        'txtArrestCaseNumber
        '
        Me.txtArrestCaseNumber.Location = New System.Drawing.Point(106, 106)
        Me.txtArrestCaseNumber.MaxLength = 7
        Me.txtArrestCaseNumber.Name = "txtArrestCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtArrestCaseNumber, "ArrestCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtArrestCaseNumber, "CaseProcessAction")
        Me.txtArrestCaseNumber.Size = New System.Drawing.Size(150, 20)
        Me.txtArrestCaseNumber.TabIndex = 46
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 109)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "Arrest Case #"
        '
        'luArrestReason
        '
        Me.luArrestReason.AllowedLookupCodes = ""
        Me.luArrestReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Code
        Me.luArrestReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Off
        Me.luArrestReason.FormattingEnabled = True
        Me.luArrestReason.InGrid = False
        Me.luArrestReason.Location = New System.Drawing.Point(106, 33)
        Me.luArrestReason.LookupGroup = "RearrestReason"
        Me.luArrestReason.MaxWidth = 150
        Me.luArrestReason.Name = "luArrestReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luArrestReason, "ArrestReason")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luArrestReason, "CaseProcessAction")
        Me.luArrestReason.ReadOnly = False
        Me.luArrestReason.SelectedCode = ""
        Me.luArrestReason.SelectedItem = Nothing
        Me.luArrestReason.SelectedValue = ""
        Me.luArrestReason.Size = New System.Drawing.Size(150, 21)
        Me.luArrestReason.TabAfterSelection = False
        Me.luArrestReason.TabIndex = 43
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 36)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, "")
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "ReArrest Reason"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 12)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, "")
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "ReArrest Date"
        '
        'pdbArrestDate
        '
        Me.pdbArrestDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbArrestDate.IsInFrmScanBatch = False
        Me.pdbArrestDate.Location = New System.Drawing.Point(106, 8)
        Me.pdbArrestDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbArrestDate.MinDate = New Date(CType(0, Long))
        Me.pdbArrestDate.Name = "pdbArrestDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbArrestDate, "ArrestDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbArrestDate, "CaseProcessAction")
        Me.pdbArrestDate.Size = New System.Drawing.Size(150, 21)
        Me.pdbArrestDate.TabIndex = 40
        Me.pdbArrestDate.Value = New Date(CType(0, Long))
        '
        'pttAgency
        '
        Me.pttAgency.DisplayClassObject = Nothing
        Me.pttAgency.Location = New System.Drawing.Point(106, 130)
        Me.pttAgency.Name = "pttAgency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttAgency, "ArrestPartyAgencyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttAgency, "CaseProcessAction")
        Me.pttAgency.FENRIZADisplayClass = "G.PartyAgencies"
        Me.pttAgency.FENRIZADisplayMember = "PartyCode"
        Me.pttAgency.FENRIZAFilter.Field = Nothing
        Me.pttAgency.FENRIZAFilter.Value = Nothing
        Me.pttAgency.FENRIZAForceUpperCase = True
        Me.pttAgency.FENRIZAValueMember = "PartyID"
        Me.pttAgency.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttAgency.Size = New System.Drawing.Size(60, 20)
        Me.pttAgency.TabIndex = 48
        Me.pttAgency.Value = ""
        '
        'FenrizaTranslatedLabel1
        '
        Me.FenrizaTranslatedLabel1.AutoEllipsis = True
        Me.FenrizaTranslatedLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FenrizaTranslatedLabel1.Location = New System.Drawing.Point(9, 153)
        Me.FenrizaTranslatedLabel1.Name = "FenrizaTranslatedLabel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FenrizaTranslatedLabel1, "ArrestPartyAgencyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FenrizaTranslatedLabel1, "CaseProcessAction")
        Me.FenrizaTranslatedLabel1.FENRIZADisplayClass = "G.PartyAgencies"
        Me.FenrizaTranslatedLabel1.FENRIZADisplayField = "DisplayName"
        Me.FenrizaTranslatedLabel1.FENRIZAFilter.Field = Nothing
        Me.FenrizaTranslatedLabel1.FENRIZAFilter.Value = Nothing
        Me.FenrizaTranslatedLabel1.FENRIZAValueMember = "PartyID"
        Me.FenrizaTranslatedLabel1.Size = New System.Drawing.Size(247, 17)
        Me.FenrizaTranslatedLabel1.TabIndex = 60
        Me.FenrizaTranslatedLabel1.Text = "Agency Display Name"
        Me.FenrizaTranslatedLabel1.Value = Nothing
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.Location = New System.Drawing.Point(106, 82)
        Me.txtBookingNumber.MaxLength = 7
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBookingNumber, "BookingNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBookingNumber, "CaseProcessAction")
        Me.txtBookingNumber.Size = New System.Drawing.Size(150, 20)
        Me.txtBookingNumber.TabIndex = 45
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 133)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Arresting Agency"
        '
        'txtArrestOBTSNumber
        '
        Me.txtArrestOBTSNumber.Location = New System.Drawing.Point(106, 58)
        Me.txtArrestOBTSNumber.MaxLength = 10
        Me.txtArrestOBTSNumber.Name = "txtArrestOBTSNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtArrestOBTSNumber, "ArrestOBTSNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtArrestOBTSNumber, "CaseProcessAction")
        Me.txtArrestOBTSNumber.Size = New System.Drawing.Size(150, 20)
        Me.txtArrestOBTSNumber.TabIndex = 44
        '
        'lblArrestOBTS
        '
        Me.lblArrestOBTS.AutoSize = True
        Me.lblArrestOBTS.Location = New System.Drawing.Point(14, 61)
        Me.lblArrestOBTS.Name = "lblArrestOBTS"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblArrestOBTS, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestOBTS, Nothing)
        Me.lblArrestOBTS.Size = New System.Drawing.Size(76, 13)
        Me.lblArrestOBTS.TabIndex = 1
        Me.lblArrestOBTS.Text = "Arrest OBTS #"
        '
        'lblArrestCase
        '
        Me.lblArrestCase.AutoSize = True
        Me.lblArrestCase.Location = New System.Drawing.Point(34, 85)
        Me.lblArrestCase.Name = "lblArrestCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblArrestCase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestCase, Nothing)
        Me.lblArrestCase.Size = New System.Drawing.Size(56, 13)
        Me.lblArrestCase.TabIndex = 2
        Me.lblArrestCase.Text = "Booking #"
        '
        'FENRIZABaseSingleUC_Fill_Panel
        '
        Me.FENRIZABaseSingleUC_Fill_Panel.AutoScroll = True
        Me.FENRIZABaseSingleUC_Fill_Panel.AutoScrollMinSize = New System.Drawing.Size(580, 630)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.ugbCases)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.ugbCharges)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.ugbRearrest)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.ugbBondInfo)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.tlblExecuteStatus)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.lblStatus)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.ugbExecuteInfo)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.ugbIssueInfo)
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.tlblCaseProcessType)
        Me.FENRIZABaseSingleUC_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FENRIZABaseSingleUC_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FENRIZABaseSingleUC_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.FENRIZABaseSingleUC_Fill_Panel.MinimumSize = New System.Drawing.Size(250, 250)
        Me.FENRIZABaseSingleUC_Fill_Panel.Name = "FENRIZABaseSingleUC_Fill_Panel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FENRIZABaseSingleUC_Fill_Panel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FENRIZABaseSingleUC_Fill_Panel, Nothing)
        Me.FENRIZABaseSingleUC_Fill_Panel.Size = New System.Drawing.Size(597, 639)
        Me.FENRIZABaseSingleUC_Fill_Panel.TabIndex = 0
        '
        'ugbCases
        '
        Me.ugbCases.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ugbCases.Controls.Add(Me.RemoveBtn)
        Me.ugbCases.Controls.Add(Me.CaseSearchButton)
        Me.ugbCases.Controls.Add(Me.Panel6)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.ugbCases.HeaderAppearance = Appearance5
        Me.ugbCases.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbCases.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCases.Location = New System.Drawing.Point(13, 546)
        Me.ugbCases.Name = "ugbCases"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCases, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCases, Nothing)
        Me.ugbCases.Size = New System.Drawing.Size(271, 90)
        Me.ugbCases.TabIndex = 14
        Me.ugbCases.Text = "Cases"
        Me.ugbCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'RemoveBtn
        '
        Me.RemoveBtn.Location = New System.Drawing.Point(211, 0)
        Me.RemoveBtn.Name = "RemoveBtn"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.RemoveBtn, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.RemoveBtn, Nothing)
        Me.RemoveBtn.Size = New System.Drawing.Size(57, 21)
        Me.RemoveBtn.TabIndex = 2
        Me.RemoveBtn.Text = "Remove"
        Me.RemoveBtn.UseVisualStyleBackColor = True
        '
        'CaseSearchButton
        '
        Me.CaseSearchButton.Location = New System.Drawing.Point(153, 0)
        Me.CaseSearchButton.Name = "CaseSearchButton"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CaseSearchButton, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CaseSearchButton, Nothing)
        Me.CaseSearchButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaseSearchButton.Size = New System.Drawing.Size(52, 21)
        Me.CaseSearchButton.TabIndex = 1
        Me.CaseSearchButton.Text = "Add"
        Me.CaseSearchButton.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.fgCases)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 21)
        Me.Panel6.Name = "Panel6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel6, Nothing)
        Me.Panel6.Size = New System.Drawing.Size(265, 66)
        Me.Panel6.TabIndex = 0
        '
        'fgCases
        '
        Me.fgCases.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCases.ColumnInfo = resources.GetString("fgCases.ColumnInfo")
        Me.fgCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCases.ExtendLastCol = True
        Me.fgCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCases.Location = New System.Drawing.Point(0, 0)
        Me.fgCases.Name = "fgCases"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCases, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCases, Nothing)
        Me.fgCases.Rows.Count = 5
        Me.fgCases.Rows.DefaultSize = 19
        Me.fgCases.Rows.MinSize = 20
        Me.fgCases.Size = New System.Drawing.Size(265, 66)
        Me.fgCases.StyleInfo = resources.GetString("fgCases.StyleInfo")
        Me.fgCases.TabIndex = 3
        '
        'ugbCharges
        '
        Me.ugbCharges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbCharges.Controls.Add(Me.Panel5)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.ugbCharges.HeaderAppearance = Appearance6
        Me.ugbCharges.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbCharges.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCharges.Location = New System.Drawing.Point(293, 546)
        Me.ugbCharges.Name = "ugbCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCharges, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCharges, Nothing)
        Me.ugbCharges.Size = New System.Drawing.Size(292, 90)
        Me.ugbCharges.TabIndex = 5
        Me.ugbCharges.Text = "Charges"
        Me.ugbCharges.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.fgCharges)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 21)
        Me.Panel5.Name = "Panel5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel5, Nothing)
        Me.Panel5.Size = New System.Drawing.Size(286, 66)
        Me.Panel5.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCharges, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCharges, Nothing)
        Me.fgCharges.Rows.Count = 5
        Me.fgCharges.Rows.DefaultSize = 19
        Me.fgCharges.Rows.MinSize = 20
        Me.fgCharges.Size = New System.Drawing.Size(286, 66)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 3
        '
        'tlblExecuteStatus
        '
        Me.tlblExecuteStatus.AutoSize = True
        Me.tlblExecuteStatus.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlblExecuteStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.tlblExecuteStatus.Location = New System.Drawing.Point(292, 10)
        Me.tlblExecuteStatus.Name = "tlblExecuteStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tlblExecuteStatus, "ExecuteStatusCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tlblExecuteStatus, "CaseProcessAction")
        Me.tlblExecuteStatus.FENRIZADisplayClass = "G.Lookups"
        Me.tlblExecuteStatus.FENRIZADisplayField = "Description"
        Me.tlblExecuteStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.tlblExecuteStatus.FENRIZAFilter.Value = "ExecuteStatus"
        Me.tlblExecuteStatus.FENRIZAValueMember = "Code"
        Me.tlblExecuteStatus.Size = New System.Drawing.Size(131, 23)
        Me.tlblExecuteStatus.TabIndex = 13
        Me.tlblExecuteStatus.Text = "Current Status"
        Me.tlblExecuteStatus.Value = Nothing
        '
        'tlblCaseProcessType
        '
        Me.tlblCaseProcessType.AutoSize = True
        Me.tlblCaseProcessType.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlblCaseProcessType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.tlblCaseProcessType.Location = New System.Drawing.Point(14, 10)
        Me.tlblCaseProcessType.Name = "tlblCaseProcessType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tlblCaseProcessType, "ProcessActionTypeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tlblCaseProcessType, "CaseProcessAction")
        Me.tlblCaseProcessType.FENRIZADisplayClass = "G.ProcessActionTypes"
        Me.tlblCaseProcessType.FENRIZADisplayField = "ProcessActionTypeDescription"
        Me.tlblCaseProcessType.FENRIZAFilter.Field = Nothing
        Me.tlblCaseProcessType.FENRIZAFilter.Value = Nothing
        Me.tlblCaseProcessType.FENRIZAValueMember = "ProcessActionTypeID"
        Me.tlblCaseProcessType.Size = New System.Drawing.Size(78, 23)
        Me.tlblCaseProcessType.TabIndex = 0
        Me.tlblCaseProcessType.Text = "Warrant"
        Me.tlblCaseProcessType.Value = Nothing
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ToolStrip1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ToolStrip1, Nothing)
        Me.ToolStrip1.Size = New System.Drawing.Size(597, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnuPrint
        '
        Me.mnuPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcessAction, Me.Print})
        Me.mnuPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(45, 22)
        Me.mnuPrint.Text = "Print"
        '
        'ProcessAction
        '
        Me.ProcessAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ProcessAction.Image = My.Resources.Resources.Printer_16
        Me.ProcessAction.Name = "ProcessAction"
        Me.ProcessAction.Size = New System.Drawing.Size(152, 22)
        Me.ProcessAction.Text = "Process Action"
        Me.ProcessAction.ToolTipText = "Process Action"
        '
        'Print
        '
        Me.Print.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(152, 22)
        Me.Print.Text = "Other"
        Me.Print.ToolTipText = "Reports"
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Location = New System.Drawing.Point(22, 326)
        Me.lblEndDate.Name = "lblEndDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEndDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEndDate, "")
        Me.lblEndDate.Size = New System.Drawing.Size(52, 13)
        Me.lblEndDate.TabIndex = 28
        Me.lblEndDate.Text = "End Date"
        '
        'ptgdbEndEffectiveDate
        '
        Me.ptgdbEndEffectiveDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbEndEffectiveDate.IsInFrmScanBatch = False
        Me.ptgdbEndEffectiveDate.Location = New System.Drawing.Point(84, 323)
        Me.ptgdbEndEffectiveDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbEndEffectiveDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbEndEffectiveDate.Name = "ptgdbEndEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbEndEffectiveDate, "EndEffectiveDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbEndEffectiveDate, "CaseProcessAction")
        Me.ptgdbEndEffectiveDate.Size = New System.Drawing.Size(153, 21)
        Me.ptgdbEndEffectiveDate.TabIndex = 12
        Me.ptgdbEndEffectiveDate.Value = New Date(CType(0, Long))
        '
        'ucCaseProcessAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.FENRIZABaseSingleUC_Fill_Panel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimumSize = New System.Drawing.Size(250, 300)
        Me.Name = "ucCaseProcessAction"
        Me.Size = New System.Drawing.Size(597, 664)
        CType(Me.ugbIssueInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbIssueInfo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbExecuteInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbExecuteInfo.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.ugbBondInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBondInfo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.ugbRearrest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRearrest.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FENRIZABaseSingleUC_Fill_Panel.ResumeLayout(False)
        Me.FENRIZABaseSingleUC_Fill_Panel.PerformLayout()
        CType(Me.ugbCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCases.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
