Partial Class ucProcessAction_Touch
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProcessAction_Touch))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbIssue = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtWarrantNumber = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnRequestedByAddressID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnIssueDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtIssueDate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRequestedByPartyID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnIssuedToPartyAddressID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnOrderDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtOrderDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnIssuedToPartyID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnProcessActionTypeID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnPartyJudgeID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.ugbBond = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtSetBondAmount = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnReleaseOptions = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.ugbStatus = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnExecuteOfficerPartyID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnExecuteAgencyPartyID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnExecuteStatusDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtExecuteStatusDate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnMethod = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnExecuteStatusCode = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.ugbReasonsNotes = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnProcessActionReasonCode = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.txtProcessActionReasonCode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlEvent = New System.Windows.Forms.Panel()
        Me.btnCaseEventID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIssuanceNotes = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlChargeGrid = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.splGrids = New Infragistics.Win.Misc.UltraSplitter()
        Me.pnlCaseGrid = New System.Windows.Forms.Panel()
        Me.picDelete = New System.Windows.Forms.PictureBox()
        Me.picAdd = New System.Windows.Forms.PictureBox()
        Me.fgCases = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.ugbIssue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbIssue.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.ugbBond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBond.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ugbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStatus.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ugbReasonsNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbReasonsNotes.SuspendLayout()
        Me.pnlEvent.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlChargeGrid.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaseGrid.SuspendLayout()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbIssue
        '
        Me.ugbIssue.Controls.Add(Me.Panel4)
        Me.ugbIssue.Controls.Add(Me.Label18)
        Me.ugbIssue.Controls.Add(Me.Label17)
        Me.ugbIssue.Controls.Add(Me.Label16)
        Me.ugbIssue.Controls.Add(Me.btnRequestedByAddressID)
        Me.ugbIssue.Controls.Add(Me.btnIssueDate)
        Me.ugbIssue.Controls.Add(Me.Panel3)
        Me.ugbIssue.Controls.Add(Me.Label5)
        Me.ugbIssue.Controls.Add(Me.Label4)
        Me.ugbIssue.Controls.Add(Me.Label3)
        Me.ugbIssue.Controls.Add(Me.btnRequestedByPartyID)
        Me.ugbIssue.Controls.Add(Me.Label1)
        Me.ugbIssue.Controls.Add(Me.btnIssuedToPartyAddressID)
        Me.ugbIssue.Controls.Add(Me.btnOrderDate)
        Me.ugbIssue.Controls.Add(Me.Panel9)
        Me.ugbIssue.Controls.Add(Me.Label2)
        Me.ugbIssue.Controls.Add(Me.btnIssuedToPartyID)
        Me.ugbIssue.Controls.Add(Me.btnProcessActionTypeID)
        Me.ugbIssue.Dock = System.Windows.Forms.DockStyle.Left
        Me.ugbIssue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 10.0!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextHAlignAsString = "Left"
        Me.ugbIssue.HeaderAppearance = Appearance1
        Me.ugbIssue.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbIssue.Location = New System.Drawing.Point(0, 0)
        Me.ugbIssue.Name = "ugbIssue"
        Me.ugbIssue.Size = New System.Drawing.Size(300, 309)
        Me.ugbIssue.TabIndex = 1
        Me.ugbIssue.Text = "Issue Information"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel4.Controls.Add(Me.txtWarrantNumber)
        Me.Panel4.Location = New System.Drawing.Point(94, 274)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 31)
        Me.Panel4.TabIndex = 245
        '
        'txtWarrantNumber
        '
        Me.txtWarrantNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarrantNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarrantNumber.Location = New System.Drawing.Point(2, 3)
        Me.txtWarrantNumber.Name = "txtWarrantNumber"
        Me.txtWarrantNumber.Size = New System.Drawing.Size(196, 24)
        Me.txtWarrantNumber.TabIndex = 9
        Me.txtWarrantNumber.Tag = "WarrantNumber"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 280)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 18)
        Me.Label18.TabIndex = 243
        Me.Label18.Text = "Warrant #"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 244)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 18)
        Me.Label17.TabIndex = 242
        Me.Label17.Text = "Reqst Addr"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 211)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 18)
        Me.Label16.TabIndex = 241
        Me.Label16.Text = "Request By"
        '
        'btnRequestedByAddressID
        '
        Me.btnRequestedByAddressID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRequestedByAddressID.AutoEllipsis = True
        Me.btnRequestedByAddressID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRequestedByAddressID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRequestedByAddressID.ComboItem = Nothing
        Me.btnRequestedByAddressID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRequestedByAddressID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnRequestedByAddressID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRequestedByAddressID.ForeColor = System.Drawing.Color.Black
        Me.btnRequestedByAddressID.GlowColor = System.Drawing.Color.White
        Me.btnRequestedByAddressID.ICP = False
        Me.btnRequestedByAddressID.ICPComboCollectionName = ""
        Me.btnRequestedByAddressID.ICPSelectionTitle = ""
        Me.btnRequestedByAddressID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnRequestedByAddressID.Image = CType(resources.GetObject("btnRequestedByAddressID.Image"), System.Drawing.Image)
        Me.btnRequestedByAddressID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRequestedByAddressID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRequestedByAddressID.Location = New System.Drawing.Point(92, 237)
        Me.btnRequestedByAddressID.Lookup = Nothing
        Me.btnRequestedByAddressID.Name = "btnRequestedByAddressID"
        Me.btnRequestedByAddressID.Selected_Silent = False
        Me.btnRequestedByAddressID.Size = New System.Drawing.Size(203, 33)
        Me.btnRequestedByAddressID.TabIndex = 240
        Me.btnRequestedByAddressID.Tag = "RequestedByAddressID"
        Me.btnRequestedByAddressID.Text = "REQUEST ADDRESS"
        '
        'btnIssueDate
        '
        Me.btnIssueDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIssueDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnIssueDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssueDate.ForeColor = System.Drawing.Color.Black
        Me.btnIssueDate.GlowColor = System.Drawing.Color.White
        Me.btnIssueDate.Image = My.Resources.Resources.Calendar_32
        Me.btnIssueDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIssueDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnIssueDate.Location = New System.Drawing.Point(251, 163)
        Me.btnIssueDate.Name = "btnIssueDate"
        Me.btnIssueDate.Size = New System.Drawing.Size(44, 41)
        Me.btnIssueDate.TabIndex = 238
        Me.btnIssueDate.Tag = ""
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.Controls.Add(Me.txtIssueDate)
        Me.Panel3.Location = New System.Drawing.Point(94, 167)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(154, 31)
        Me.Panel3.TabIndex = 237
        '
        'txtIssueDate
        '
        Me.txtIssueDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIssueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueDate.Location = New System.Drawing.Point(2, 3)
        Me.txtIssueDate.Name = "txtIssueDate"
        Me.txtIssueDate.Size = New System.Drawing.Size(150, 24)
        Me.txtIssueDate.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 18)
        Me.Label5.TabIndex = 235
        Me.Label5.Text = "Type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 18)
        Me.Label4.TabIndex = 234
        Me.Label4.Text = "Issue Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 18)
        Me.Label3.TabIndex = 233
        Me.Label3.Text = "Issue Addr"
        '
        'btnRequestedByPartyID
        '
        Me.btnRequestedByPartyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRequestedByPartyID.AutoEllipsis = True
        Me.btnRequestedByPartyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRequestedByPartyID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRequestedByPartyID.ComboItem = Nothing
        Me.btnRequestedByPartyID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRequestedByPartyID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnRequestedByPartyID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRequestedByPartyID.ForeColor = System.Drawing.Color.Black
        Me.btnRequestedByPartyID.GlowColor = System.Drawing.Color.White
        Me.btnRequestedByPartyID.ICP = False
        Me.btnRequestedByPartyID.ICPComboCollectionName = ""
        Me.btnRequestedByPartyID.ICPSelectionTitle = ""
        Me.btnRequestedByPartyID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnRequestedByPartyID.Image = CType(resources.GetObject("btnRequestedByPartyID.Image"), System.Drawing.Image)
        Me.btnRequestedByPartyID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRequestedByPartyID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRequestedByPartyID.Location = New System.Drawing.Point(92, 204)
        Me.btnRequestedByPartyID.Lookup = Nothing
        Me.btnRequestedByPartyID.Name = "btnRequestedByPartyID"
        Me.btnRequestedByPartyID.Selected_Silent = False
        Me.btnRequestedByPartyID.Size = New System.Drawing.Size(203, 33)
        Me.btnRequestedByPartyID.TabIndex = 230
        Me.btnRequestedByPartyID.Tag = "RequestedByPartyID"
        Me.btnRequestedByPartyID.Text = "REQUESTED BY"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 18)
        Me.Label1.TabIndex = 232
        Me.Label1.Text = "Issued To"
        '
        'btnIssuedToPartyAddressID
        '
        Me.btnIssuedToPartyAddressID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIssuedToPartyAddressID.AutoEllipsis = True
        Me.btnIssuedToPartyAddressID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnIssuedToPartyAddressID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnIssuedToPartyAddressID.ComboItem = Nothing
        Me.btnIssuedToPartyAddressID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIssuedToPartyAddressID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnIssuedToPartyAddressID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssuedToPartyAddressID.ForeColor = System.Drawing.Color.Black
        Me.btnIssuedToPartyAddressID.GlowColor = System.Drawing.Color.White
        Me.btnIssuedToPartyAddressID.ICP = False
        Me.btnIssuedToPartyAddressID.ICPComboCollectionName = ""
        Me.btnIssuedToPartyAddressID.ICPSelectionTitle = ""
        Me.btnIssuedToPartyAddressID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnIssuedToPartyAddressID.Image = CType(resources.GetObject("btnIssuedToPartyAddressID.Image"), System.Drawing.Image)
        Me.btnIssuedToPartyAddressID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIssuedToPartyAddressID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnIssuedToPartyAddressID.Location = New System.Drawing.Point(92, 130)
        Me.btnIssuedToPartyAddressID.Lookup = Nothing
        Me.btnIssuedToPartyAddressID.Name = "btnIssuedToPartyAddressID"
        Me.btnIssuedToPartyAddressID.Selected_Silent = False
        Me.btnIssuedToPartyAddressID.Size = New System.Drawing.Size(203, 33)
        Me.btnIssuedToPartyAddressID.TabIndex = 231
        Me.btnIssuedToPartyAddressID.Tag = "IssuedToPartyAddressID"
        Me.btnIssuedToPartyAddressID.Text = "ISSUE ADDRESS"
        '
        'btnOrderDate
        '
        Me.btnOrderDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnOrderDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderDate.ForeColor = System.Drawing.Color.Black
        Me.btnOrderDate.GlowColor = System.Drawing.Color.White
        Me.btnOrderDate.Image = My.Resources.Resources.Calendar_32
        Me.btnOrderDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOrderDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnOrderDate.Location = New System.Drawing.Point(251, 56)
        Me.btnOrderDate.Name = "btnOrderDate"
        Me.btnOrderDate.Size = New System.Drawing.Size(44, 41)
        Me.btnOrderDate.TabIndex = 228
        Me.btnOrderDate.Tag = ""
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.SystemColors.Window
        Me.Panel9.Controls.Add(Me.txtOrderDate)
        Me.Panel9.Location = New System.Drawing.Point(93, 61)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(154, 31)
        Me.Panel9.TabIndex = 227
        '
        'txtOrderDate
        '
        Me.txtOrderDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderDate.Location = New System.Drawing.Point(2, 3)
        Me.txtOrderDate.Name = "txtOrderDate"
        Me.txtOrderDate.Size = New System.Drawing.Size(149, 24)
        Me.txtOrderDate.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 18)
        Me.Label2.TabIndex = 226
        Me.Label2.Text = "Order Date"
        '
        'btnIssuedToPartyID
        '
        Me.btnIssuedToPartyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIssuedToPartyID.AutoEllipsis = True
        Me.btnIssuedToPartyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnIssuedToPartyID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnIssuedToPartyID.ComboItem = Nothing
        Me.btnIssuedToPartyID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIssuedToPartyID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnIssuedToPartyID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssuedToPartyID.ForeColor = System.Drawing.Color.Black
        Me.btnIssuedToPartyID.GlowColor = System.Drawing.Color.White
        Me.btnIssuedToPartyID.ICP = False
        Me.btnIssuedToPartyID.ICPComboCollectionName = ""
        Me.btnIssuedToPartyID.ICPSelectionTitle = ""
        Me.btnIssuedToPartyID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnIssuedToPartyID.Image = CType(resources.GetObject("btnIssuedToPartyID.Image"), System.Drawing.Image)
        Me.btnIssuedToPartyID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIssuedToPartyID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnIssuedToPartyID.Location = New System.Drawing.Point(92, 97)
        Me.btnIssuedToPartyID.Lookup = Nothing
        Me.btnIssuedToPartyID.Name = "btnIssuedToPartyID"
        Me.btnIssuedToPartyID.Selected_Silent = False
        Me.btnIssuedToPartyID.Size = New System.Drawing.Size(203, 33)
        Me.btnIssuedToPartyID.TabIndex = 225
        Me.btnIssuedToPartyID.Tag = "IssuedToPartyID"
        Me.btnIssuedToPartyID.Text = "ISSUED TO"
        '
        'btnProcessActionTypeID
        '
        Me.btnProcessActionTypeID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessActionTypeID.AutoEllipsis = True
        Me.btnProcessActionTypeID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnProcessActionTypeID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnProcessActionTypeID.ComboItem = Nothing
        Me.btnProcessActionTypeID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcessActionTypeID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnProcessActionTypeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcessActionTypeID.ForeColor = System.Drawing.Color.Black
        Me.btnProcessActionTypeID.GlowColor = System.Drawing.Color.White
        Me.btnProcessActionTypeID.ICP = False
        Me.btnProcessActionTypeID.ICPComboCollectionName = ""
        Me.btnProcessActionTypeID.ICPSelectionTitle = ""
        Me.btnProcessActionTypeID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnProcessActionTypeID.Image = CType(resources.GetObject("btnProcessActionTypeID.Image"), System.Drawing.Image)
        Me.btnProcessActionTypeID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcessActionTypeID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnProcessActionTypeID.Location = New System.Drawing.Point(92, 23)
        Me.btnProcessActionTypeID.Lookup = Nothing
        Me.btnProcessActionTypeID.Name = "btnProcessActionTypeID"
        Me.btnProcessActionTypeID.Selected_Silent = False
        Me.btnProcessActionTypeID.Size = New System.Drawing.Size(203, 33)
        Me.btnProcessActionTypeID.TabIndex = 223
        Me.btnProcessActionTypeID.Tag = "ProcessActionTypeID"
        Me.btnProcessActionTypeID.Text = "PROCESS ACTION TYPE"
        '
        'btnPartyJudgeID
        '
        Me.btnPartyJudgeID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPartyJudgeID.AutoEllipsis = True
        Me.btnPartyJudgeID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPartyJudgeID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPartyJudgeID.ComboItem = Nothing
        Me.btnPartyJudgeID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPartyJudgeID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnPartyJudgeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartyJudgeID.ForeColor = System.Drawing.Color.Black
        Me.btnPartyJudgeID.GlowColor = System.Drawing.Color.White
        Me.btnPartyJudgeID.ICP = False
        Me.btnPartyJudgeID.ICPComboCollectionName = ""
        Me.btnPartyJudgeID.ICPSelectionTitle = ""
        Me.btnPartyJudgeID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnPartyJudgeID.Image = CType(resources.GetObject("btnPartyJudgeID.Image"), System.Drawing.Image)
        Me.btnPartyJudgeID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPartyJudgeID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnPartyJudgeID.Location = New System.Drawing.Point(60, 60)
        Me.btnPartyJudgeID.Lookup = Nothing
        Me.btnPartyJudgeID.Name = "btnPartyJudgeID"
        Me.btnPartyJudgeID.Selected_Silent = False
        Me.btnPartyJudgeID.Size = New System.Drawing.Size(233, 33)
        Me.btnPartyJudgeID.TabIndex = 246
        Me.btnPartyJudgeID.Tag = "PartyJudgeID"
        Me.btnPartyJudgeID.Text = "JUDGE"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 18)
        Me.Label19.TabIndex = 244
        Me.Label19.Text = "Judge"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.ugbBond)
        Me.pnlTop.Controls.Add(Me.ugbStatus)
        Me.pnlTop.Controls.Add(Me.ugbReasonsNotes)
        Me.pnlTop.Controls.Add(Me.ugbIssue)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(900, 309)
        Me.pnlTop.TabIndex = 2
        '
        'ugbBond
        '
        Me.ugbBond.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.ugbBond.Controls.Add(Me.Label8)
        Me.ugbBond.Controls.Add(Me.Panel1)
        Me.ugbBond.Controls.Add(Me.Label21)
        Me.ugbBond.Controls.Add(Me.btnReleaseOptions)
        Me.ugbBond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbBond.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance2.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.SizeInPoints = 10.0!
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextHAlignAsString = "Left"
        Me.ugbBond.HeaderAppearance = Appearance2
        Me.ugbBond.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbBond.Location = New System.Drawing.Point(600, 204)
        Me.ugbBond.Name = "ugbBond"
        Me.ugbBond.Size = New System.Drawing.Size(300, 105)
        Me.ugbBond.TabIndex = 4
        Me.ugbBond.Text = "Bond Information"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 18)
        Me.Label8.TabIndex = 235
        Me.Label8.Text = "Release Opt."
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.txtSetBondAmount)
        Me.Panel1.Location = New System.Drawing.Point(98, 73)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(197, 27)
        Me.Panel1.TabIndex = 227
        '
        'txtSetBondAmount
        '
        Me.txtSetBondAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSetBondAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetBondAmount.Location = New System.Drawing.Point(2, 0)
        Me.txtSetBondAmount.Name = "txtSetBondAmount"
        Me.txtSetBondAmount.Size = New System.Drawing.Size(192, 24)
        Me.txtSetBondAmount.TabIndex = 9
        Me.txtSetBondAmount.Tag = "SetBondAmount"
        Me.txtSetBondAmount.Text = "100.00"
        Me.txtSetBondAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 79)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 18)
        Me.Label21.TabIndex = 226
        Me.Label21.Text = "Bond Amt"
        '
        'btnReleaseOptions
        '
        Me.btnReleaseOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReleaseOptions.AutoEllipsis = True
        Me.btnReleaseOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnReleaseOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnReleaseOptions.ComboItem = Nothing
        Me.btnReleaseOptions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReleaseOptions.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnReleaseOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReleaseOptions.ForeColor = System.Drawing.Color.Black
        Me.btnReleaseOptions.GlowColor = System.Drawing.Color.White
        Me.btnReleaseOptions.ICP = False
        Me.btnReleaseOptions.ICPComboCollectionName = ""
        Me.btnReleaseOptions.ICPSelectionTitle = ""
        Me.btnReleaseOptions.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnReleaseOptions.Image = CType(resources.GetObject("btnReleaseOptions.Image"), System.Drawing.Image)
        Me.btnReleaseOptions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReleaseOptions.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnReleaseOptions.Location = New System.Drawing.Point(98, 36)
        Me.btnReleaseOptions.Lookup = Nothing
        Me.btnReleaseOptions.Name = "btnReleaseOptions"
        Me.btnReleaseOptions.Selected_Silent = False
        Me.btnReleaseOptions.Size = New System.Drawing.Size(197, 33)
        Me.btnReleaseOptions.TabIndex = 223
        Me.btnReleaseOptions.Tag = "ReleaseOptions"
        Me.btnReleaseOptions.Text = "RELEASE OPTIONS"
        '
        'ugbStatus
        '
        Me.ugbStatus.Controls.Add(Me.Label11)
        Me.ugbStatus.Controls.Add(Me.Label12)
        Me.ugbStatus.Controls.Add(Me.Label13)
        Me.ugbStatus.Controls.Add(Me.Label14)
        Me.ugbStatus.Controls.Add(Me.btnExecuteOfficerPartyID)
        Me.ugbStatus.Controls.Add(Me.btnExecuteAgencyPartyID)
        Me.ugbStatus.Controls.Add(Me.btnExecuteStatusDate)
        Me.ugbStatus.Controls.Add(Me.Panel2)
        Me.ugbStatus.Controls.Add(Me.Label15)
        Me.ugbStatus.Controls.Add(Me.btnMethod)
        Me.ugbStatus.Controls.Add(Me.btnExecuteStatusCode)
        Me.ugbStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance17.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance17.FontData.BoldAsString = "True"
        Appearance17.FontData.SizeInPoints = 10.0!
        Appearance17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance17.TextHAlignAsString = "Left"
        Me.ugbStatus.HeaderAppearance = Appearance17
        Me.ugbStatus.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbStatus.Location = New System.Drawing.Point(600, 0)
        Me.ugbStatus.Name = "ugbStatus"
        Me.ugbStatus.Size = New System.Drawing.Size(300, 204)
        Me.ugbStatus.TabIndex = 3
        Me.ugbStatus.Text = "Status"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 18)
        Me.Label11.TabIndex = 235
        Me.Label11.Text = "Status"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 18)
        Me.Label12.TabIndex = 234
        Me.Label12.Text = "Officer"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 137)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 18)
        Me.Label13.TabIndex = 233
        Me.Label13.Text = "Agency"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 18)
        Me.Label14.TabIndex = 232
        Me.Label14.Text = "Method"
        '
        'btnExecuteOfficerPartyID
        '
        Me.btnExecuteOfficerPartyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecuteOfficerPartyID.AutoEllipsis = True
        Me.btnExecuteOfficerPartyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnExecuteOfficerPartyID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExecuteOfficerPartyID.ComboItem = Nothing
        Me.btnExecuteOfficerPartyID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExecuteOfficerPartyID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnExecuteOfficerPartyID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteOfficerPartyID.ForeColor = System.Drawing.Color.Black
        Me.btnExecuteOfficerPartyID.GlowColor = System.Drawing.Color.White
        Me.btnExecuteOfficerPartyID.ICP = False
        Me.btnExecuteOfficerPartyID.ICPComboCollectionName = ""
        Me.btnExecuteOfficerPartyID.ICPSelectionTitle = ""
        Me.btnExecuteOfficerPartyID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnExecuteOfficerPartyID.Image = CType(resources.GetObject("btnExecuteOfficerPartyID.Image"), System.Drawing.Image)
        Me.btnExecuteOfficerPartyID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecuteOfficerPartyID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnExecuteOfficerPartyID.Location = New System.Drawing.Point(79, 163)
        Me.btnExecuteOfficerPartyID.Lookup = Nothing
        Me.btnExecuteOfficerPartyID.Name = "btnExecuteOfficerPartyID"
        Me.btnExecuteOfficerPartyID.Selected_Silent = False
        Me.btnExecuteOfficerPartyID.Size = New System.Drawing.Size(215, 33)
        Me.btnExecuteOfficerPartyID.TabIndex = 231
        Me.btnExecuteOfficerPartyID.Tag = "ExecuteOfficerPartyID"
        Me.btnExecuteOfficerPartyID.Text = "OFFICER"
        '
        'btnExecuteAgencyPartyID
        '
        Me.btnExecuteAgencyPartyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecuteAgencyPartyID.AutoEllipsis = True
        Me.btnExecuteAgencyPartyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnExecuteAgencyPartyID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExecuteAgencyPartyID.ComboItem = Nothing
        Me.btnExecuteAgencyPartyID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExecuteAgencyPartyID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnExecuteAgencyPartyID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteAgencyPartyID.ForeColor = System.Drawing.Color.Black
        Me.btnExecuteAgencyPartyID.GlowColor = System.Drawing.Color.White
        Me.btnExecuteAgencyPartyID.ICP = False
        Me.btnExecuteAgencyPartyID.ICPComboCollectionName = ""
        Me.btnExecuteAgencyPartyID.ICPSelectionTitle = ""
        Me.btnExecuteAgencyPartyID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnExecuteAgencyPartyID.Image = CType(resources.GetObject("btnExecuteAgencyPartyID.Image"), System.Drawing.Image)
        Me.btnExecuteAgencyPartyID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecuteAgencyPartyID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnExecuteAgencyPartyID.Location = New System.Drawing.Point(79, 130)
        Me.btnExecuteAgencyPartyID.Lookup = Nothing
        Me.btnExecuteAgencyPartyID.Name = "btnExecuteAgencyPartyID"
        Me.btnExecuteAgencyPartyID.Selected_Silent = False
        Me.btnExecuteAgencyPartyID.Size = New System.Drawing.Size(215, 33)
        Me.btnExecuteAgencyPartyID.TabIndex = 230
        Me.btnExecuteAgencyPartyID.Tag = "ArrestPartyAgencyID"
        Me.btnExecuteAgencyPartyID.Text = "AGENCY"
        '
        'btnExecuteStatusDate
        '
        Me.btnExecuteStatusDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecuteStatusDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnExecuteStatusDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteStatusDate.ForeColor = System.Drawing.Color.Black
        Me.btnExecuteStatusDate.GlowColor = System.Drawing.Color.White
        Me.btnExecuteStatusDate.Image = My.Resources.Resources.Calendar_32
        Me.btnExecuteStatusDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExecuteStatusDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnExecuteStatusDate.Location = New System.Drawing.Point(250, 56)
        Me.btnExecuteStatusDate.Name = "btnExecuteStatusDate"
        Me.btnExecuteStatusDate.Size = New System.Drawing.Size(44, 41)
        Me.btnExecuteStatusDate.TabIndex = 228
        Me.btnExecuteStatusDate.Tag = ""
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.Controls.Add(Me.txtExecuteStatusDate)
        Me.Panel2.Location = New System.Drawing.Point(80, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(165, 31)
        Me.Panel2.TabIndex = 227
        '
        'txtExecuteStatusDate
        '
        Me.txtExecuteStatusDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExecuteStatusDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExecuteStatusDate.Location = New System.Drawing.Point(2, 3)
        Me.txtExecuteStatusDate.Name = "txtExecuteStatusDate"
        Me.txtExecuteStatusDate.Size = New System.Drawing.Size(161, 24)
        Me.txtExecuteStatusDate.TabIndex = 9
        Me.txtExecuteStatusDate.Tag = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 67)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 18)
        Me.Label15.TabIndex = 226
        Me.Label15.Text = "Status Dt."
        '
        'btnMethod
        '
        Me.btnMethod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMethod.AutoEllipsis = True
        Me.btnMethod.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnMethod.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMethod.ComboItem = Nothing
        Me.btnMethod.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMethod.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMethod.ForeColor = System.Drawing.Color.Black
        Me.btnMethod.GlowColor = System.Drawing.Color.White
        Me.btnMethod.ICP = False
        Me.btnMethod.ICPComboCollectionName = ""
        Me.btnMethod.ICPSelectionTitle = ""
        Me.btnMethod.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnMethod.Image = CType(resources.GetObject("btnMethod.Image"), System.Drawing.Image)
        Me.btnMethod.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMethod.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnMethod.Location = New System.Drawing.Point(79, 97)
        Me.btnMethod.Lookup = Nothing
        Me.btnMethod.Name = "btnMethod"
        Me.btnMethod.Selected_Silent = False
        Me.btnMethod.Size = New System.Drawing.Size(215, 33)
        Me.btnMethod.TabIndex = 225
        Me.btnMethod.Tag = "Method"
        Me.btnMethod.Text = "METHOD"
        '
        'btnExecuteStatusCode
        '
        Me.btnExecuteStatusCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecuteStatusCode.AutoEllipsis = True
        Me.btnExecuteStatusCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnExecuteStatusCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExecuteStatusCode.ComboItem = Nothing
        Me.btnExecuteStatusCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExecuteStatusCode.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnExecuteStatusCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteStatusCode.ForeColor = System.Drawing.Color.Black
        Me.btnExecuteStatusCode.GlowColor = System.Drawing.Color.White
        Me.btnExecuteStatusCode.ICP = False
        Me.btnExecuteStatusCode.ICPComboCollectionName = ""
        Me.btnExecuteStatusCode.ICPSelectionTitle = ""
        Me.btnExecuteStatusCode.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnExecuteStatusCode.Image = CType(resources.GetObject("btnExecuteStatusCode.Image"), System.Drawing.Image)
        Me.btnExecuteStatusCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecuteStatusCode.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnExecuteStatusCode.Location = New System.Drawing.Point(80, 23)
        Me.btnExecuteStatusCode.Lookup = Nothing
        Me.btnExecuteStatusCode.Name = "btnExecuteStatusCode"
        Me.btnExecuteStatusCode.Selected_Silent = False
        Me.btnExecuteStatusCode.Size = New System.Drawing.Size(215, 33)
        Me.btnExecuteStatusCode.TabIndex = 223
        Me.btnExecuteStatusCode.Tag = "ExecuteStatusCode"
        Me.btnExecuteStatusCode.Text = "STATUS"
        '
        'ugbReasonsNotes
        '
        Me.ugbReasonsNotes.Controls.Add(Me.btnPartyJudgeID)
        Me.ugbReasonsNotes.Controls.Add(Me.btnProcessActionReasonCode)
        Me.ugbReasonsNotes.Controls.Add(Me.Label19)
        Me.ugbReasonsNotes.Controls.Add(Me.txtProcessActionReasonCode)
        Me.ugbReasonsNotes.Controls.Add(Me.Label9)
        Me.ugbReasonsNotes.Controls.Add(Me.pnlEvent)
        Me.ugbReasonsNotes.Controls.Add(Me.txtIssuanceNotes)
        Me.ugbReasonsNotes.Controls.Add(Me.Label7)
        Me.ugbReasonsNotes.Dock = System.Windows.Forms.DockStyle.Left
        Me.ugbReasonsNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance18.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.FontData.SizeInPoints = 10.0!
        Appearance18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance18.TextHAlignAsString = "Left"
        Me.ugbReasonsNotes.HeaderAppearance = Appearance18
        Me.ugbReasonsNotes.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbReasonsNotes.Location = New System.Drawing.Point(300, 0)
        Me.ugbReasonsNotes.Name = "ugbReasonsNotes"
        Me.ugbReasonsNotes.Size = New System.Drawing.Size(300, 309)
        Me.ugbReasonsNotes.TabIndex = 2
        Me.ugbReasonsNotes.Text = "Reasons/Notes"
        '
        'btnProcessActionReasonCode
        '
        Me.btnProcessActionReasonCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnProcessActionReasonCode.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcessActionReasonCode.ForeColor = System.Drawing.Color.Black
        Me.btnProcessActionReasonCode.GlowColor = System.Drawing.Color.White
        Me.btnProcessActionReasonCode.Image = My.Resources.Resources.Menu_24
        Me.btnProcessActionReasonCode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProcessActionReasonCode.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnProcessActionReasonCode.Location = New System.Drawing.Point(77, 99)
        Me.btnProcessActionReasonCode.Name = "btnProcessActionReasonCode"
        Me.btnProcessActionReasonCode.Size = New System.Drawing.Size(44, 32)
        Me.btnProcessActionReasonCode.TabIndex = 242
        Me.btnProcessActionReasonCode.Tag = "ProcessActionReasonCode"
        '
        'txtProcessActionReasonCode
        '
        Me.txtProcessActionReasonCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProcessActionReasonCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProcessActionReasonCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProcessActionReasonCode.Location = New System.Drawing.Point(9, 137)
        Me.txtProcessActionReasonCode.Multiline = True
        Me.txtProcessActionReasonCode.Name = "txtProcessActionReasonCode"
        Me.txtProcessActionReasonCode.Size = New System.Drawing.Size(283, 85)
        Me.txtProcessActionReasonCode.TabIndex = 241
        Me.txtProcessActionReasonCode.Tag = "IssuanceNotes"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 18)
        Me.Label9.TabIndex = 240
        Me.Label9.Text = "Reasons"
        '
        'pnlEvent
        '
        Me.pnlEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEvent.Controls.Add(Me.btnCaseEventID)
        Me.pnlEvent.Controls.Add(Me.Label6)
        Me.pnlEvent.Location = New System.Drawing.Point(6, 22)
        Me.pnlEvent.Name = "pnlEvent"
        Me.pnlEvent.Size = New System.Drawing.Size(288, 35)
        Me.pnlEvent.TabIndex = 238
        '
        'btnCaseEventID
        '
        Me.btnCaseEventID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCaseEventID.AutoEllipsis = True
        Me.btnCaseEventID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCaseEventID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCaseEventID.ComboItem = Nothing
        Me.btnCaseEventID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCaseEventID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.ID
        Me.btnCaseEventID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaseEventID.ForeColor = System.Drawing.Color.Black
        Me.btnCaseEventID.GlowColor = System.Drawing.Color.White
        Me.btnCaseEventID.ICP = False
        Me.btnCaseEventID.ICPComboCollectionName = ""
        Me.btnCaseEventID.ICPSelectionTitle = ""
        Me.btnCaseEventID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Name
        Me.btnCaseEventID.Image = CType(resources.GetObject("btnCaseEventID.Image"), System.Drawing.Image)
        Me.btnCaseEventID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCaseEventID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCaseEventID.Location = New System.Drawing.Point(54, 1)
        Me.btnCaseEventID.Lookup = Nothing
        Me.btnCaseEventID.Name = "btnCaseEventID"
        Me.btnCaseEventID.Selected_Silent = False
        Me.btnCaseEventID.Size = New System.Drawing.Size(233, 33)
        Me.btnCaseEventID.TabIndex = 223
        Me.btnCaseEventID.Tag = "CaseEventID"
        Me.btnCaseEventID.Text = "CASE EVENT"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 18)
        Me.Label6.TabIndex = 235
        Me.Label6.Text = "Event"
        '
        'txtIssuanceNotes
        '
        Me.txtIssuanceNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIssuanceNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIssuanceNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssuanceNotes.Location = New System.Drawing.Point(9, 248)
        Me.txtIssuanceNotes.Multiline = True
        Me.txtIssuanceNotes.Name = "txtIssuanceNotes"
        Me.txtIssuanceNotes.Size = New System.Drawing.Size(283, 54)
        Me.txtIssuanceNotes.TabIndex = 237
        Me.txtIssuanceNotes.Tag = "IssuanceNotes"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 227)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 18)
        Me.Label7.TabIndex = 234
        Me.Label7.Text = "Notes"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.pnlChargeGrid)
        Me.pnlBottom.Controls.Add(Me.splGrids)
        Me.pnlBottom.Controls.Add(Me.pnlCaseGrid)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 309)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(900, 135)
        Me.pnlBottom.TabIndex = 3
        '
        'pnlChargeGrid
        '
        Me.pnlChargeGrid.Controls.Add(Me.fgCharges)
        Me.pnlChargeGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChargeGrid.Location = New System.Drawing.Point(10, 0)
        Me.pnlChargeGrid.Name = "pnlChargeGrid"
        Me.pnlChargeGrid.Size = New System.Drawing.Size(890, 135)
        Me.pnlChargeGrid.TabIndex = 206
        '
        'fgCharges
        '
        Me.fgCharges.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCharges.AutoGenerateColumns = False
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.Count = 4
        Me.fgCharges.Rows.DefaultSize = 22
        Me.fgCharges.Rows.MinSize = 30
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCharges.Size = New System.Drawing.Size(890, 135)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 12
        '
        'splGrids
        '
        Appearance19.BackColor = System.Drawing.Color.LightSteelBlue
        Me.splGrids.Appearance = Appearance19
        Me.splGrids.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance20.BackColor = System.Drawing.Color.SteelBlue
        Me.splGrids.ButtonAppearance = Appearance20
        Me.splGrids.Location = New System.Drawing.Point(0, 0)
        Me.splGrids.Name = "splGrids"
        Me.splGrids.RestoreExtent = 327
        Me.splGrids.Size = New System.Drawing.Size(10, 135)
        Me.splGrids.TabIndex = 205
        '
        'pnlCaseGrid
        '
        Me.pnlCaseGrid.Controls.Add(Me.picDelete)
        Me.pnlCaseGrid.Controls.Add(Me.picAdd)
        Me.pnlCaseGrid.Controls.Add(Me.fgCases)
        Me.pnlCaseGrid.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCaseGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseGrid.Name = "pnlCaseGrid"
        Me.pnlCaseGrid.Size = New System.Drawing.Size(0, 135)
        Me.pnlCaseGrid.TabIndex = 0
        '
        'picDelete
        '
        Me.picDelete.Image = My.Resources.Resources.Delete_32
        Me.picDelete.Location = New System.Drawing.Point(274, 4)
        Me.picDelete.Name = "picDelete"
        Me.picDelete.Size = New System.Drawing.Size(24, 24)
        Me.picDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDelete.TabIndex = 15
        Me.picDelete.TabStop = False
        '
        'picAdd
        '
        Me.picAdd.Image = My.Resources.Resources.Add_32
        Me.picAdd.Location = New System.Drawing.Point(244, 4)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(24, 24)
        Me.picAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAdd.TabIndex = 14
        Me.picAdd.TabStop = False
        '
        'fgCases
        '
        Me.fgCases.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCases.AutoGenerateColumns = False
        Me.fgCases.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCases.ColumnInfo = resources.GetString("fgCases.ColumnInfo")
        Me.fgCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCases.ExtendLastCol = True
        Me.fgCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.fgCases.Location = New System.Drawing.Point(0, 0)
        Me.fgCases.Name = "fgCases"
        Me.fgCases.Rows.Count = 4
        Me.fgCases.Rows.DefaultSize = 22
        Me.fgCases.Rows.MinSize = 30
        Me.fgCases.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCases.Size = New System.Drawing.Size(0, 135)
        Me.fgCases.StyleInfo = resources.GetString("fgCases.StyleInfo")
        Me.fgCases.TabIndex = 13
        '
        'ucProcessAction_Touch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucProcessAction_Touch"
        Me.Size = New System.Drawing.Size(900, 444)
        CType(Me.ugbIssue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbIssue.ResumeLayout(False)
        Me.ugbIssue.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.ugbBond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBond.ResumeLayout(False)
        Me.ugbBond.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ugbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStatus.ResumeLayout(False)
        Me.ugbStatus.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ugbReasonsNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbReasonsNotes.ResumeLayout(False)
        Me.ugbReasonsNotes.PerformLayout()
        Me.pnlEvent.ResumeLayout(False)
        Me.pnlEvent.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlChargeGrid.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaseGrid.ResumeLayout(False)
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
