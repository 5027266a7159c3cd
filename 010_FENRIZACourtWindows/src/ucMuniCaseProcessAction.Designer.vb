<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMuniCaseProcessAction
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
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMuniCaseProcessAction))
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.tlblCaseProcessType = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ttbProcessActionTypeID = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblProcessActionTypeID = New System.Windows.Forms.Label()
        Me.ugbIssueInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCaseEvent = New System.Windows.Forms.Label()
        Me.lblCharge = New System.Windows.Forms.Label()
        Me.cboRequestedByPartyAddress = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboRequestedByParty = New FENRIZA.GalsaLix.CourtComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboIssuedToPartyAddressID = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboIssuedToParty = New FENRIZA.GalsaLix.CourtComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtWarrantNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.ptgdbIssueDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.ptgdbOrderDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.txtIssuanceNotes = New System.Windows.Forms.TextBox()
        Me.txtProcessActionReasonCode = New System.Windows.Forms.TextBox()
        Me.ugbExecuteInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblOrigCaseNum = New System.Windows.Forms.Label()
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
        Me.tlblExecuteStatus = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.ugbBondInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.luReleaseOptions = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblReleaseOptions = New System.Windows.Forms.Label()
        Me.ptgtxtBondAmount = New FENRIZA.DradaNo.FENRIZATextBox()
        Me.lblBondAmount = New System.Windows.Forms.Label()
        Me.ugbRearrest = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.luArrestReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pdbArrestDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pttAgency = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.FenrizaTranslatedLabel1 = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.txtArrestCaseNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArrestOBTSNumber = New System.Windows.Forms.TextBox()
        Me.lblArrestOBTS = New System.Windows.Forms.Label()
        Me.lblArrestCase = New System.Windows.Forms.Label()
        Me.FENRIZABaseSingleUC_Fill_Panel = New System.Windows.Forms.Panel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ugbCharges = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnuPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ProcessAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController2 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController3 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.MdiClientController4 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.lblEndEffectiveDate = New System.Windows.Forms.Label()
        Me.ptgdbEndEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        CType(Me.ugbIssueInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbIssueInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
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
        Appearance99.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance99.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance99.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance99.FontData.BoldAsString = "True"
        Appearance99.FontData.Name = "Tahoma"
        Me.ugbIssueInfo.HeaderAppearance = Appearance99
        Me.ugbIssueInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbIssueInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbIssueInfo.Location = New System.Drawing.Point(13, 37)
        Me.ugbIssueInfo.Name = "ugbIssueInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbIssueInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbIssueInfo, "")
        Me.ugbIssueInfo.Size = New System.Drawing.Size(271, 298)
        Me.ugbIssueInfo.TabIndex = 1
        Me.ugbIssueInfo.Text = "Issue Information"
        Me.ugbIssueInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ptgdbEndEffectiveDate)
        Me.Panel1.Controls.Add(Me.lblEndEffectiveDate)
        Me.Panel1.Controls.Add(Me.lblCaseEvent)
        Me.Panel1.Controls.Add(Me.lblCharge)
        Me.Panel1.Controls.Add(Me.cboRequestedByPartyAddress)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cboRequestedByParty)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cboIssuedToPartyAddressID)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cboIssuedToParty)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtWarrantNumber)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblProcessActionTypeID)
        Me.Panel1.Controls.Add(Me.lblIssueDate)
        Me.Panel1.Controls.Add(Me.ptgdbIssueDate)
        Me.Panel1.Controls.Add(Me.ttbProcessActionTypeID)
        Me.Panel1.Controls.Add(Me.lblOrderDate)
        Me.Panel1.Controls.Add(Me.ptgdbOrderDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(265, 274)
        Me.Panel1.TabIndex = 0
        '
        'lblCaseEvent
        '
        Me.lblCaseEvent.AutoSize = True
        Me.lblCaseEvent.ForeColor = System.Drawing.Color.Blue
        Me.lblCaseEvent.Location = New System.Drawing.Point(34, 256)
        Me.lblCaseEvent.Name = "lblCaseEvent"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCaseEvent, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCaseEvent, Nothing)
        Me.lblCaseEvent.Size = New System.Drawing.Size(203, 13)
        Me.lblCaseEvent.TabIndex = 20
        Me.lblCaseEvent.Text = "Click here to choose an associated event"
        '
        'lblCharge
        '
        Me.lblCharge.Location = New System.Drawing.Point(52, 242)
        Me.lblCharge.Name = "lblCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCharge, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCharge, Nothing)
        Me.lblCharge.Size = New System.Drawing.Size(189, 31)
        Me.lblCharge.TabIndex = 4
        Me.lblCharge.Text = "Statute 123.456 Charge"
        '
        'cboRequestedByPartyAddress
        '
        Me.cboRequestedByPartyAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRequestedByPartyAddress.DropDownWidth = 300
        Me.cboRequestedByPartyAddress.FormattingEnabled = True
        Me.cboRequestedByPartyAddress.Location = New System.Drawing.Point(86, 142)
        Me.cboRequestedByPartyAddress.Name = "cboRequestedByPartyAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboRequestedByPartyAddress, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboRequestedByPartyAddress, Nothing)
        Me.cboRequestedByPartyAddress.Size = New System.Drawing.Size(151, 21)
        Me.cboRequestedByPartyAddress.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 146)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Request Addr"
        '
        'cboRequestedByParty
        '
        Me.cboRequestedByParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRequestedByParty.DropDownWidth = 200
        Me.cboRequestedByParty.FormattingEnabled = True
        Me.cboRequestedByParty.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboRequestedByParty.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboRequestedByParty.Location = New System.Drawing.Point(86, 115)
        Me.cboRequestedByParty.Name = "cboRequestedByParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboRequestedByParty, "RequestedByPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboRequestedByParty, "CaseProcessAction")
        Me.cboRequestedByParty.FENRIZADisplayClass = "CaseParties"
        Me.cboRequestedByParty.FENRIZADisplayMember = "DisplayName"
        Me.cboRequestedByParty.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cteEQUAL_TO
        Me.cboRequestedByParty.FENRIZAFilter.Field = Nothing
        Me.cboRequestedByParty.FENRIZAFilter.Value = Nothing
        Me.cboRequestedByParty.FENRIZAValueMember = "PartyID"
        Me.cboRequestedByParty.Size = New System.Drawing.Size(152, 21)
        Me.cboRequestedByParty.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 119)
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
        Me.cboIssuedToPartyAddressID.Location = New System.Drawing.Point(86, 88)
        Me.cboIssuedToPartyAddressID.Name = "cboIssuedToPartyAddressID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboIssuedToPartyAddressID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboIssuedToPartyAddressID, Nothing)
        Me.cboIssuedToPartyAddressID.Size = New System.Drawing.Size(151, 21)
        Me.cboIssuedToPartyAddressID.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 92)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Issue Addr."
        '
        'cboIssuedToParty
        '
        Me.cboIssuedToParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIssuedToParty.DropDownWidth = 200
        Me.cboIssuedToParty.FormattingEnabled = True
        Me.cboIssuedToParty.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboIssuedToParty.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboIssuedToParty.Location = New System.Drawing.Point(86, 61)
        Me.cboIssuedToParty.Name = "cboIssuedToParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboIssuedToParty, "IssuedToPartyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboIssuedToParty, "CaseProcessAction")
        Me.cboIssuedToParty.FENRIZADisplayClass = "CaseParties"
        Me.cboIssuedToParty.FENRIZADisplayMember = "DisplayName"
        Me.cboIssuedToParty.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cteEQUAL_TO
        Me.cboIssuedToParty.FENRIZAFilter.Field = Nothing
        Me.cboIssuedToParty.FENRIZAFilter.Value = Nothing
        Me.cboIssuedToParty.FENRIZAValueMember = "PartyID"
        Me.cboIssuedToParty.Size = New System.Drawing.Size(152, 21)
        Me.cboIssuedToParty.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 65)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, "")
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Issued To"
        '
        'txtWarrantNumber
        '
        Me.txtWarrantNumber.Location = New System.Drawing.Point(88, 169)
        Me.txtWarrantNumber.Name = "txtWarrantNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtWarrantNumber, "WarrantNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtWarrantNumber, "CaseProcessAction")
        Me.txtWarrantNumber.Size = New System.Drawing.Size(153, 20)
        Me.txtWarrantNumber.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 173)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "")
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Warrant #"
        '
        'lblIssueDate
        '
        Me.lblIssueDate.AutoSize = True
        Me.lblIssueDate.Location = New System.Drawing.Point(20, 198)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblIssueDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblIssueDate, "")
        Me.lblIssueDate.Size = New System.Drawing.Size(58, 13)
        Me.lblIssueDate.TabIndex = 3
        Me.lblIssueDate.Text = "Issue Date"
        '
        'ptgdbIssueDate
        '
        Me.ptgdbIssueDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbIssueDate.IsInFrmScanBatch = False
        Me.ptgdbIssueDate.Location = New System.Drawing.Point(88, 193)
        Me.ptgdbIssueDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbIssueDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbIssueDate.Name = "ptgdbIssueDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbIssueDate, "IssueDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbIssueDate, "CaseProcessAction")
        Me.ptgdbIssueDate.Size = New System.Drawing.Size(153, 21)
        Me.ptgdbIssueDate.TabIndex = 11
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
        Me.ptgdbOrderDate.Location = New System.Drawing.Point(86, 34)
        Me.ptgdbOrderDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbOrderDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbOrderDate.Name = "ptgdbOrderDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbOrderDate, "OrderDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbOrderDate, "CaseProcessAction")
        Me.ptgdbOrderDate.Size = New System.Drawing.Size(152, 21)
        Me.ptgdbOrderDate.TabIndex = 1
        '
        'txtIssuanceNotes
        '
        Me.txtIssuanceNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIssuanceNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtIssuanceNotes.Multiline = True
        Me.txtIssuanceNotes.Name = "txtIssuanceNotes"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtIssuanceNotes, "IssuanceNotes")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtIssuanceNotes, "CaseProcessAction")
        Me.txtIssuanceNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIssuanceNotes.Size = New System.Drawing.Size(792, 109)
        Me.txtIssuanceNotes.TabIndex = 15
        '
        'txtProcessActionReasonCode
        '
        Me.txtProcessActionReasonCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProcessActionReasonCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProcessActionReasonCode.Location = New System.Drawing.Point(0, 0)
        Me.txtProcessActionReasonCode.Multiline = True
        Me.txtProcessActionReasonCode.Name = "txtProcessActionReasonCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtProcessActionReasonCode, "ProcessActionReasonCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtProcessActionReasonCode, "CaseProcessAction")
        Me.txtProcessActionReasonCode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProcessActionReasonCode.Size = New System.Drawing.Size(792, 167)
        Me.txtProcessActionReasonCode.TabIndex = 7
        '
        'ugbExecuteInfo
        '
        Me.ugbExecuteInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbExecuteInfo.Controls.Add(Me.lblOrigCaseNum)
        Me.ugbExecuteInfo.Controls.Add(Me.Panel4)
        Appearance87.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance87.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance87.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance87.FontData.BoldAsString = "True"
        Appearance87.FontData.Name = "Tahoma"
        Me.ugbExecuteInfo.HeaderAppearance = Appearance87
        Me.ugbExecuteInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbExecuteInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbExecuteInfo.Location = New System.Drawing.Point(293, 37)
        Me.ugbExecuteInfo.Name = "ugbExecuteInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbExecuteInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbExecuteInfo, "")
        Me.ugbExecuteInfo.Size = New System.Drawing.Size(518, 197)
        Me.ugbExecuteInfo.TabIndex = 2
        Me.ugbExecuteInfo.Text = "Status"
        Me.ugbExecuteInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lblOrigCaseNum
        '
        Me.lblOrigCaseNum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrigCaseNum.BackColor = System.Drawing.Color.Transparent
        Me.lblOrigCaseNum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrigCaseNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblOrigCaseNum.Location = New System.Drawing.Point(61, 3)
        Me.lblOrigCaseNum.Name = "lblOrigCaseNum"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOrigCaseNum, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOrigCaseNum, Nothing)
        Me.lblOrigCaseNum.Size = New System.Drawing.Size(451, 15)
        Me.lblOrigCaseNum.TabIndex = 15
        Me.lblOrigCaseNum.Text = "Originating Case # MC-11-12345678"
        Me.lblOrigCaseNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblOrigCaseNum.Visible = False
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
        Me.Panel4.Size = New System.Drawing.Size(512, 173)
        Me.Panel4.TabIndex = 1
        '
        'luMethod
        '
        Me.luMethod.AllowedLookupCodes = ""
        Me.luMethod.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luMethod.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.FullDescription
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
        Me.luExecuteStatusCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luExecuteStatusCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.FullDescription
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
        'ugbBondInfo
        '
        Me.ugbBondInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbBondInfo.Controls.Add(Me.Panel3)
        Appearance142.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance142.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance142.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance142.FontData.BoldAsString = "True"
        Appearance142.FontData.Name = "Tahoma"
        Me.ugbBondInfo.HeaderAppearance = Appearance142
        Me.ugbBondInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbBondInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbBondInfo.Location = New System.Drawing.Point(293, 245)
        Me.ugbBondInfo.Name = "ugbBondInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbBondInfo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbBondInfo, "")
        Me.ugbBondInfo.Size = New System.Drawing.Size(518, 90)
        Me.ugbBondInfo.TabIndex = 3
        Me.ugbBondInfo.Text = "Bond Information"
        Me.ugbBondInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.luReleaseOptions)
        Me.Panel3.Controls.Add(Me.lblReleaseOptions)
        Me.Panel3.Controls.Add(Me.ptgtxtBondAmount)
        Me.Panel3.Controls.Add(Me.lblBondAmount)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel3, Nothing)
        Me.Panel3.Size = New System.Drawing.Size(512, 66)
        Me.Panel3.TabIndex = 1
        '
        'luReleaseOptions
        '
        Me.luReleaseOptions.AllowedLookupCodes = ""
        Me.luReleaseOptions.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luReleaseOptions.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.FullDescription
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
        'ptgtxtBondAmount
        '
        Me.ptgtxtBondAmount.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.Amount
        Me.ptgtxtBondAmount.Location = New System.Drawing.Point(105, 38)
        Me.ptgtxtBondAmount.Name = "ptgtxtBondAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgtxtBondAmount, "SetBondAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgtxtBondAmount, "CaseProcessAction")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.ptgtxtBondAmount, "0.00")
        Me.ptgtxtBondAmount.Size = New System.Drawing.Size(150, 20)
        Me.ptgtxtBondAmount.TabIndex = 31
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
        Me.ugbRearrest.Enabled = False
        Appearance154.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance154.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance154.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance154.FontData.BoldAsString = "True"
        Appearance154.FontData.Name = "Tahoma"
        Me.ugbRearrest.HeaderAppearance = Appearance154
        Me.ugbRearrest.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbRearrest.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRearrest.Location = New System.Drawing.Point(293, -200)
        Me.ugbRearrest.Name = "ugbRearrest"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbRearrest, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbRearrest, Nothing)
        Me.ugbRearrest.Size = New System.Drawing.Size(518, 185)
        Me.ugbRearrest.TabIndex = 4
        Me.ugbRearrest.Text = "Rearrest Information"
        Me.ugbRearrest.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        Me.ugbRearrest.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.luArrestReason)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.pdbArrestDate)
        Me.Panel2.Controls.Add(Me.pttAgency)
        Me.Panel2.Controls.Add(Me.FenrizaTranslatedLabel1)
        Me.Panel2.Controls.Add(Me.txtArrestCaseNumber)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtArrestOBTSNumber)
        Me.Panel2.Controls.Add(Me.lblArrestOBTS)
        Me.Panel2.Controls.Add(Me.lblArrestCase)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel2, Nothing)
        Me.Panel2.Size = New System.Drawing.Size(512, 161)
        Me.Panel2.TabIndex = 0
        '
        'luArrestReason
        '
        Me.luArrestReason.AllowedLookupCodes = ""
        Me.luArrestReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.[Custom]
        Me.luArrestReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.FullDescription
        Me.luArrestReason.FormattingEnabled = True
        Me.luArrestReason.InGrid = False
        Me.luArrestReason.Location = New System.Drawing.Point(106, 35)
        Me.luArrestReason.LookupGroup = "RearrestReason"
        Me.luArrestReason.MaxWidth = 150
        Me.luArrestReason.Name = "luArrestReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luArrestReason, "ArrestReason")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luArrestReason, "CaseProcessAction")
        Me.luArrestReason.ReadOnly = True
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
        Me.Label8.Location = New System.Drawing.Point(3, 38)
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
        Me.Label4.Location = New System.Drawing.Point(16, 14)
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
        Me.pdbArrestDate.Location = New System.Drawing.Point(106, 10)
        Me.pdbArrestDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbArrestDate.MinDate = New Date(CType(0, Long))
        Me.pdbArrestDate.Name = "pdbArrestDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbArrestDate, "ArrestDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbArrestDate, "CaseProcessAction")
        Me.pdbArrestDate.Size = New System.Drawing.Size(150, 21)
        Me.pdbArrestDate.TabIndex = 40
        '
        'pttAgency
        '
        Me.pttAgency.DisplayClassObject = Nothing
        Me.pttAgency.Location = New System.Drawing.Point(106, 112)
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
        Me.FenrizaTranslatedLabel1.Location = New System.Drawing.Point(9, 136)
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
        'txtArrestCaseNumber
        '
        Me.txtArrestCaseNumber.Location = New System.Drawing.Point(106, 86)
        Me.txtArrestCaseNumber.MaxLength = 7
        Me.txtArrestCaseNumber.Name = "txtArrestCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtArrestCaseNumber, "ArrestCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtArrestCaseNumber, "CaseProcessAction")
        Me.txtArrestCaseNumber.Size = New System.Drawing.Size(150, 20)
        Me.txtArrestCaseNumber.TabIndex = 45
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 115)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Arresting Agency"
        '
        'txtArrestOBTSNumber
        '
        Me.txtArrestOBTSNumber.Location = New System.Drawing.Point(106, 60)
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
        Me.lblArrestOBTS.Location = New System.Drawing.Point(14, 63)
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
        Me.lblArrestCase.Location = New System.Drawing.Point(34, 89)
        Me.lblArrestCase.Name = "lblArrestCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblArrestCase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblArrestCase, Nothing)
        Me.lblArrestCase.Size = New System.Drawing.Size(56, 13)
        Me.lblArrestCase.TabIndex = 2
        Me.lblArrestCase.Text = "Booking #"
        '
        'FENRIZABaseSingleUC_Fill_Panel
        '
        Me.FENRIZABaseSingleUC_Fill_Panel.Controls.Add(Me.UltraGroupBox1)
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
        Me.FENRIZABaseSingleUC_Fill_Panel.Name = "FENRIZABaseSingleUC_Fill_Panel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.FENRIZABaseSingleUC_Fill_Panel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.FENRIZABaseSingleUC_Fill_Panel, Nothing)
        Me.FENRIZABaseSingleUC_Fill_Panel.Size = New System.Drawing.Size(823, 693)
        Me.FENRIZABaseSingleUC_Fill_Panel.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.Panel6)
        Appearance131.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance131.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance131.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance131.FontData.BoldAsString = "True"
        Appearance131.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance131
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(15, 341)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox1, "")
        Me.UltraGroupBox1.Size = New System.Drawing.Size(798, 191)
        Me.UltraGroupBox1.TabIndex = 14
        Me.UltraGroupBox1.Text = "Complaint Verbiage"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.txtProcessActionReasonCode)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 21)
        Me.Panel6.Name = "Panel6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel6, Nothing)
        Me.Panel6.Size = New System.Drawing.Size(792, 167)
        Me.Panel6.TabIndex = 1
        '
        'ugbCharges
        '
        Me.ugbCharges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbCharges.Controls.Add(Me.Panel5)
        Appearance145.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance145.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance145.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance145.FontData.BoldAsString = "True"
        Appearance145.FontData.Name = "Tahoma"
        Me.ugbCharges.HeaderAppearance = Appearance145
        Me.ugbCharges.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbCharges.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCharges.Location = New System.Drawing.Point(16, 547)
        Me.ugbCharges.Name = "ugbCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCharges, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCharges, Nothing)
        Me.ugbCharges.Size = New System.Drawing.Size(798, 133)
        Me.ugbCharges.TabIndex = 5
        Me.ugbCharges.Text = "Notes"
        Me.ugbCharges.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtIssuanceNotes)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 21)
        Me.Panel5.Name = "Panel5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel5, Nothing)
        Me.Panel5.Size = New System.Drawing.Size(792, 109)
        Me.Panel5.TabIndex = 0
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
        Me.ToolStrip1.Size = New System.Drawing.Size(823, 25)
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
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Nothing
        '
        'MdiClientController2
        '
        Me.MdiClientController2.DoubleBuffer = False
        Me.MdiClientController2.ParentForm = Nothing
        '
        'MdiClientController3
        '
        Me.MdiClientController3.DoubleBuffer = False
        Me.MdiClientController3.ParentForm = Nothing
        '
        'MdiClientController4
        '
        Me.MdiClientController4.DoubleBuffer = False
        Me.MdiClientController4.ParentForm = Nothing
        '
        'lblEndEffectiveDate
        '
        Me.lblEndEffectiveDate.AutoSize = True
        Me.lblEndEffectiveDate.Location = New System.Drawing.Point(26, 222)
        Me.lblEndEffectiveDate.Name = "lblEndEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEndEffectiveDate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEndEffectiveDate, "")
        Me.lblEndEffectiveDate.Size = New System.Drawing.Size(52, 13)
        Me.lblEndEffectiveDate.TabIndex = 28
        Me.lblEndEffectiveDate.Text = "End Date"
        '
        'ptgdbEndEffectiveDate
        '
        Me.ptgdbEndEffectiveDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbEndEffectiveDate.IsInFrmScanBatch = False
        Me.ptgdbEndEffectiveDate.Location = New System.Drawing.Point(88, 219)
        Me.ptgdbEndEffectiveDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbEndEffectiveDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbEndEffectiveDate.Name = "ptgdbEndEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbEndEffectiveDate, "EndEffectiveDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbEndEffectiveDate, "CaseProcessAction")
        Me.ptgdbEndEffectiveDate.Size = New System.Drawing.Size(153, 21)
        Me.ptgdbEndEffectiveDate.TabIndex = 12
        Me.ptgdbEndEffectiveDate.Value = New Date(CType(0, Long))
        '
        'ucMuniCaseProcessAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.FENRIZABaseSingleUC_Fill_Panel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ucMuniCaseProcessAction"
        Me.Size = New System.Drawing.Size(823, 718)
        CType(Me.ugbIssueInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbIssueInfo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents lblProcessActionTypeID As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblExecuteDate As System.Windows.Forms.Label
    Friend WithEvents lblExecuteStatus As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblReleaseOptions As System.Windows.Forms.Label
    Friend WithEvents lblBondAmount As System.Windows.Forms.Label
    Friend WithEvents ptgtxtBondAmount As FENRIZA.DradaNo.FENRIZATextBox
    Friend WithEvents txtIssuanceNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtArrestCaseNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblArrestCase As System.Windows.Forms.Label
    Friend WithEvents lblArrestOBTS As System.Windows.Forms.Label
    Friend WithEvents txtArrestOBTSNumber As System.Windows.Forms.TextBox
    Friend WithEvents FENRIZABaseSingleUC_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents luExecuteStatusCode As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents luReleaseOptions As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtWarrantNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProcessActionReasonCode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCaseEvent As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents luMethod As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents luArrestReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboIssuedToParty As FENRIZA.GalsaLix.CourtComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboIssuedToPartyAddressID As System.Windows.Forms.ComboBox
    Friend WithEvents cboRequestedByPartyAddress As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboRequestedByParty As FENRIZA.GalsaLix.CourtComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblCharge As System.Windows.Forms.Label
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents lblOrigCaseNum As System.Windows.Forms.Label
    Friend WithEvents MdiClientController2 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController3 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController4 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents tlblCaseProcessType As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents ttbProcessActionTypeID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Private WithEvents ugbIssueInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbExecuteInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ptgdbOrderDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptgdbIssueDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptgdbExecuteDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents tlblExecuteStatus As FENRIZA.GalsaLix.CourtTranslatedLabel
    Private WithEvents ugbBondInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbRearrest As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCharges As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pttAgency As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents FenrizaTranslatedLabel1 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pdbArrestDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents FenrizaTranslatedTextBox1 As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents FenrizaTranslatedLabel2 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaTranslatedLabel3 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaTranslatedTextBox2 As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ProcessAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ptgdbEndEffectiveDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblEndEffectiveDate As System.Windows.Forms.Label

End Class
