<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddPayment
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddPayment))
        Me.lblPaymentType = New System.Windows.Forms.Label()
        Me.cboPaymentType = New System.Windows.Forms.ComboBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtReferenceNumber = New System.Windows.Forms.TextBox()
        Me.lblRefNum = New System.Windows.Forms.Label()
        Me.txtCardNumber = New System.Windows.Forms.TextBox()
        Me.lblCCNum = New System.Windows.Forms.Label()
        Me.lblExpDate = New System.Windows.Forms.Label()
        Me.txtExpDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPaymentAmount = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lblZipCode = New System.Windows.Forms.Label()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.lblCVV = New System.Windows.Forms.Label()
        Me.txtCVV = New System.Windows.Forms.TextBox()
        Me.pnlEscrow = New System.Windows.Forms.Panel()
        Me.lblEscrowAccountName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pittEscrowAccount = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.lblEscrowBalance = New System.Windows.Forms.Label()
        Me.lblBal = New System.Windows.Forms.Label()
        Me.lblEscrowAccount = New System.Windows.Forms.Label()
        Me.pnlNSF = New System.Windows.Forms.Panel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblPossibleMatches = New System.Windows.Forms.Label()
        Me.btnSearchCheckParty = New System.Windows.Forms.Button()
        Me.lblCheckPartyID = New System.Windows.Forms.Label()
        Me.chkReceiptPartyIsCheckParty = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCheckName = New System.Windows.Forms.TextBox()
        Me.lblCheckName = New System.Windows.Forms.Label()
        Me.pnlCreditCardInputOptions = New System.Windows.Forms.Panel()
        Me.radManualCreditEntry = New System.Windows.Forms.RadioButton()
        Me.radSecureCreditEntry = New System.Windows.Forms.RadioButton()
        Me.pnlCreditCardInfo = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlECheck = New System.Windows.Forms.Panel()
        Me.txtECheckName = New System.Windows.Forms.TextBox()
        Me.lblECheckName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRouting = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAccount = New System.Windows.Forms.TextBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.pnlEscrow.SuspendLayout()
        Me.pnlNSF.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.pnlCreditCardInputOptions.SuspendLayout()
        Me.pnlCreditCardInfo.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlECheck.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPaymentType
        '
        Me.lblPaymentType.AutoSize = True
        Me.lblPaymentType.Location = New System.Drawing.Point(17, 9)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(78, 13)
        Me.lblPaymentType.TabIndex = 0
        Me.lblPaymentType.Text = "Payment Type:"
        '
        'cboPaymentType
        '
        Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentType.FormattingEnabled = True
        Me.cboPaymentType.Location = New System.Drawing.Point(102, 6)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(156, 21)
        Me.cboPaymentType.TabIndex = 2
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(5, 7)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(90, 13)
        Me.lblAmount.TabIndex = 2
        Me.lblAmount.Text = "Payment Amount:"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(116, 63)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 45
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(200, 63)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 47
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.Location = New System.Drawing.Point(102, 30)
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.Size = New System.Drawing.Size(156, 20)
        Me.txtReferenceNumber.TabIndex = 42
        '
        'lblRefNum
        '
        Me.lblRefNum.AutoSize = True
        Me.lblRefNum.Location = New System.Drawing.Point(25, 33)
        Me.lblRefNum.Name = "lblRefNum"
        Me.lblRefNum.Size = New System.Drawing.Size(70, 13)
        Me.lblRefNum.TabIndex = 6
        Me.lblRefNum.Text = "Reference #:"
        '
        'txtCardNumber
        '
        Me.txtCardNumber.Location = New System.Drawing.Point(102, 3)
        Me.txtCardNumber.Name = "txtCardNumber"
        Me.txtCardNumber.Size = New System.Drawing.Size(156, 20)
        Me.txtCardNumber.TabIndex = 10
        '
        'lblCCNum
        '
        Me.lblCCNum.AutoSize = True
        Me.lblCCNum.Location = New System.Drawing.Point(23, 6)
        Me.lblCCNum.Name = "lblCCNum"
        Me.lblCCNum.Size = New System.Drawing.Size(72, 13)
        Me.lblCCNum.TabIndex = 8
        Me.lblCCNum.Text = "Credit Card #:"
        '
        'lblExpDate
        '
        Me.lblExpDate.AutoSize = True
        Me.lblExpDate.Location = New System.Drawing.Point(38, 29)
        Me.lblExpDate.Name = "lblExpDate"
        Me.lblExpDate.Size = New System.Drawing.Size(57, 13)
        Me.lblExpDate.TabIndex = 10
        Me.lblExpDate.Text = "Exp. Date:"
        '
        'txtExpDate
        '
        Me.txtExpDate.Location = New System.Drawing.Point(102, 29)
        Me.txtExpDate.Mask = "00/0000"
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(58, 20)
        Me.txtExpDate.TabIndex = 11
        '
        'txtPaymentAmount
        '
        Me.txtPaymentAmount.Location = New System.Drawing.Point(102, 4)
        Me.txtPaymentAmount.Name = "txtPaymentAmount"
        Me.txtPaymentAmount.Size = New System.Drawing.Size(156, 20)
        Me.txtPaymentAmount.TabIndex = 41
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(102, 81)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(156, 20)
        Me.txtFirstName.TabIndex = 14
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(35, 84)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(60, 13)
        Me.lblFirstName.TabIndex = 14
        Me.lblFirstName.Text = "First Name:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(102, 55)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(156, 20)
        Me.txtLastName.TabIndex = 13
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Location = New System.Drawing.Point(34, 58)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblLastName.TabIndex = 16
        Me.lblLastName.Text = "Last Name:"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(32, 63)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 46
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.Location = New System.Drawing.Point(42, 110)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.Size = New System.Drawing.Size(53, 13)
        Me.lblZipCode.TabIndex = 19
        Me.lblZipCode.Text = "Zip Code:"
        '
        'txtZipCode
        '
        Me.txtZipCode.Location = New System.Drawing.Point(102, 107)
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(156, 20)
        Me.txtZipCode.TabIndex = 15
        '
        'lblCVV
        '
        Me.lblCVV.AutoSize = True
        Me.lblCVV.Location = New System.Drawing.Point(166, 32)
        Me.lblCVV.Name = "lblCVV"
        Me.lblCVV.Size = New System.Drawing.Size(31, 13)
        Me.lblCVV.TabIndex = 21
        Me.lblCVV.Text = "CVV:"
        '
        'txtCVV
        '
        Me.txtCVV.Location = New System.Drawing.Point(205, 29)
        Me.txtCVV.Name = "txtCVV"
        Me.txtCVV.Size = New System.Drawing.Size(53, 20)
        Me.txtCVV.TabIndex = 12
        '
        'pnlEscrow
        '
        Me.pnlEscrow.Controls.Add(Me.lblEscrowAccountName)
        Me.pnlEscrow.Controls.Add(Me.Label1)
        Me.pnlEscrow.Controls.Add(Me.pittEscrowAccount)
        Me.pnlEscrow.Controls.Add(Me.lblEscrowBalance)
        Me.pnlEscrow.Controls.Add(Me.lblBal)
        Me.pnlEscrow.Controls.Add(Me.lblEscrowAccount)
        Me.pnlEscrow.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEscrow.Location = New System.Drawing.Point(0, 190)
        Me.pnlEscrow.Name = "pnlEscrow"
        Me.pnlEscrow.Size = New System.Drawing.Size(282, 75)
        Me.pnlEscrow.TabIndex = 22
        Me.pnlEscrow.Visible = False
        '
        'lblEscrowAccountName
        '
        Me.lblEscrowAccountName.AutoSize = True
        Me.lblEscrowAccountName.Location = New System.Drawing.Point(104, 57)
        Me.lblEscrowAccountName.Name = "lblEscrowAccountName"
        Me.lblEscrowAccountName.Size = New System.Drawing.Size(81, 13)
        Me.lblEscrowAccountName.TabIndex = 74
        Me.lblEscrowAccountName.Text = "ABC Bail Bonds"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Name:"
        '
        'pittEscrowAccount
        '
        Me.pittEscrowAccount.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pittEscrowAccount.FilterLookupWindow = False
        Me.pittEscrowAccount.Location = New System.Drawing.Point(102, 4)
        Me.pittEscrowAccount.LookupFieldDefault = Nothing
        Me.pittEscrowAccount.Name = "pittEscrowAccount"
        Me.pittEscrowAccount.FENRIZADisplayClassObject = Nothing
        Me.pittEscrowAccount.FENRIZAFilter.Field = Nothing
        Me.pittEscrowAccount.FENRIZAFilter.Value = Nothing
        Me.pittEscrowAccount.FENRIZAForceUpperCase = True
        Me.pittEscrowAccount.FENRIZALookupValueField = ""
        Me.pittEscrowAccount.FENRIZASelectedObject = Nothing
        Me.pittEscrowAccount.FENRIZAValueFieldName = Nothing
        Me.pittEscrowAccount.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittEscrowAccount.Size = New System.Drawing.Size(156, 20)
        Me.pittEscrowAccount.TabIndex = 21
        Me.pittEscrowAccount.Value = ""
        '
        'lblEscrowBalance
        '
        Me.lblEscrowBalance.Location = New System.Drawing.Point(104, 32)
        Me.lblEscrowBalance.Name = "lblEscrowBalance"
        Me.lblEscrowBalance.Size = New System.Drawing.Size(74, 13)
        Me.lblEscrowBalance.TabIndex = 72
        Me.lblEscrowBalance.Text = "$0.00"
        Me.lblEscrowBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBal
        '
        Me.lblBal.AutoSize = True
        Me.lblBal.Location = New System.Drawing.Point(46, 32)
        Me.lblBal.Name = "lblBal"
        Me.lblBal.Size = New System.Drawing.Size(49, 13)
        Me.lblBal.TabIndex = 71
        Me.lblBal.Text = "Balance:"
        '
        'lblEscrowAccount
        '
        Me.lblEscrowAccount.AutoSize = True
        Me.lblEscrowAccount.Location = New System.Drawing.Point(7, 7)
        Me.lblEscrowAccount.Name = "lblEscrowAccount"
        Me.lblEscrowAccount.Size = New System.Drawing.Size(88, 13)
        Me.lblEscrowAccount.TabIndex = 70
        Me.lblEscrowAccount.Text = "Escrow Account:"
        '
        'pnlNSF
        '
        Me.pnlNSF.Controls.Add(Me.UltraGroupBox1)
        Me.pnlNSF.Controls.Add(Me.txtCheckName)
        Me.pnlNSF.Controls.Add(Me.lblCheckName)
        Me.pnlNSF.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNSF.Location = New System.Drawing.Point(0, 265)
        Me.pnlNSF.Name = "pnlNSF"
        Me.pnlNSF.Size = New System.Drawing.Size(282, 150)
        Me.pnlNSF.TabIndex = 23
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.lblPossibleMatches)
        Me.UltraGroupBox1.Controls.Add(Me.btnSearchCheckParty)
        Me.UltraGroupBox1.Controls.Add(Me.lblCheckPartyID)
        Me.UltraGroupBox1.Controls.Add(Me.chkReceiptPartyIsCheckParty)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(14, 47)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(244, 100)
        Me.UltraGroupBox1.TabIndex = 7
        Me.UltraGroupBox1.Text = "Find Party"
        '
        'lblPossibleMatches
        '
        Me.lblPossibleMatches.AutoSize = True
        Me.lblPossibleMatches.ForeColor = System.Drawing.Color.Red
        Me.lblPossibleMatches.Location = New System.Drawing.Point(120, 69)
        Me.lblPossibleMatches.Name = "lblPossibleMatches"
        Me.lblPossibleMatches.Size = New System.Drawing.Size(114, 13)
        Me.lblPossibleMatches.TabIndex = 7
        Me.lblPossibleMatches.Text = "Possible NSF Matches"
        Me.lblPossibleMatches.Visible = False
        '
        'btnSearchCheckParty
        '
        Me.btnSearchCheckParty.Location = New System.Drawing.Point(11, 64)
        Me.btnSearchCheckParty.Name = "btnSearchCheckParty"
        Me.btnSearchCheckParty.Size = New System.Drawing.Size(103, 23)
        Me.btnSearchCheckParty.TabIndex = 33
        Me.btnSearchCheckParty.Text = "Search for Party"
        Me.btnSearchCheckParty.UseVisualStyleBackColor = True
        '
        'lblCheckPartyID
        '
        Me.lblCheckPartyID.AutoSize = True
        Me.lblCheckPartyID.Location = New System.Drawing.Point(96, 42)
        Me.lblCheckPartyID.Name = "lblCheckPartyID"
        Me.lblCheckPartyID.Size = New System.Drawing.Size(49, 13)
        Me.lblCheckPartyID.TabIndex = 5
        Me.lblCheckPartyID.Text = "1234567"
        '
        'chkReceiptPartyIsCheckParty
        '
        Me.chkReceiptPartyIsCheckParty.AutoSize = True
        Me.chkReceiptPartyIsCheckParty.Location = New System.Drawing.Point(11, 17)
        Me.chkReceiptPartyIsCheckParty.Name = "chkReceiptPartyIsCheckParty"
        Me.chkReceiptPartyIsCheckParty.Size = New System.Drawing.Size(161, 17)
        Me.chkReceiptPartyIsCheckParty.TabIndex = 32
        Me.chkReceiptPartyIsCheckParty.Text = "Check author is receipt party"
        Me.chkReceiptPartyIsCheckParty.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Check PartyID:"
        '
        'txtCheckName
        '
        Me.txtCheckName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCheckName.Location = New System.Drawing.Point(14, 22)
        Me.txtCheckName.Name = "txtCheckName"
        Me.txtCheckName.Size = New System.Drawing.Size(244, 20)
        Me.txtCheckName.TabIndex = 31
        '
        'lblCheckName
        '
        Me.lblCheckName.AutoSize = True
        Me.lblCheckName.Location = New System.Drawing.Point(11, 5)
        Me.lblCheckName.Name = "lblCheckName"
        Me.lblCheckName.Size = New System.Drawing.Size(204, 13)
        Me.lblCheckName.TabIndex = 1
        Me.lblCheckName.Text = "Check Name (as it appears on the check)"
        '
        'pnlCreditCardInputOptions
        '
        Me.pnlCreditCardInputOptions.Controls.Add(Me.radManualCreditEntry)
        Me.pnlCreditCardInputOptions.Controls.Add(Me.radSecureCreditEntry)
        Me.pnlCreditCardInputOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCreditCardInputOptions.Location = New System.Drawing.Point(0, 30)
        Me.pnlCreditCardInputOptions.Name = "pnlCreditCardInputOptions"
        Me.pnlCreditCardInputOptions.Size = New System.Drawing.Size(282, 30)
        Me.pnlCreditCardInputOptions.TabIndex = 23
        '
        'radManualCreditEntry
        '
        Me.radManualCreditEntry.AutoSize = True
        Me.radManualCreditEntry.Location = New System.Drawing.Point(40, 6)
        Me.radManualCreditEntry.Name = "radManualCreditEntry"
        Me.radManualCreditEntry.Size = New System.Drawing.Size(87, 17)
        Me.radManualCreditEntry.TabIndex = 36
        Me.radManualCreditEntry.TabStop = True
        Me.radManualCreditEntry.Tag = ""
        Me.radManualCreditEntry.Text = "Manual Entry"
        Me.radManualCreditEntry.UseVisualStyleBackColor = True
        '
        'radSecureCreditEntry
        '
        Me.radSecureCreditEntry.AutoSize = True
        Me.radSecureCreditEntry.Location = New System.Drawing.Point(150, 6)
        Me.radSecureCreditEntry.Name = "radSecureCreditEntry"
        Me.radSecureCreditEntry.Size = New System.Drawing.Size(85, 17)
        Me.radSecureCreditEntry.TabIndex = 36
        Me.radSecureCreditEntry.TabStop = True
        Me.radSecureCreditEntry.Tag = ""
        Me.radSecureCreditEntry.Text = "Card Reader"
        Me.radSecureCreditEntry.UseVisualStyleBackColor = True
        '
        'pnlCreditCardInfo
        '
        Me.pnlCreditCardInfo.Controls.Add(Me.lblCCNum)
        Me.pnlCreditCardInfo.Controls.Add(Me.txtCardNumber)
        Me.pnlCreditCardInfo.Controls.Add(Me.lblCVV)
        Me.pnlCreditCardInfo.Controls.Add(Me.lblExpDate)
        Me.pnlCreditCardInfo.Controls.Add(Me.txtCVV)
        Me.pnlCreditCardInfo.Controls.Add(Me.txtExpDate)
        Me.pnlCreditCardInfo.Controls.Add(Me.lblZipCode)
        Me.pnlCreditCardInfo.Controls.Add(Me.txtFirstName)
        Me.pnlCreditCardInfo.Controls.Add(Me.txtZipCode)
        Me.pnlCreditCardInfo.Controls.Add(Me.lblLastName)
        Me.pnlCreditCardInfo.Controls.Add(Me.txtLastName)
        Me.pnlCreditCardInfo.Controls.Add(Me.lblFirstName)
        Me.pnlCreditCardInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCreditCardInfo.Location = New System.Drawing.Point(0, 60)
        Me.pnlCreditCardInfo.Name = "pnlCreditCardInfo"
        Me.pnlCreditCardInfo.Size = New System.Drawing.Size(282, 130)
        Me.pnlCreditCardInfo.TabIndex = 24
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblPaymentType)
        Me.pnlTop.Controls.Add(Me.cboPaymentType)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(282, 30)
        Me.pnlTop.TabIndex = 1
        '
        'pnlECheck
        '
        Me.pnlECheck.Controls.Add(Me.txtECheckName)
        Me.pnlECheck.Controls.Add(Me.lblECheckName)
        Me.pnlECheck.Controls.Add(Me.Label4)
        Me.pnlECheck.Controls.Add(Me.txtRouting)
        Me.pnlECheck.Controls.Add(Me.Label5)
        Me.pnlECheck.Controls.Add(Me.txtAccount)
        Me.pnlECheck.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlECheck.Location = New System.Drawing.Point(0, 415)
        Me.pnlECheck.Name = "pnlECheck"
        Me.pnlECheck.Size = New System.Drawing.Size(282, 97)
        Me.pnlECheck.TabIndex = 25
        Me.pnlECheck.Visible = False
        '
        'txtECheckName
        '
        Me.txtECheckName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtECheckName.Location = New System.Drawing.Point(14, 22)
        Me.txtECheckName.Name = "txtECheckName"
        Me.txtECheckName.Size = New System.Drawing.Size(244, 20)
        Me.txtECheckName.TabIndex = 0
        '
        'lblECheckName
        '
        Me.lblECheckName.AutoSize = True
        Me.lblECheckName.Location = New System.Drawing.Point(11, 5)
        Me.lblECheckName.Name = "lblECheckName"
        Me.lblECheckName.Size = New System.Drawing.Size(69, 13)
        Me.lblECheckName.TabIndex = 47
        Me.lblECheckName.Text = "Check Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Routing #:"
        '
        'txtRouting
        '
        Me.txtRouting.Location = New System.Drawing.Point(102, 48)
        Me.txtRouting.Name = "txtRouting"
        Me.txtRouting.Size = New System.Drawing.Size(156, 20)
        Me.txtRouting.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Account #:"
        '
        'txtAccount
        '
        Me.txtAccount.Location = New System.Drawing.Point(102, 74)
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(156, 20)
        Me.txtAccount.TabIndex = 2
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lblWarning)
        Me.pnlBottom.Controls.Add(Me.btnAdd)
        Me.pnlBottom.Controls.Add(Me.txtReferenceNumber)
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Controls.Add(Me.lblRefNum)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.txtPaymentAmount)
        Me.pnlBottom.Controls.Add(Me.lblAmount)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBottom.Location = New System.Drawing.Point(0, 512)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(282, 104)
        Me.pnlBottom.TabIndex = 29
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(29, 89)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(189, 13)
        Me.lblWarning.TabIndex = 48
        Me.lblWarning.Text = "*Only use Add to add another payment"
        '
        'frmAddPayment
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(282, 620)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlECheck)
        Me.Controls.Add(Me.pnlNSF)
        Me.Controls.Add(Me.pnlEscrow)
        Me.Controls.Add(Me.pnlCreditCardInfo)
        Me.Controls.Add(Me.pnlCreditCardInputOptions)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Payment"
        Me.pnlEscrow.ResumeLayout(False)
        Me.pnlEscrow.PerformLayout()
        Me.pnlNSF.ResumeLayout(False)
        Me.pnlNSF.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.pnlCreditCardInputOptions.ResumeLayout(False)
        Me.pnlCreditCardInputOptions.PerformLayout()
        Me.pnlCreditCardInfo.ResumeLayout(False)
        Me.pnlCreditCardInfo.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlECheck.ResumeLayout(False)
        Me.pnlECheck.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPaymentType As System.Windows.Forms.Label
    Friend WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtReferenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblRefNum As System.Windows.Forms.Label
    Friend WithEvents txtCardNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCCNum As System.Windows.Forms.Label
    Friend WithEvents lblExpDate As System.Windows.Forms.Label
    Friend WithEvents txtExpDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtPaymentAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblZipCode As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCVV As System.Windows.Forms.Label
    Friend WithEvents txtCVV As System.Windows.Forms.TextBox
    Friend WithEvents pnlEscrow As System.Windows.Forms.Panel
    Friend WithEvents pittEscrowAccount As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents lblEscrowBalance As System.Windows.Forms.Label
    Friend WithEvents lblBal As System.Windows.Forms.Label
    Friend WithEvents lblEscrowAccount As System.Windows.Forms.Label
    Friend WithEvents lblEscrowAccountName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlNSF As System.Windows.Forms.Panel
    Friend WithEvents btnSearchCheckParty As System.Windows.Forms.Button
    Friend WithEvents lblCheckPartyID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkReceiptPartyIsCheckParty As System.Windows.Forms.CheckBox
    Friend WithEvents txtCheckName As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckName As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblPossibleMatches As System.Windows.Forms.Label
    Friend WithEvents pnlCreditCardInputOptions As System.Windows.Forms.Panel
    Friend WithEvents pnlCreditCardInfo As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlECheck As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRouting As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAccount As System.Windows.Forms.TextBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents txtECheckName As System.Windows.Forms.TextBox
    Friend WithEvents lblECheckName As System.Windows.Forms.Label
    Friend WithEvents radManualCreditEntry As System.Windows.Forms.RadioButton
    Friend WithEvents radSecureCreditEntry As System.Windows.Forms.RadioButton
    Friend WithEvents lblWarning As System.Windows.Forms.Label
End Class
