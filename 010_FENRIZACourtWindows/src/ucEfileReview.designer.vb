Partial Class ucEfileReview
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEfileReview))
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab18 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab1Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlInitial = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSummary = New System.Windows.Forms.Panel()
        Me.lblCaseStyle = New System.Windows.Forms.Label()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.cboCountyBranch = New System.Windows.Forms.ComboBox()
        Me.lblCountyBranch = New System.Windows.Forms.Label()
        Me.lblSubmittedBy = New System.Windows.Forms.Label()
        Me.lblRejectedDate = New System.Windows.Forms.Label()
        Me.lblAcceptedDate = New System.Windows.Forms.Label()
        Me.lblPaymentType = New System.Windows.Forms.Label()
        Me.lblCaseType = New System.Windows.Forms.Label()
        Me.lblCourtType = New System.Windows.Forms.Label()
        Me.lblSubmissionDate = New System.Windows.Forms.Label()
        Me.chkPaymentWaiver = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFileDate = New System.Windows.Forms.Label()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblReRecordingsHeader = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblDeedOfTrustHeader = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblForeclosureHeader = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblParcelHeader = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.scParties = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgAlternateNames = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgDetail = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlSearchResults = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSentencing = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.fgDocs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utc = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.pnlInitial.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.scParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scParties.Panel1.SuspendLayout()
        Me.scParties.Panel2.SuspendLayout()
        Me.scParties.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgAlternateNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fgDetail.SuspendLayout()
        Me.pnlSentencing.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.fgDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utc.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlInitial
        '
        Me.pnlInitial.Controls.Add(Me.pnlSummary)
        Me.pnlInitial.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlInitial.Name = "pnlInitial"
        Me.pnlInitial.Size = New System.Drawing.Size(1406, 579)
        '
        'pnlSummary
        '
        Me.pnlSummary.BackColor = System.Drawing.Color.Transparent
        Me.pnlSummary.Controls.Add(Me.lblCaseStyle)
        Me.pnlSummary.Controls.Add(Me.lblCaseNumber)
        Me.pnlSummary.Controls.Add(Me.cboCountyBranch)
        Me.pnlSummary.Controls.Add(Me.lblCountyBranch)
        Me.pnlSummary.Controls.Add(Me.lblSubmittedBy)
        Me.pnlSummary.Controls.Add(Me.lblRejectedDate)
        Me.pnlSummary.Controls.Add(Me.lblAcceptedDate)
        Me.pnlSummary.Controls.Add(Me.lblPaymentType)
        Me.pnlSummary.Controls.Add(Me.lblCaseType)
        Me.pnlSummary.Controls.Add(Me.lblCourtType)
        Me.pnlSummary.Controls.Add(Me.lblSubmissionDate)
        Me.pnlSummary.Controls.Add(Me.chkPaymentWaiver)
        Me.pnlSummary.Controls.Add(Me.PictureBox2)
        Me.pnlSummary.Controls.Add(Me.Label7)
        Me.pnlSummary.Controls.Add(Me.Label6)
        Me.pnlSummary.Controls.Add(Me.PictureBox1)
        Me.pnlSummary.Controls.Add(Me.Label29)
        Me.pnlSummary.Controls.Add(Me.Label5)
        Me.pnlSummary.Controls.Add(Me.Label3)
        Me.pnlSummary.Controls.Add(Me.Label2)
        Me.pnlSummary.Controls.Add(Me.Label1)
        Me.pnlSummary.Controls.Add(Me.Label4)
        Me.pnlSummary.Controls.Add(Me.lblFileDate)
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummary.Location = New System.Drawing.Point(0, 0)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(1406, 579)
        Me.pnlSummary.TabIndex = 0
        '
        'lblCaseStyle
        '
        Me.lblCaseStyle.AutoSize = True
        Me.lblCaseStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseStyle.Location = New System.Drawing.Point(315, 8)
        Me.lblCaseStyle.Name = "lblCaseStyle"
        Me.lblCaseStyle.Size = New System.Drawing.Size(76, 16)
        Me.lblCaseStyle.TabIndex = 116
        Me.lblCaseStyle.Text = "Case Style"
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(151, 8)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(92, 16)
        Me.lblCaseNumber.TabIndex = 115
        Me.lblCaseNumber.Text = "Case Number"
        '
        'cboCountyBranch
        '
        Me.cboCountyBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountyBranch.FormattingEnabled = True
        Me.cboCountyBranch.Location = New System.Drawing.Point(121, 98)
        Me.cboCountyBranch.Name = "cboCountyBranch"
        Me.cboCountyBranch.Size = New System.Drawing.Size(61, 21)
        Me.cboCountyBranch.TabIndex = 114
        '
        'lblCountyBranch
        '
        Me.lblCountyBranch.AutoSize = True
        Me.lblCountyBranch.Location = New System.Drawing.Point(71, 101)
        Me.lblCountyBranch.Name = "lblCountyBranch"
        Me.lblCountyBranch.Size = New System.Drawing.Size(44, 13)
        Me.lblCountyBranch.TabIndex = 113
        Me.lblCountyBranch.Text = "Branch:"
        '
        'lblSubmittedBy
        '
        Me.lblSubmittedBy.AutoSize = True
        Me.lblSubmittedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubmittedBy.Location = New System.Drawing.Point(400, 78)
        Me.lblSubmittedBy.Name = "lblSubmittedBy"
        Me.lblSubmittedBy.Size = New System.Drawing.Size(11, 13)
        Me.lblSubmittedBy.TabIndex = 112
        Me.lblSubmittedBy.Text = " "
        '
        'lblRejectedDate
        '
        Me.lblRejectedDate.AutoSize = True
        Me.lblRejectedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRejectedDate.Location = New System.Drawing.Point(400, 55)
        Me.lblRejectedDate.Name = "lblRejectedDate"
        Me.lblRejectedDate.Size = New System.Drawing.Size(11, 13)
        Me.lblRejectedDate.TabIndex = 111
        Me.lblRejectedDate.Text = " "
        '
        'lblAcceptedDate
        '
        Me.lblAcceptedDate.AutoSize = True
        Me.lblAcceptedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcceptedDate.Location = New System.Drawing.Point(400, 33)
        Me.lblAcceptedDate.Name = "lblAcceptedDate"
        Me.lblAcceptedDate.Size = New System.Drawing.Size(11, 13)
        Me.lblAcceptedDate.TabIndex = 110
        Me.lblAcceptedDate.Text = " "
        '
        'lblPaymentType
        '
        Me.lblPaymentType.AutoSize = True
        Me.lblPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentType.Location = New System.Drawing.Point(121, 153)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(11, 13)
        Me.lblPaymentType.TabIndex = 109
        Me.lblPaymentType.Text = " "
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseType.Location = New System.Drawing.Point(121, 78)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(11, 13)
        Me.lblCaseType.TabIndex = 108
        Me.lblCaseType.Text = " "
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCourtType.Location = New System.Drawing.Point(121, 55)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(11, 13)
        Me.lblCourtType.TabIndex = 107
        Me.lblCourtType.Text = " "
        '
        'lblSubmissionDate
        '
        Me.lblSubmissionDate.AutoSize = True
        Me.lblSubmissionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubmissionDate.Location = New System.Drawing.Point(121, 33)
        Me.lblSubmissionDate.Name = "lblSubmissionDate"
        Me.lblSubmissionDate.Size = New System.Drawing.Size(11, 13)
        Me.lblSubmissionDate.TabIndex = 106
        Me.lblSubmissionDate.Text = " "
        '
        'chkPaymentWaiver
        '
        Me.chkPaymentWaiver.AutoSize = True
        Me.chkPaymentWaiver.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPaymentWaiver.Enabled = False
        Me.chkPaymentWaiver.Location = New System.Drawing.Point(295, 153)
        Me.chkPaymentWaiver.Name = "chkPaymentWaiver"
        Me.chkPaymentWaiver.Size = New System.Drawing.Size(115, 17)
        Me.chkPaymentWaiver.TabIndex = 105
        Me.chkPaymentWaiver.Text = "Waiver Requested"
        Me.chkPaymentWaiver.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.blue_line
        Me.PictureBox2.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 103
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(13, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Filing Information"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Payment Type:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.blue_line
        Me.PictureBox1.Location = New System.Drawing.Point(16, 142)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 99
        Me.PictureBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(13, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(145, 16)
        Me.Label29.TabIndex = 98
        Me.Label29.Text = "Payment Information"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(321, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "Submitted By:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(315, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Rejected Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(312, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Accepted Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Court Type:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(54, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Case Type:"
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(26, 33)
        Me.lblFileDate.Name = "lblFileDate"
        Me.lblFileDate.Size = New System.Drawing.Size(89, 13)
        Me.lblFileDate.TabIndex = 87
        Me.lblFileDate.Text = "Submission Date:"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.lblReRecordingsHeader)
        Me.UltraTabPageControl2.Controls.Add(Me.Label56)
        Me.UltraTabPageControl2.Controls.Add(Me.Label55)
        Me.UltraTabPageControl2.Controls.Add(Me.Label54)
        Me.UltraTabPageControl2.Controls.Add(Me.Label52)
        Me.UltraTabPageControl2.Controls.Add(Me.Label50)
        Me.UltraTabPageControl2.Controls.Add(Me.Label51)
        Me.UltraTabPageControl2.Controls.Add(Me.Label48)
        Me.UltraTabPageControl2.Controls.Add(Me.Label49)
        Me.UltraTabPageControl2.Controls.Add(Me.Label46)
        Me.UltraTabPageControl2.Controls.Add(Me.Label47)
        Me.UltraTabPageControl2.Controls.Add(Me.Label44)
        Me.UltraTabPageControl2.Controls.Add(Me.Label45)
        Me.UltraTabPageControl2.Controls.Add(Me.Label42)
        Me.UltraTabPageControl2.Controls.Add(Me.Label43)
        Me.UltraTabPageControl2.Controls.Add(Me.Label40)
        Me.UltraTabPageControl2.Controls.Add(Me.Label41)
        Me.UltraTabPageControl2.Controls.Add(Me.Label38)
        Me.UltraTabPageControl2.Controls.Add(Me.Label39)
        Me.UltraTabPageControl2.Controls.Add(Me.Label36)
        Me.UltraTabPageControl2.Controls.Add(Me.Label37)
        Me.UltraTabPageControl2.Controls.Add(Me.lblDeedOfTrustHeader)
        Me.UltraTabPageControl2.Controls.Add(Me.PictureBox4)
        Me.UltraTabPageControl2.Controls.Add(Me.Label33)
        Me.UltraTabPageControl2.Controls.Add(Me.Label34)
        Me.UltraTabPageControl2.Controls.Add(Me.Label31)
        Me.UltraTabPageControl2.Controls.Add(Me.Label32)
        Me.UltraTabPageControl2.Controls.Add(Me.Label28)
        Me.UltraTabPageControl2.Controls.Add(Me.Label30)
        Me.UltraTabPageControl2.Controls.Add(Me.Label26)
        Me.UltraTabPageControl2.Controls.Add(Me.Label27)
        Me.UltraTabPageControl2.Controls.Add(Me.Label24)
        Me.UltraTabPageControl2.Controls.Add(Me.Label25)
        Me.UltraTabPageControl2.Controls.Add(Me.lblForeclosureHeader)
        Me.UltraTabPageControl2.Controls.Add(Me.Label21)
        Me.UltraTabPageControl2.Controls.Add(Me.Label22)
        Me.UltraTabPageControl2.Controls.Add(Me.Label19)
        Me.UltraTabPageControl2.Controls.Add(Me.Label20)
        Me.UltraTabPageControl2.Controls.Add(Me.Label17)
        Me.UltraTabPageControl2.Controls.Add(Me.Label18)
        Me.UltraTabPageControl2.Controls.Add(Me.Label15)
        Me.UltraTabPageControl2.Controls.Add(Me.Label16)
        Me.UltraTabPageControl2.Controls.Add(Me.Label13)
        Me.UltraTabPageControl2.Controls.Add(Me.Label14)
        Me.UltraTabPageControl2.Controls.Add(Me.Label11)
        Me.UltraTabPageControl2.Controls.Add(Me.Label12)
        Me.UltraTabPageControl2.Controls.Add(Me.Label10)
        Me.UltraTabPageControl2.Controls.Add(Me.PictureBox3)
        Me.UltraTabPageControl2.Controls.Add(Me.lblParcelHeader)
        Me.UltraTabPageControl2.Controls.Add(Me.Label9)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(1406, 579)
        '
        'lblReRecordingsHeader
        '
        Me.lblReRecordingsHeader.AutoSize = True
        Me.lblReRecordingsHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblReRecordingsHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReRecordingsHeader.ForeColor = System.Drawing.Color.Black
        Me.lblReRecordingsHeader.Location = New System.Drawing.Point(409, 358)
        Me.lblReRecordingsHeader.Name = "lblReRecordingsHeader"
        Me.lblReRecordingsHeader.Size = New System.Drawing.Size(103, 16)
        Me.lblReRecordingsHeader.TabIndex = 160
        Me.lblReRecordingsHeader.Text = "Re-Recordings"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(541, 392)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(99, 13)
        Me.Label56.TabIndex = 159
        Me.Label56.Text = "Re-Recording Date"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(542, 417)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(11, 13)
        Me.Label55.TabIndex = 158
        Me.Label55.Text = " "
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(409, 393)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(113, 13)
        Me.Label54.TabIndex = 157
        Me.Label54.Text = "Re-Recording Number"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(409, 417)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(11, 13)
        Me.Label52.TabIndex = 156
        Me.Label52.Text = " "
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(139, 124)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(11, 13)
        Me.Label50.TabIndex = 154
        Me.Label50.Text = " "
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(108, 124)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(25, 13)
        Me.Label51.TabIndex = 153
        Me.Label51.Text = "Zip:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(139, 104)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(11, 13)
        Me.Label48.TabIndex = 152
        Me.Label48.Text = " "
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(98, 104)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(35, 13)
        Me.Label49.TabIndex = 151
        Me.Label49.Text = "State:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(139, 84)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(11, 13)
        Me.Label46.TabIndex = 150
        Me.Label46.Text = " "
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(106, 84)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(27, 13)
        Me.Label47.TabIndex = 149
        Me.Label47.Text = "City:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(139, 66)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(11, 13)
        Me.Label44.TabIndex = 148
        Me.Label44.Text = " "
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(34, 66)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(99, 13)
        Me.Label45.TabIndex = 147
        Me.Label45.Text = "Property Address 2:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(139, 46)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(11, 13)
        Me.Label42.TabIndex = 146
        Me.Label42.Text = " "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(43, 46)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 13)
        Me.Label43.TabIndex = 145
        Me.Label43.Text = "Property Address:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(136, 438)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(11, 13)
        Me.Label40.TabIndex = 144
        Me.Label40.Text = " "
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(45, 438)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(85, 13)
        Me.Label41.TabIndex = 143
        Me.Label41.Text = "Recording Date:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(136, 416)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(11, 13)
        Me.Label38.TabIndex = 142
        Me.Label38.Text = " "
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(31, 416)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(99, 13)
        Me.Label39.TabIndex = 141
        Me.Label39.Text = "Reception Number:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(136, 393)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(11, 13)
        Me.Label36.TabIndex = 140
        Me.Label36.Text = " "
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(17, 393)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(113, 13)
        Me.Label37.TabIndex = 139
        Me.Label37.Text = "Date of Deed of Trust:"
        '
        'lblDeedOfTrustHeader
        '
        Me.lblDeedOfTrustHeader.AutoSize = True
        Me.lblDeedOfTrustHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblDeedOfTrustHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeedOfTrustHeader.ForeColor = System.Drawing.Color.Black
        Me.lblDeedOfTrustHeader.Location = New System.Drawing.Point(17, 358)
        Me.lblDeedOfTrustHeader.Name = "lblDeedOfTrustHeader"
        Me.lblDeedOfTrustHeader.Size = New System.Drawing.Size(96, 16)
        Me.lblDeedOfTrustHeader.TabIndex = 138
        Me.lblDeedOfTrustHeader.Text = "Deed of Trust"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.blue_line
        Me.PictureBox4.Location = New System.Drawing.Point(17, 377)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 137
        Me.PictureBox4.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(422, 147)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 13)
        Me.Label33.TabIndex = 136
        Me.Label33.Text = " "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(308, 147)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(108, 13)
        Me.Label34.TabIndex = 135
        Me.Label34.Text = "Attorney File Number:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(422, 127)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 13)
        Me.Label31.TabIndex = 134
        Me.Label31.Text = " "
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(287, 127)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(129, 13)
        Me.Label32.TabIndex = 133
        Me.Label32.Text = "Unpaid Principal Balance:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(422, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 13)
        Me.Label28.TabIndex = 132
        Me.Label28.Text = " "
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(306, 105)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(110, 13)
        Me.Label30.TabIndex = 131
        Me.Label30.Text = "Original Note Amount:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(422, 84)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 13)
        Me.Label26.TabIndex = 130
        Me.Label26.Text = " "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(345, 84)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 13)
        Me.Label27.TabIndex = 129
        Me.Label27.Text = "Interest Rate:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(422, 66)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 13)
        Me.Label24.TabIndex = 128
        Me.Label24.Text = " "
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(342, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 13)
        Me.Label25.TabIndex = 127
        Me.Label25.Text = "Loan Number:"
        '
        'lblForeclosureHeader
        '
        Me.lblForeclosureHeader.AutoSize = True
        Me.lblForeclosureHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblForeclosureHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForeclosureHeader.ForeColor = System.Drawing.Color.Black
        Me.lblForeclosureHeader.Location = New System.Drawing.Point(287, 14)
        Me.lblForeclosureHeader.Name = "lblForeclosureHeader"
        Me.lblForeclosureHeader.Size = New System.Drawing.Size(83, 16)
        Me.lblForeclosureHeader.TabIndex = 126
        Me.lblForeclosureHeader.Text = "Foreclosure"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(422, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 13)
        Me.Label21.TabIndex = 125
        Me.Label21.Text = " "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(355, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 124
        Me.Label22.Text = "Loan Type:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(422, 166)
        Me.Label19.MaximumSize = New System.Drawing.Size(220, 0)
        Me.Label19.MinimumSize = New System.Drawing.Size(220, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(220, 13)
        Me.Label19.TabIndex = 123
        Me.Label19.Text = " "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(321, 166)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 13)
        Me.Label20.TabIndex = 122
        Me.Label20.Text = "Breach Statement:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(139, 258)
        Me.Label17.MaximumSize = New System.Drawing.Size(220, 0)
        Me.Label17.MinimumSize = New System.Drawing.Size(220, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(220, 13)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = " "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(41, 258)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 13)
        Me.Label18.TabIndex = 114
        Me.Label18.Text = "Legal Description:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(139, 237)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 113
        Me.Label15.Text = " "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(57, 237)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 13)
        Me.Label16.TabIndex = 112
        Me.Label16.Text = "Property Type:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(139, 186)
        Me.Label13.MaximumSize = New System.Drawing.Size(150, 0)
        Me.Label13.MinimumSize = New System.Drawing.Size(150, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 13)
        Me.Label13.TabIndex = 111
        Me.Label13.Text = " "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(69, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 110
        Me.Label14.Text = "Subdivision:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(139, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 13)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = " "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(25, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 13)
        Me.Label12.TabIndex = 108
        Me.Label12.Text = "State Parcel Number:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(139, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 13)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = " "
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.blue_line
        Me.PictureBox3.Location = New System.Drawing.Point(17, 33)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 106
        Me.PictureBox3.TabStop = False
        '
        'lblParcelHeader
        '
        Me.lblParcelHeader.AutoSize = True
        Me.lblParcelHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblParcelHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParcelHeader.ForeColor = System.Drawing.Color.Black
        Me.lblParcelHeader.Location = New System.Drawing.Point(17, 14)
        Me.lblParcelHeader.Name = "lblParcelHeader"
        Me.lblParcelHeader.Size = New System.Drawing.Size(48, 16)
        Me.lblParcelHeader.TabIndex = 105
        Me.lblParcelHeader.Text = "Parcel"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(17, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 13)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "County Parcel Number:"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.scParties)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(1406, 579)
        '
        'scParties
        '
        Me.scParties.BackColor = System.Drawing.Color.Transparent
        Me.scParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scParties.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scParties.Location = New System.Drawing.Point(0, 0)
        Me.scParties.Name = "scParties"
        Me.scParties.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scParties.Panel1
        '
        Me.scParties.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scParties.Panel1.Controls.Add(Me.fg)
        Me.scParties.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scParties.Panel2
        '
        Me.scParties.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scParties.Panel2.Controls.Add(Me.fgAlternateNames)
        Me.scParties.Panel2.Controls.Add(Me.fgDetail)
        Me.scParties.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scParties.Size = New System.Drawing.Size(1406, 579)
        Me.scParties.SplitterDistance = 278
        Me.scParties.TabIndex = 8
        '
        'fg
        '
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(1406, 277)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 7
        '
        'fgAlternateNames
        '
        Me.fgAlternateNames.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgAlternateNames.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgAlternateNames.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgAlternateNames.BackColor = System.Drawing.Color.AliceBlue
        Me.fgAlternateNames.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgAlternateNames.ColumnInfo = resources.GetString("fgAlternateNames.ColumnInfo")
        Me.fgAlternateNames.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgAlternateNames.ExtendLastCol = True
        Me.fgAlternateNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgAlternateNames.Location = New System.Drawing.Point(1167, 1)
        Me.fgAlternateNames.Name = "fgAlternateNames"
        Me.fgAlternateNames.Rows.Count = 1
        Me.fgAlternateNames.Rows.DefaultSize = 19
        Me.fgAlternateNames.Rows.MinSize = 20
        Me.fgAlternateNames.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgAlternateNames.Size = New System.Drawing.Size(239, 296)
        Me.fgAlternateNames.StyleInfo = resources.GetString("fgAlternateNames.StyleInfo")
        Me.fgAlternateNames.TabIndex = 9
        '
        'fgDetail
        '
        Me.fgDetail.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDetail.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDetail.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDetail.BackColor = System.Drawing.Color.AliceBlue
        Me.fgDetail.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDetail.ColumnInfo = resources.GetString("fgDetail.ColumnInfo")
        Me.fgDetail.Controls.Add(Me.pnlSearchResults)
        Me.fgDetail.Dock = System.Windows.Forms.DockStyle.Left
        Me.fgDetail.ExtendLastCol = True
        Me.fgDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDetail.Location = New System.Drawing.Point(0, 1)
        Me.fgDetail.Name = "fgDetail"
        Me.fgDetail.Rows.Count = 13
        Me.fgDetail.Rows.DefaultSize = 19
        Me.fgDetail.Rows.Fixed = 0
        Me.fgDetail.Rows.MinSize = 20
        Me.fgDetail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDetail.Size = New System.Drawing.Size(1167, 296)
        Me.fgDetail.StyleInfo = resources.GetString("fgDetail.StyleInfo")
        Me.fgDetail.TabIndex = 11
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSearchResults.Location = New System.Drawing.Point(0, 296)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Size = New System.Drawing.Size(1167, 0)
        Me.pnlSearchResults.TabIndex = 10
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(1406, 579)
        '
        'pnlSentencing
        '
        Me.pnlSentencing.AutoScroll = True
        Me.pnlSentencing.Controls.Add(Me.SplitContainer1)
        Me.pnlSentencing.Location = New System.Drawing.Point(2, 21)
        Me.pnlSentencing.Name = "pnlSentencing"
        Me.pnlSentencing.Size = New System.Drawing.Size(1406, 579)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.fgDocs)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(1406, 579)
        Me.SplitContainer1.SplitterDistance = 578
        Me.SplitContainer1.TabIndex = 0
        '
        'fgDocs
        '
        Me.fgDocs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.fgDocs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDocs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDocs.BackColor = System.Drawing.Color.White
        Me.fgDocs.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDocs.ColumnInfo = resources.GetString("fgDocs.ColumnInfo")
        Me.fgDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDocs.DragMode = C1.Win.C1FlexGrid.DragModeEnum.AutomaticMove
        Me.fgDocs.ExtendLastCol = True
        Me.fgDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDocs.Location = New System.Drawing.Point(0, 0)
        Me.fgDocs.Name = "fgDocs"
        Me.fgDocs.Rows.Count = 13
        Me.fgDocs.Rows.DefaultSize = 19
        Me.fgDocs.Rows.MinSize = 25
        Me.fgDocs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDocs.Size = New System.Drawing.Size(578, 579)
        Me.fgDocs.StyleInfo = resources.GetString("fgDocs.StyleInfo")
        Me.fgDocs.TabIndex = 8
        '
        'utc
        '
        Appearance116.BackColor = System.Drawing.Color.AliceBlue
        Me.utc.ActiveTabAppearance = Appearance116
        UltraTab17.BackColor = System.Drawing.Color.AliceBlue
        UltraTab17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        UltraTab17.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.utc.Appearance = UltraTab17
        Me.utc.Controls.Add(Me.pnlSentencing)
        Me.utc.Controls.Add(Me.pnlInitial)
        Me.utc.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utc.Controls.Add(Me.UltraTabPageControl1)
        Me.utc.Controls.Add(Me.UltraTabPageControl2)
        Me.utc.Controls.Add(Me.UltraTabPageControl3)
        Me.utc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utc.Location = New System.Drawing.Point(0, 0)
        Me.utc.Name = "utc"
        Me.utc.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utc.Size = New System.Drawing.Size(1410, 602)
        Me.utc.TabIndex = 1
        Appearance1.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Folder_32
        UltraTab1.Appearance = Appearance1
        UltraTab1.Key = "summary"
        UltraTab1.TabPage = Me.pnlInitial
        UltraTab1.Text = "&Summary"
        UltraTab2.Key = "parcel"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Parcel/Foreclosure"
        UltraTab15.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.party_attorney_16
        UltraTab9.Appearance = UltraTab15
        UltraTab9.Key = "parties"
        UltraTab9.TabPage = Me.UltraTabPageControl1
        UltraTab9.Text = "Parties"
        UltraTab18.Key = "duplicates"
        UltraTab18.TabPage = Me.UltraTabPageControl3
        UltraTab18.Text = "Case File Validation"
        UltraTab1Appearance.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Documents_16
        UltraTab10.Appearance = UltraTab1Appearance
        UltraTab10.Key = "documents"
        UltraTab10.TabPage = Me.pnlSentencing
        UltraTab10.Text = "&Documents"
        Me.utc.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab9, UltraTab18, UltraTab10})
        Me.utc.TabStop = False
        Me.utc.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1406, 579)
        '
        'ucEfileReview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.utc)
        Me.Name = "ucEfileReview"
        Me.Size = New System.Drawing.Size(1410, 602)
        Me.pnlInitial.ResumeLayout(False)
        Me.pnlSummary.ResumeLayout(False)
        Me.pnlSummary.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.scParties.Panel1.ResumeLayout(False)
        Me.scParties.Panel2.ResumeLayout(False)
        CType(Me.scParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scParties.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgAlternateNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fgDetail.ResumeLayout(False)
        Me.pnlSentencing.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fgDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
