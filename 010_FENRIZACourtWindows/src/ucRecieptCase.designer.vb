Partial Class ucRecieptCase
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRecieptCase))
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.btnClearAllocations = New System.Windows.Forms.PictureBox
        Me.lblZeroBalance = New System.Windows.Forms.Label
        Me.lblCashierRestitutionAloneInAffect = New System.Windows.Forms.Label
        Me.CaseChargeInfoLabel = New System.Windows.Forms.Label
        Me.pbExpandCollapse = New System.Windows.Forms.PictureBox
        Me.lblCourtEventScheduled = New System.Windows.Forms.Label
        Me.lblCaseAlerts = New System.Windows.Forms.Label
        Me.lblMissingFees = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCollection = New System.Windows.Forms.Label
        Me.lblActiveProcess = New System.Windows.Forms.Label
        Me.btnOpenCase = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkBond = New System.Windows.Forms.CheckBox
        Me.lblColDescription = New System.Windows.Forms.Label
        Me.lblSplitter = New System.Windows.Forms.Label
        Me.lblColBalance = New System.Windows.Forms.Label
        Me.lblColPaid = New System.Windows.Forms.Label
        Me.lblColFee = New System.Windows.Forms.Label
        Me.lblPaymentApplied = New System.Windows.Forms.Label
        Me.btnRemoveCase = New System.Windows.Forms.PictureBox
        Me.lblCaseNumber = New System.Windows.Forms.Label
        Me.txtAmountToPay = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCaseHeader = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.spContainer = New System.Windows.Forms.SplitContainer
        Me.pnlItems = New System.Windows.Forms.Panel
        Me.chkCivilHearing = New System.Windows.Forms.CheckBox
        Me.chkExtend = New System.Windows.Forms.CheckBox
        Me.chkDismiss = New System.Windows.Forms.CheckBox
        Me.chkReduceFine = New System.Windows.Forms.CheckBox
        Me.chkSchoolDismiss = New System.Windows.Forms.CheckBox
        Me.chkPartialPaymentFee = New System.Windows.Forms.CheckBox
        Me.chkTrafficSchool = New System.Windows.Forms.CheckBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblPaid = New System.Windows.Forms.Label
        Me.lblInterestDue = New System.Windows.Forms.Label
        Me.lblOutstanding = New System.Windows.Forms.Label
        Me.lblApplied = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblAllocate = New System.Windows.Forms.Label
        Me.FlashTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlHeader.SuspendLayout()
        CType(Me.btnClearAllocations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbExpandCollapse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRemoveCase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spContainer.Panel1.SuspendLayout()
        Me.spContainer.Panel2.SuspendLayout()
        Me.spContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlHeader.Controls.Add(Me.btnClearAllocations)
        Me.pnlHeader.Controls.Add(Me.lblZeroBalance)
        Me.pnlHeader.Controls.Add(Me.lblCashierRestitutionAloneInAffect)
        Me.pnlHeader.Controls.Add(Me.CaseChargeInfoLabel)
        Me.pnlHeader.Controls.Add(Me.pbExpandCollapse)
        Me.pnlHeader.Controls.Add(Me.lblCourtEventScheduled)
        Me.pnlHeader.Controls.Add(Me.lblCaseAlerts)
        Me.pnlHeader.Controls.Add(Me.lblMissingFees)
        Me.pnlHeader.Controls.Add(Me.Label6)
        Me.pnlHeader.Controls.Add(Me.Label5)
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.lblCollection)
        Me.pnlHeader.Controls.Add(Me.lblActiveProcess)
        Me.pnlHeader.Controls.Add(Me.btnOpenCase)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.chkBond)
        Me.pnlHeader.Controls.Add(Me.lblColDescription)
        Me.pnlHeader.Controls.Add(Me.lblSplitter)
        Me.pnlHeader.Controls.Add(Me.lblColBalance)
        Me.pnlHeader.Controls.Add(Me.lblColPaid)
        Me.pnlHeader.Controls.Add(Me.lblColFee)
        Me.pnlHeader.Controls.Add(Me.lblPaymentApplied)
        Me.pnlHeader.Controls.Add(Me.btnRemoveCase)
        Me.pnlHeader.Controls.Add(Me.lblCaseNumber)
        Me.pnlHeader.Controls.Add(Me.txtAmountToPay)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.lblCaseHeader)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(649, 122)
        Me.pnlHeader.TabIndex = 1
        '
        'btnClearAllocations
        '
        Me.btnClearAllocations.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearAllocations.BackColor = System.Drawing.Color.AliceBlue
        Me.btnClearAllocations.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearAllocations.Image = My.Resources.Resources.Delete_16
        Me.btnClearAllocations.Location = New System.Drawing.Point(625, 53)
        Me.btnClearAllocations.Name = "btnClearAllocations"
        Me.btnClearAllocations.Size = New System.Drawing.Size(16, 16)
        Me.btnClearAllocations.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnClearAllocations.TabIndex = 29
        Me.btnClearAllocations.TabStop = False
        '
        'lblZeroBalance
        '
        Me.lblZeroBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZeroBalance.AutoSize = True
        Me.lblZeroBalance.ForeColor = System.Drawing.Color.Red
        Me.lblZeroBalance.Location = New System.Drawing.Point(537, 31)
        Me.lblZeroBalance.Name = "lblZeroBalance"
        Me.lblZeroBalance.Size = New System.Drawing.Size(106, 13)
        Me.lblZeroBalance.TabIndex = 27
        Me.lblZeroBalance.Text = "20 zero balance fees"
        Me.lblZeroBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCashierRestitutionAloneInAffect
        '
        Me.lblCashierRestitutionAloneInAffect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCashierRestitutionAloneInAffect.AutoSize = True
        Me.lblCashierRestitutionAloneInAffect.ForeColor = System.Drawing.Color.Red
        Me.lblCashierRestitutionAloneInAffect.Location = New System.Drawing.Point(554, 75)
        Me.lblCashierRestitutionAloneInAffect.Name = "lblCashierRestitutionAloneInAffect"
        Me.lblCashierRestitutionAloneInAffect.Size = New System.Drawing.Size(87, 13)
        Me.lblCashierRestitutionAloneInAffect.TabIndex = 26
        Me.lblCashierRestitutionAloneInAffect.Text = "(Restitution Only)"
        '
        'CaseChargeInfoLabel
        '
        Me.CaseChargeInfoLabel.AutoSize = True
        Me.CaseChargeInfoLabel.Location = New System.Drawing.Point(25, 31)
        Me.CaseChargeInfoLabel.Name = "CaseChargeInfoLabel"
        Me.CaseChargeInfoLabel.Size = New System.Drawing.Size(131, 13)
        Me.CaseChargeInfoLabel.TabIndex = 25
        Me.CaseChargeInfoLabel.Text = "{Case Charge Information}"
        '
        'pbExpandCollapse
        '
        Me.pbExpandCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbExpandCollapse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbExpandCollapse.Image = CType(resources.GetObject("pbExpandCollapse.Image"), System.Drawing.Image)
        Me.pbExpandCollapse.InitialImage = CType(resources.GetObject("pbExpandCollapse.InitialImage"), System.Drawing.Image)
        Me.pbExpandCollapse.Location = New System.Drawing.Point(5, 103)
        Me.pbExpandCollapse.Name = "pbExpandCollapse"
        Me.pbExpandCollapse.Size = New System.Drawing.Size(11, 11)
        Me.pbExpandCollapse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbExpandCollapse.TabIndex = 24
        Me.pbExpandCollapse.TabStop = False
        '
        'lblCourtEventScheduled
        '
        Me.lblCourtEventScheduled.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCourtEventScheduled.AutoSize = True
        Me.lblCourtEventScheduled.Location = New System.Drawing.Point(349, 31)
        Me.lblCourtEventScheduled.Name = "lblCourtEventScheduled"
        Me.lblCourtEventScheduled.Size = New System.Drawing.Size(146, 13)
        Me.lblCourtEventScheduled.TabIndex = 23
        Me.lblCourtEventScheduled.Text = "Scheduled Court Event Label"
        Me.lblCourtEventScheduled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaseAlerts
        '
        Me.lblCaseAlerts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaseAlerts.BackColor = System.Drawing.Color.Transparent
        Me.lblCaseAlerts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCaseAlerts.Image = My.Resources.Resources.CaseAlerts2_16
        Me.lblCaseAlerts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaseAlerts.Location = New System.Drawing.Point(510, 2)
        Me.lblCaseAlerts.Name = "lblCaseAlerts"
        Me.lblCaseAlerts.Size = New System.Drawing.Size(43, 28)
        Me.lblCaseAlerts.TabIndex = 22
        Me.lblCaseAlerts.Text = "      (0)"
        Me.lblCaseAlerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMissingFees
        '
        Me.lblMissingFees.AutoSize = True
        Me.lblMissingFees.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissingFees.ForeColor = System.Drawing.Color.Red
        Me.lblMissingFees.Location = New System.Drawing.Point(252, 56)
        Me.lblMissingFees.Name = "lblMissingFees"
        Me.lblMissingFees.Size = New System.Drawing.Size(142, 13)
        Me.lblMissingFees.TabIndex = 21
        Me.lblMissingFees.Text = "(CourtType) Payable"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.AliceBlue
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(353, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Interest"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.AliceBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(353, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Due"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.AliceBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(593, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Alloc"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCollection
        '
        Me.lblCollection.AutoSize = True
        Me.lblCollection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCollection.ForeColor = System.Drawing.Color.Red
        Me.lblCollection.Location = New System.Drawing.Point(124, 75)
        Me.lblCollection.Name = "lblCollection"
        Me.lblCollection.Size = New System.Drawing.Size(112, 13)
        Me.lblCollection.TabIndex = 17
        Me.lblCollection.Text = "Col. Fee (1023.00)"
        '
        'lblActiveProcess
        '
        Me.lblActiveProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActiveProcess.AutoSize = True
        Me.lblActiveProcess.Location = New System.Drawing.Point(388, 10)
        Me.lblActiveProcess.Name = "lblActiveProcess"
        Me.lblActiveProcess.Size = New System.Drawing.Size(107, 13)
        Me.lblActiveProcess.TabIndex = 12
        Me.lblActiveProcess.Text = "Active Process Label"
        Me.lblActiveProcess.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOpenCase
        '
        Me.btnOpenCase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenCase.Location = New System.Drawing.Point(557, 7)
        Me.btnOpenCase.Name = "btnOpenCase"
        Me.btnOpenCase.Size = New System.Drawing.Size(84, 20)
        Me.btnOpenCase.TabIndex = 16
        Me.btnOpenCase.Text = "Open Case"
        Me.btnOpenCase.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOpenCase.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.AliceBlue
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(293, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Paid"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(233, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Fee"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkBond
        '
        Me.chkBond.AutoSize = True
        Me.chkBond.ForeColor = System.Drawing.Color.Red
        Me.chkBond.Location = New System.Drawing.Point(8, 55)
        Me.chkBond.Name = "chkBond"
        Me.chkBond.Size = New System.Drawing.Size(214, 17)
        Me.chkBond.TabIndex = 12
        Me.chkBond.Text = "USE BOND MONEY (0.00 AVAILABLE)"
        Me.chkBond.UseVisualStyleBackColor = True
        '
        'lblColDescription
        '
        Me.lblColDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColDescription.AutoSize = True
        Me.lblColDescription.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColDescription.Location = New System.Drawing.Point(16, 102)
        Me.lblColDescription.Name = "lblColDescription"
        Me.lblColDescription.Size = New System.Drawing.Size(99, 13)
        Me.lblColDescription.TabIndex = 10
        Me.lblColDescription.Text = "Item Description"
        '
        'lblSplitter
        '
        Me.lblSplitter.BackColor = System.Drawing.Color.SteelBlue
        Me.lblSplitter.Location = New System.Drawing.Point(0, 0)
        Me.lblSplitter.Name = "lblSplitter"
        Me.lblSplitter.Size = New System.Drawing.Size(100, 1)
        Me.lblSplitter.TabIndex = 9
        Me.lblSplitter.Visible = False
        '
        'lblColBalance
        '
        Me.lblColBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColBalance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColBalance.Location = New System.Drawing.Point(533, 102)
        Me.lblColBalance.Name = "lblColBalance"
        Me.lblColBalance.Size = New System.Drawing.Size(60, 13)
        Me.lblColBalance.TabIndex = 8
        Me.lblColBalance.Text = "Balance"
        Me.lblColBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColPaid
        '
        Me.lblColPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColPaid.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColPaid.Location = New System.Drawing.Point(473, 102)
        Me.lblColPaid.Name = "lblColPaid"
        Me.lblColPaid.Size = New System.Drawing.Size(60, 13)
        Me.lblColPaid.TabIndex = 7
        Me.lblColPaid.Text = "Applied"
        Me.lblColPaid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColFee
        '
        Me.lblColFee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColFee.BackColor = System.Drawing.Color.AliceBlue
        Me.lblColFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColFee.Location = New System.Drawing.Point(413, 102)
        Me.lblColFee.Name = "lblColFee"
        Me.lblColFee.Size = New System.Drawing.Size(60, 13)
        Me.lblColFee.TabIndex = 6
        Me.lblColFee.Text = "Due"
        Me.lblColFee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaymentApplied
        '
        Me.lblPaymentApplied.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPaymentApplied.AutoSize = True
        Me.lblPaymentApplied.BackColor = System.Drawing.Color.AliceBlue
        Me.lblPaymentApplied.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentApplied.Location = New System.Drawing.Point(452, 56)
        Me.lblPaymentApplied.Name = "lblPaymentApplied"
        Me.lblPaymentApplied.Size = New System.Drawing.Size(81, 13)
        Me.lblPaymentApplied.TabIndex = 5
        Me.lblPaymentApplied.Text = "Portion Applied:"
        '
        'btnRemoveCase
        '
        Me.btnRemoveCase.BackColor = System.Drawing.Color.AliceBlue
        Me.btnRemoveCase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemoveCase.Image = My.Resources.Resources.Delete_16
        Me.btnRemoveCase.Location = New System.Drawing.Point(7, 9)
        Me.btnRemoveCase.Name = "btnRemoveCase"
        Me.btnRemoveCase.Size = New System.Drawing.Size(16, 16)
        Me.btnRemoveCase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnRemoveCase.TabIndex = 4
        Me.btnRemoveCase.TabStop = False
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.BackColor = System.Drawing.Color.AliceBlue
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(76, 11)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(0, 13)
        Me.lblCaseNumber.TabIndex = 3
        '
        'txtAmountToPay
        '
        Me.txtAmountToPay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAmountToPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountToPay.Location = New System.Drawing.Point(534, 52)
        Me.txtAmountToPay.Name = "txtAmountToPay"
        Me.txtAmountToPay.Size = New System.Drawing.Size(85, 20)
        Me.txtAmountToPay.TabIndex = 0
        Me.txtAmountToPay.Text = "0.00"
        Me.txtAmountToPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.AliceBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = " Prior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaseHeader
        '
        Me.lblCaseHeader.AutoSize = True
        Me.lblCaseHeader.BackColor = System.Drawing.Color.AliceBlue
        Me.lblCaseHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseHeader.Location = New System.Drawing.Point(25, 11)
        Me.lblCaseHeader.Name = "lblCaseHeader"
        Me.lblCaseHeader.Size = New System.Drawing.Size(51, 13)
        Me.lblCaseHeader.TabIndex = 1
        Me.lblCaseHeader.Text = "Case # "
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.AliceBlue
        Me.Splitter2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 122)
        Me.Splitter2.Margin = New System.Windows.Forms.Padding(0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(649, 3)
        Me.Splitter2.TabIndex = 7
        Me.Splitter2.TabStop = False
        '
        'spContainer
        '
        Me.spContainer.BackColor = System.Drawing.Color.AliceBlue
        Me.spContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spContainer.Location = New System.Drawing.Point(0, 125)
        Me.spContainer.Name = "spContainer"
        Me.spContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spContainer.Panel1
        '
        Me.spContainer.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.spContainer.Panel1.Controls.Add(Me.pnlItems)
        Me.spContainer.Panel1MinSize = 0
        '
        'spContainer.Panel2
        '
        Me.spContainer.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.spContainer.Panel2.Controls.Add(Me.chkCivilHearing)
        Me.spContainer.Panel2.Controls.Add(Me.chkExtend)
        Me.spContainer.Panel2.Controls.Add(Me.chkDismiss)
        Me.spContainer.Panel2.Controls.Add(Me.chkReduceFine)
        Me.spContainer.Panel2.Controls.Add(Me.chkSchoolDismiss)
        Me.spContainer.Panel2.Controls.Add(Me.chkPartialPaymentFee)
        Me.spContainer.Panel2.Controls.Add(Me.chkTrafficSchool)
        Me.spContainer.Panel2.Controls.Add(Me.lblTotal)
        Me.spContainer.Panel2.Controls.Add(Me.lblPaid)
        Me.spContainer.Panel2.Controls.Add(Me.lblInterestDue)
        Me.spContainer.Panel2.Controls.Add(Me.lblOutstanding)
        Me.spContainer.Panel2.Controls.Add(Me.lblApplied)
        Me.spContainer.Panel2.Controls.Add(Me.lblBalance)
        Me.spContainer.Panel2.Controls.Add(Me.lblAllocate)
        Me.spContainer.Size = New System.Drawing.Size(649, 223)
        Me.spContainer.SplitterDistance = 145
        Me.spContainer.SplitterWidth = 1
        Me.spContainer.TabIndex = 8
        '
        'pnlItems
        '
        Me.pnlItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItems.Location = New System.Drawing.Point(0, 0)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(649, 145)
        Me.pnlItems.TabIndex = 0
        '
        'chkCivilHearing
        '
        Me.chkCivilHearing.AutoSize = True
        Me.chkCivilHearing.Location = New System.Drawing.Point(143, 33)
        Me.chkCivilHearing.Name = "chkCivilHearing"
        Me.chkCivilHearing.Size = New System.Drawing.Size(85, 17)
        Me.chkCivilHearing.TabIndex = 24
        Me.chkCivilHearing.Text = "Civil Hearing"
        Me.chkCivilHearing.UseVisualStyleBackColor = True
        '
        'chkExtend
        '
        Me.chkExtend.AutoSize = True
        Me.chkExtend.Location = New System.Drawing.Point(143, 18)
        Me.chkExtend.Name = "chkExtend"
        Me.chkExtend.Size = New System.Drawing.Size(72, 17)
        Me.chkExtend.TabIndex = 23
        Me.chkExtend.Text = "Extension"
        Me.chkExtend.UseVisualStyleBackColor = True
        '
        'chkDismiss
        '
        Me.chkDismiss.AutoSize = True
        Me.chkDismiss.Location = New System.Drawing.Point(7, 48)
        Me.chkDismiss.Name = "chkDismiss"
        Me.chkDismiss.Size = New System.Drawing.Size(61, 17)
        Me.chkDismiss.TabIndex = 15
        Me.chkDismiss.Text = "Dismiss"
        Me.chkDismiss.UseVisualStyleBackColor = True
        Me.chkDismiss.Visible = False
        '
        'chkReduceFine
        '
        Me.chkReduceFine.AutoSize = True
        Me.chkReduceFine.Location = New System.Drawing.Point(7, 33)
        Me.chkReduceFine.Name = "chkReduceFine"
        Me.chkReduceFine.Size = New System.Drawing.Size(87, 17)
        Me.chkReduceFine.TabIndex = 14
        Me.chkReduceFine.Text = "Reduce Fine"
        Me.chkReduceFine.UseVisualStyleBackColor = True
        Me.chkReduceFine.Visible = False
        '
        'chkSchoolDismiss
        '
        Me.chkSchoolDismiss.AutoSize = True
        Me.chkSchoolDismiss.Location = New System.Drawing.Point(143, 3)
        Me.chkSchoolDismiss.Name = "chkSchoolDismiss"
        Me.chkSchoolDismiss.Size = New System.Drawing.Size(90, 17)
        Me.chkSchoolDismiss.TabIndex = 12
        Me.chkSchoolDismiss.Text = "Dismiss Costs"
        Me.chkSchoolDismiss.UseVisualStyleBackColor = True
        Me.chkSchoolDismiss.Visible = False
        '
        'chkPartialPaymentFee
        '
        Me.chkPartialPaymentFee.AutoSize = True
        Me.chkPartialPaymentFee.Location = New System.Drawing.Point(7, 18)
        Me.chkPartialPaymentFee.Name = "chkPartialPaymentFee"
        Me.chkPartialPaymentFee.Size = New System.Drawing.Size(120, 17)
        Me.chkPartialPaymentFee.TabIndex = 13
        Me.chkPartialPaymentFee.Text = "Partial Payment Fee"
        Me.chkPartialPaymentFee.UseVisualStyleBackColor = True
        '
        'chkTrafficSchool
        '
        Me.chkTrafficSchool.AutoSize = True
        Me.chkTrafficSchool.Location = New System.Drawing.Point(7, 3)
        Me.chkTrafficSchool.Name = "chkTrafficSchool"
        Me.chkTrafficSchool.Size = New System.Drawing.Size(93, 17)
        Me.chkTrafficSchool.TabIndex = 11
        Me.chkTrafficSchool.Text = "Attend School"
        Me.chkTrafficSchool.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.AliceBlue
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(233, 17)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblTotal.Size = New System.Drawing.Size(60, 16)
        Me.lblTotal.TabIndex = 9
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPaid
        '
        Me.lblPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPaid.BackColor = System.Drawing.Color.AliceBlue
        Me.lblPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaid.Location = New System.Drawing.Point(293, 17)
        Me.lblPaid.Name = "lblPaid"
        Me.lblPaid.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblPaid.Size = New System.Drawing.Size(60, 16)
        Me.lblPaid.TabIndex = 10
        Me.lblPaid.Text = "0.00"
        Me.lblPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInterestDue
        '
        Me.lblInterestDue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInterestDue.BackColor = System.Drawing.Color.AliceBlue
        Me.lblInterestDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterestDue.Location = New System.Drawing.Point(353, 17)
        Me.lblInterestDue.Name = "lblInterestDue"
        Me.lblInterestDue.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblInterestDue.Size = New System.Drawing.Size(60, 16)
        Me.lblInterestDue.TabIndex = 21
        Me.lblInterestDue.Text = "0.00"
        Me.lblInterestDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOutstanding
        '
        Me.lblOutstanding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOutstanding.BackColor = System.Drawing.Color.AliceBlue
        Me.lblOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutstanding.Location = New System.Drawing.Point(413, 17)
        Me.lblOutstanding.Name = "lblOutstanding"
        Me.lblOutstanding.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblOutstanding.Size = New System.Drawing.Size(60, 16)
        Me.lblOutstanding.TabIndex = 6
        Me.lblOutstanding.Text = "0.00"
        Me.lblOutstanding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblApplied
        '
        Me.lblApplied.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApplied.BackColor = System.Drawing.Color.AliceBlue
        Me.lblApplied.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplied.Location = New System.Drawing.Point(473, 17)
        Me.lblApplied.Name = "lblApplied"
        Me.lblApplied.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblApplied.Size = New System.Drawing.Size(60, 16)
        Me.lblApplied.TabIndex = 7
        Me.lblApplied.Text = "0.00"
        Me.lblApplied.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalance
        '
        Me.lblBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.Location = New System.Drawing.Point(533, 17)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblBalance.Size = New System.Drawing.Size(60, 16)
        Me.lblBalance.TabIndex = 8
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAllocate
        '
        Me.lblAllocate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAllocate.BackColor = System.Drawing.Color.AliceBlue
        Me.lblAllocate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocate.Location = New System.Drawing.Point(595, 17)
        Me.lblAllocate.Name = "lblAllocate"
        Me.lblAllocate.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lblAllocate.Size = New System.Drawing.Size(50, 16)
        Me.lblAllocate.TabIndex = 22
        Me.lblAllocate.Text = "0.00"
        Me.lblAllocate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FlashTimer
        '
        Me.FlashTimer.Interval = 700
        '
        'ucRecieptCase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.spContainer)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "ucRecieptCase"
        Me.Size = New System.Drawing.Size(649, 348)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.btnClearAllocations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbExpandCollapse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRemoveCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spContainer.Panel1.ResumeLayout(False)
        Me.spContainer.Panel2.ResumeLayout(False)
        Me.spContainer.Panel2.PerformLayout()
        CType(Me.spContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
