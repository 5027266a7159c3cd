' Windows form that collects one payment: the caller supplies an amount (and, in the second
' constructor, an escrow account, a receipt party and a transaction name), the user picks a
' payment type, and the form shows only the panels that type needs. Choosing a type sets panel
' visibility and the card-entry mode. OK and Add both run ValidatePaymentInfo and then
' CreatePayment, which builds a cTransactionPayment and attaches a cPaymentInfo read from the same
' controls. OK keeps the result for the Payment property and closes the form, while Add raises
' AddPayment and leaves the form open for more. A card swipe typed into the card number box is
' buffered key by key and split into the card fields, and NSF check lookups run whenever a check
' party or check name is set.
Imports System.Text
Imports FENRIZA.Common
Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports System.Windows.Forms
Imports FENRIZALib.Conversion

Public Class frmAddPayment
	Private _cases As List(Of cCase)
	Private _payment As cTransactionPayment
	''' <summary>
	''' Only used to fill the amount box at construction; validation and payment creation read the
	''' amount back from txtPaymentAmount, so user edits win.
	''' </summary>
	Private _amount As Decimal = 0
	Private _lastName As String = String.Empty
	Private _firstName As String = String.Empty
	''' <summary>
	''' Starts True so that binding the combo's DataSource in LoadPaymentTypes, and setting the
	''' escrow picker during Load, do not run the change handlers before the form is ready.
	''' </summary>
	Private _loading As Boolean = True
	Private _PaymentTypes As New Collections.ObjectModel.Collection(Of cPaymentType)
	Private MasterFinancial As cMasterFinancial = Nothing
	Private _allowEscrow As Boolean = False
	''' <summary>
	''' Filters which escrow payment types are offered and is the account charged by escrow
	''' payments; it changes when the user picks another account in pittEscrowAccount.
	''' </summary>
	Private _escrowAccountID As Integer = 0
	Private _escrowPartyID As Integer = 0
	Private _receiptParty As cCaseParty = Nothing
	Private _TransactionName As String = String.Empty
	''' <summary>
	''' Raised by the Add button with each validated payment; the form stays open, so one form can
	''' raise it several times.
	''' </summary>
	Public Event AddPayment(ByVal pcTransactionPayment As cTransactionPayment)

	''' <summary>
	''' Card-and-cases variant: no escrow account is set here, so LoadPaymentTypes leaves out every
	''' escrow-category payment type.
	''' </summary>
	Public Sub New(ByVal paymentAmount As Decimal, ByVal cases As List(Of cCase))

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		_amount = paymentAmount
		_cases = cases
		txtPaymentAmount.Text = Format(_amount, "####0.00")

		' Must run before _loading is cleared so the DataSource binding does not fire
		' cboPaymentType_SelectedIndexChanged early.
		LoadPaymentTypes()

		_loading = False
	End Sub

	Public Sub New(ByVal paymentAmount As Decimal, ByVal _MasterFinancial As cMasterFinancial, ByVal preceiptparty As cCaseParty, Optional ByVal escrowAccountID As Integer = 0, Optional ByVal transactionName As String = "")

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		_amount = paymentAmount
		' Assigned before LoadPaymentTypes because that method reads it to decide whether escrow
		' payment types are offered.
		_escrowAccountID = escrowAccountID
		_receiptParty = preceiptparty
		txtPaymentAmount.Text = Format(_amount, "####0.00")
		_TransactionName = transactionName

		MasterFinancial = _MasterFinancial

		LoadPaymentTypes()

		_loading = False

	End Sub

	''' <summary>
	''' Set only by OK; Cancel sets it back to Nothing, and the Add button never sets it.
	''' </summary>
	Public ReadOnly Property Payment() As cTransactionPayment
		Get
			Return _payment
		End Get
	End Property

	Private Sub frmAddPayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			' Suppresses pittEscrowAccount_ValueChanged while the initial account is pushed into
			' the picker, which is why ShowEscrowBalance is called directly below.
			_loading = True

			With pittEscrowAccount
				.FENRIZASelectedObject = New cEscrowAccount(CourtGlobal.Database, CourtGlobal.Globals)
				.FENRIZAValueFieldName = "EscrowAccountID"
				.SetTranslationFromFieldDefaults()
				.FENRIZADisplayClassObject = CourtGlobal.Globals.EscrowAccounts
				.Init()

				If _escrowAccountID > 0 Then
					pittEscrowAccount.Value = _escrowAccountID
					ShowEscrowBalance()
				End If
			End With

			lblCheckPartyID.Text = "0"
			_loading = False

			'Force cboPaymentType_SelectedIndexChanged event to fire - which doesn't seem to be firing in .NET 2.0
			Dim selectedValue As Object = cboPaymentType.SelectedValue
			' Clearing and restoring the selection fires the change handler twice: first with no
			' item (hiding the credit, NSF and escrow panels), then with the real type, which sets
			' the panels and the form height.
			cboPaymentType.SelectedIndex = -1
			cboPaymentType.SelectedValue = selectedValue

			lblPossibleMatches.Visible = False

			pnlCreditCardInputOptions.Visible = False
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		Finally
			' Repeated here so an exception in the setup above cannot leave the change handlers
			' suppressed.
			_loading = False
		End Try
	End Sub

	Private Sub LoadPaymentTypes()

		cboPaymentType.BeginUpdate()
		For Each lType As cPaymentType In CourtGlobal.Globals.PaymentTypes
			'Skip any special application only payment.
			If lType.ForApplicationUseOnly = True Then Continue For

			' Escrow types are kept only when an escrow account was supplied and that account is
			' active; every other type that is not application-only is kept.
			If String.Compare(lType.PaymentCategory, "escrow", True) = 0 Then
				If _escrowAccountID > 0 AndAlso CourtGlobal.Globals.EscrowAccounts(_escrowAccountID).Active Then _PaymentTypes.Add(lType)
			Else
				_PaymentTypes.Add(lType)
			End If

		Next
		With cboPaymentType
			.ValueMember = "PaymentTypeID"
			.DisplayMember = "PaymentType"
			.DataSource = _PaymentTypes
			.EndUpdate()
		End With
	End Sub

	''' <summary>
	''' Builds the provider payment data from the current control values. Card fields are filled
	''' only for typed credit entry; with secure entry they stay empty or zero, so the card data is
	''' not taken from this form.
	''' </summary>
	Private Function CreatePaymentInfo(ByVal paymentType As cPaymentType) As cPaymentInfo

		Dim cardExpirationMonth As Integer
		Dim cardExpirationYear As Integer
		Dim cardNumber As String = String.Empty
		Dim cardType As String = String.Empty
		Dim paymentAmount As Decimal = CDecFromObj(txtPaymentAmount.Text)
		Dim referenceNumber As String = String.Empty
		Dim cardCVV As String = String.Empty
		Dim zipCode As String = txtZipCode.Text.Trim()
		Dim routingNumber As String = txtRouting.Text.Trim()
		Dim accountNumber As String = txtAccount.Text.Trim()
		Dim checkNumber As String = txtReferenceNumber.Text.Trim()
		Dim eCheckName As String = txtECheckName.Text.Trim()
		_lastName = txtLastName.Text
		_firstName = txtFirstName.Text

		Select Case paymentType.PaymentCategory.ToUpper
			Case "CREDIT", "CREDITONLINE"
				If radSecureCreditEntry.Checked = False Then
					referenceNumber = txtReferenceNumber.Text
					' Expects MM/YYYY text; the slash-split gives month from part 0 and year from
					' part 1, and Convert.ToInt32 throws if either part is not a number or the
					' slash is missing.
					cardExpirationMonth = Convert.ToInt32(txtExpDate.Text.Split("/".ToCharArray())(0))
					cardExpirationYear = Convert.ToInt32(txtExpDate.Text.Split("/".ToCharArray())(1))
					cardNumber = txtCardNumber.Text

					If txtCVV.Text.Trim().Length > 0 Then cardCVV = txtCVV.Text

					' Get a type based on the credit card number.
					Dim firstDigit As Integer = Convert.ToInt32(cardNumber.Substring(0, 1))
					Dim secondDigit As Integer = Convert.ToInt32(cardNumber.Substring(1, 1))

					' Picks a card-type label from the leading digit (6, 5 or 4), or from 3
					' followed by 4 or 7; any other prefix leaves cardType empty.
					Select Case firstDigit
						Case 6
							cardType = "DISCOVER"
						Case 5
							cardType = "MASTERCARD"
						Case 4
							cardType = "VISA"
						Case 3
							If secondDigit = 4 OrElse secondDigit = 7 Then
								cardType = "AMEX"
							End If
					End Select
				End If
			Case Else
				referenceNumber = txtReferenceNumber.Text
		End Select

		' Argument order follows the cPaymentInfo constructor; the check number is taken from the
		' same reference box as referenceNumber.
		Dim newPaymentInfo As New cPaymentInfo(paymentType.PaymentType, cardNumber, cardType, _
												cardExpirationMonth, cardExpirationYear, paymentAmount, _
											   _lastName, _firstName, referenceNumber, zipCode, cardCVV, routingNumber, accountNumber, checkNumber, eCheckName)

		Return newPaymentInfo
	End Function

	Private Function CreatePaymentInfo() As cPaymentInfo
		Dim paymentType As cPaymentType = CType(cboPaymentType.SelectedItem, cPaymentType)
		Return CreatePaymentInfo(paymentType)
	End Function

	''' <summary>
	''' Checks the amount first, then the rules of the selected category, then the NSF rule; a
	''' message box explains each failure. A category with no Case here leaves the result False.
	''' </summary>
	Private Function ValidatePaymentInfo() As Boolean

		Dim paymentType As cPaymentType = CType(cboPaymentType.SelectedItem, cPaymentType)
		Dim selectedPaymentTypeCategory As String = paymentType.PaymentCategory.ToUpper
		Dim validpayment As Boolean = False
        Dim pPaymentAmount As Decimal = CDecFromObj(txtPaymentAmount.Text)

        ' Covers zero and negative amounts alike; non-numeric text goes through CDecFromObj before
        ' this compare.
        If pPaymentAmount <= 0 Then
			MessageBox.Show("Payment must not be 0.00", "Invalid Payment Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
			validpayment = False
			Return validpayment
		End If

		validpayment = validpayment And 1

		Select Case selectedPaymentTypeCategory
			Case "CASH"
				validpayment = True
			Case "CHECK", "CREDITMANUAL"
				If txtReferenceNumber.Text.Trim().Length = 0 Then
					MessageBox.Show("Check Payments require reference/check number", "Check Payment Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
					validpayment = False
				Else
					validpayment = True
				End If
			Case "CREDIT", "CREDITONLINE"
				' With secure entry the card is not typed into this form, so none of the card
				' fields are checked.
				If radSecureCreditEntry.Checked Then
					validpayment = True
				Else
					' Validate its a digit.
					Dim cvvDigitCheck As Integer = 0

					' Verify numbers.
					If Not String.IsNullOrEmpty(txtCVV.Text) AndAlso Integer.TryParse(txtCVV.Text, cvvDigitCheck) AndAlso _
						   Not String.IsNullOrEmpty(txtCardNumber.Text) AndAlso ValidateCreditCardNumber(txtCardNumber.Text.Trim()) Then
						validpayment = True
					Else
						MessageBox.Show("Valid Credit Card Number Required /  Valid CVV Code", "Invalid Card", MessageBoxButtons.OK, MessageBoxIcon.Error)
						validpayment = False
						Exit Select
					End If

					' The zip must be at least five characters and numeric overall; longer numeric
					' values still pass.
					If txtZipCode.Text.Trim().Length < 5 OrElse Not IsNumeric(txtZipCode.Text) Then
						MessageBox.Show("Zip Code required for Credit Card payments", "Invalid Zip Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
						validpayment = False
						Exit Select
					End If

					' Only the length is checked here; a seven-character value such as 12/2030
					' passes, and the MM/YYYY split happens later in CreatePaymentInfo.
					If txtExpDate.Text.Trim().Length < 7 Then
						MessageBox.Show("Expiration Date required (MM/YYYY) for Credit Card payments", "Invalid Expiration Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
						validpayment = False
						Exit Select
					End If
				End If

			Case "ESCROW"
				Dim escrowAccount As cEscrowAccount = CourtGlobal.Globals.EscrowAccounts.GetByEscrowAccountID(_escrowAccountID)
				If escrowAccount IsNot Nothing Then
					' Refreshed so the balance check uses current figures rather than the cached
					' account.
					escrowAccount.Refresh()

					'Check escrow balance
					Dim escrowbalance As Decimal = escrowAccount.EscrowBalance - pPaymentAmount
					If escrowbalance < escrowAccount.MinEscrowBalance Then
						MessageBox.Show("The escrow balance is insufficient to make this payment.", "Insufficient Escrow Balance", MessageBoxButtons.OK, MessageBoxIcon.Warning)
						validpayment = False
					Else
						validpayment = True
					End If
				Else
					MessageBox.Show("Could not locate this escrow account.", "Invalid Escrow Account?", MessageBoxButtons.OK, MessageBoxIcon.Warning)
					' Clearing the amount makes the next attempt fail the amount check until a new
					' amount is entered.
					txtPaymentAmount.Text = ""
					validpayment = False
				End If

			Case "ECHECK"
				If txtRouting.Text.Trim() = "" Then
					MessageBox.Show("Routing Number required for E-Check payments.", "Invalid Routing Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
					validpayment = False
				ElseIf txtAccount.Text.Trim() = "" Then
					MessageBox.Show("Account Number required for E-Check payments.", "Invalid Account Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
					validpayment = False
				ElseIf txtECheckName.Text.Trim().Length = 0 Then
					MessageBox.Show("Check Name is required for E-Check payments.", "Invalid Check Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
					validpayment = False
				ElseIf txtReferenceNumber.Text.Trim().Length = 0 Then
					MessageBox.Show("Check Number is required for E-Check payments.", "Invalid Check Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
					validpayment = False
				Else
					validpayment = True
				End If
			Case "OTHER"
				validpayment = True
		End Select

		'If we are performing NSF, then check for proper information
		If paymentType.EnableNSF Then
			If (txtCheckName.Text.Trim.Length = 0 AndAlso CIntFromObj(lblCheckPartyID.Text.Trim) <= 0) Then
				MessageBox.Show("Please enter the check name.", "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				validpayment = False
			End If
		End If

		Return validpayment

	End Function

	''' <summary>
	''' Luhn checksum: starting from the second-to-last digit and moving left, every other digit is
	''' doubled, 9 is taken off any result above 9, and the number passes when the total is a
	''' multiple of 10.
	''' </summary>
	Private Shared Function ValidateCreditCardNumber(ByVal cardNumber As String) As Boolean

		Dim sum As Integer = 0
		Dim doubled As Integer
		Dim length As Integer = cardNumber.Length
		' Example "18": length 2 gives oddEven 0, so index 0 is doubled (1 becomes 2), the sum is
		' 2 + 8 = 10, and the number passes.
		Dim oddEven As Integer = length Mod 2

		For counter As Integer = 0 To length - 1
			' Char.GetNumericValue returns -1 for a non-digit, so such a character adds -1 (or -2
			' if doubled) to the sum instead of raising an error.
			doubled = Convert.ToInt32(Char.GetNumericValue(cardNumber(counter)))

			If counter Mod 2 = oddEven Then
				doubled = doubled * 2
			End If

			If doubled > 9 Then doubled = doubled - 9

			sum += doubled
		Next

		Dim validnumber As Boolean
		If sum Mod 10 = 0 Then
			'Card is good.
			validnumber = True
		Else
			validnumber = False
		End If

		Return validnumber
	End Function

	''' <summary>
	''' Splits the buffered swipe on '^': field 0 is the card number, field 1 is LAST/FIRST, and the
	''' first four characters of field 2 are two year digits then two month digits. Any missing
	''' field or short value throws, which the KeyPress handler reports.
	''' </summary>
	Private Sub ParseCardString()
		Dim tracks() As String = _creditParse.Split("^".ToCharArray())

		Dim cardNumber As String = String.Empty
		Dim cardexp As String = String.Empty
		Dim cardexpyr As String = String.Empty
		Dim names() As String = tracks(1).Split("/".ToCharArray())

		' Removes the 'B' format marker and spaces; the '?' end marker is removed when the text
		' box is filled.
		cardNumber = tracks(0).Replace("B", "").Replace(" ", "")
		_lastName = names(0).Trim()
		_firstName = names(1).Trim()

		' Year digits are prefixed with "20", and the month goes before the slash to match the
		' MM/YYYY form that CreatePaymentInfo expects.
		cardexpyr = "20" & tracks(2).Substring(0, 2)
		cardexp = tracks(2).Substring(2, 2)

		txtCardNumber.Text = String.Empty
		txtCardNumber.Text = cardNumber.Replace("?", "")
		txtExpDate.Text = cardexp & "/" & cardexpyr
		txtLastName.Text = _lastName
		txtFirstName.Text = _firstName
		' Tells the KeyPress handler to block further typing once the box holds 16 characters.
		_creditCardParsed = True
	End Sub

	Private Sub ParseECheckString()
	End Sub

	Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		' Builds a new payment on every valid click; CreatePayment also clears the NSF check
		' inputs so the next payment starts blank.
		If ValidatePaymentInfo() Then RaiseEvent AddPayment(CreatePayment())
	End Sub


	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		_payment = Nothing
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		If ValidatePaymentInfo() Then
			_payment = CreatePayment()
			Me.DialogResult = System.Windows.Forms.DialogResult.OK
		End If
	End Sub

	''' <summary>
	''' Reads the selected type and the amount and reference boxes; the escrow account is attached
	''' only for the escrow category, and the NSF party and name only when the type enables NSF.
	''' </summary>
	Private Function CreatePayment() As cTransactionPayment
		Dim lPayment As New cTransactionPayment(CourtGlobal.Globals.Database, CourtGlobal.Globals)
		Dim selectedPaymentType As cPaymentType = CType(cboPaymentType.SelectedItem, cPaymentType)

		With lPayment
			.ReferenceNumber = txtReferenceNumber.Text
			.PaymentTypeID = CType(cboPaymentType.SelectedItem, cPaymentType).PaymentTypeID
			.PaymentAmount = CDecFromObj(txtPaymentAmount.Text)

			'See if its an escrow payment - if so set the escrow account
			If String.Compare(CourtGlobal.Globals.PaymentTypes.GetByPaymentTypeID(.PaymentTypeID).PaymentCategory, "ESCROW", True) = 0 Then
				.EscrowAccountID = _escrowAccountID
			End If

			If selectedPaymentType.EnableNSF Then
				.CheckPartyID = CIntFromObj(lblCheckPartyID.Text)
				.CheckName = txtCheckName.Text.Trim
				' Resetting the label to "0" raises its TextChanged handler, but a zero party ID
				' does not start an NSF search.
				lblCheckPartyID.Text = "0"
				txtCheckName.Text = String.Empty
			End If
		End With

		' Called after the NSF boxes are cleared; this is fine because CreatePaymentInfo does not
		' read them.
		lPayment.PaymentInfo = CreatePaymentInfo()

		Return lPayment
	End Function

	''' <summary>
	''' Same prefix rule as in CreatePaymentInfo: 6, 5 or 4 as the first digit, or 3 followed by 4
	''' or 7, and an empty string otherwise.
	''' </summary>
	Private Function CCCardType(ByVal pCardNumber As String) As String
		Dim cardType As String = String.Empty

		' Get a type based on the credit card number.
		Dim firstDigit As Integer = Convert.ToInt32(pCardNumber.Substring(0, 1))
		Dim secondDigit As Integer = Convert.ToInt32(pCardNumber.Substring(1, 1))

		Select Case firstDigit
			Case 6
				cardType = "DISCOVER"
			Case 5
				cardType = "MASTERCARD"
			Case 4
				cardType = "VISA"
			Case 3
				If secondDigit = 4 OrElse secondDigit = 7 Then
					cardType = "AMEX"
				End If
		End Select
		Return cardType
	End Function


	Private Sub pittEscrowAccount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pittEscrowAccount.ValueChanged
		' Ignored during Load, where the starting account is set and its balance is shown
		' directly.
		If _loading Then Exit Sub
		_escrowAccountID = CInt(pittEscrowAccount.Value)
		ShowEscrowBalance()
	End Sub

	''' <summary>
	''' An ID of zero shows a zero balance without a lookup. A found account shows its current
	''' balance and name and clears the reference box. A missing one shows UNKNOWN and a warning.
	''' </summary>
	Private Sub ShowEscrowBalance()
		If _escrowAccountID = 0 Then
			lblEscrowBalance.Text = "$0.00"
		Else
			Dim escrowAccount As cEscrowAccount = CourtGlobal.Globals.EscrowAccounts.GetByEscrowAccountID(_escrowAccountID)
			If escrowAccount IsNot Nothing Then
				lblEscrowBalance.Text = CourtGlobal.Globals.EscrowAccounts(_escrowAccountID).GetCurrentEscrowBalance.ToString("$#,##0.00")
				lblEscrowAccountName.Text = escrowAccount.AccountName
				txtReferenceNumber.Text = ""
			Else
				lblEscrowBalance.Text = "$0.00"
				lblEscrowAccountName.Text = "UNKNOWN"
				MessageBox.Show("Could not locate this escrow account.", "Invalid Escrow Account?", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If
			escrowAccount = Nothing
		End If
	End Sub

	''' <summary>
	''' Handles both radio buttons, so setting either one's Checked in
	''' cboPaymentType_SelectedIndexChanged also updates these boxes.
	''' </summary>
	Private Sub creditEntry_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radManualCreditEntry.CheckedChanged, radSecureCreditEntry.CheckedChanged
		'Only manual entry will allow edit.
		txtCardNumber.Enabled = radManualCreditEntry.Checked
		txtCVV.Enabled = radManualCreditEntry.Checked
		txtExpDate.Enabled = radManualCreditEntry.Checked
		txtZipCode.Enabled = radManualCreditEntry.Checked
		txtFirstName.Enabled = radManualCreditEntry.Checked
		txtLastName.Enabled = radManualCreditEntry.Checked
	End Sub

	Private Sub cboPaymentType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentType.SelectedIndexChanged
		If _loading Then Exit Sub

		Dim strMessage As New StringBuilder()

		' Always enable main payment boxes.
		txtReferenceNumber.Enabled = True
		txtPaymentAmount.Enabled = True

		'Get the selected payment type - see if we are allowing partial payments
		Dim paymentTypeID As Integer = CIntFromObj(cboPaymentType.SelectedValue)

		If cboPaymentType.SelectedItem IsNot Nothing Then
			Dim paymentType As cPaymentType = CType(cboPaymentType.SelectedItem, cPaymentType)

			' Compares the exact text "CREDIT", so the CREDITONLINE category never shows the card
			' panel.
			pnlCreditCardInfo.Visible = (String.Compare(paymentType.PaymentCategory, "CREDIT", True) = 0)

			Dim paymentProvider As cPaymentProvider = Nothing

			If paymentType.PaymentProviderID > 0 Then
				paymentProvider = CourtGlobal.Globals.PaymentProviders.Item(paymentType.PaymentProviderID)
			End If

			If pnlCreditCardInfo.Visible AndAlso paymentProvider IsNot Nothing Then
				' A provider setting CARDREADER with a value of True turns on secure entry, just
				' as the provider type match does; Convert.ToBoolean throws if a matching setting
				' holds text other than True or False.
				Dim hasClover As Boolean = paymentProvider.PaymentProviderSettings.Any(Function(setting) String.Equals(setting.SettingName, "CARDREADER", StringComparison.CurrentCultureIgnoreCase) AndAlso (Convert.ToBoolean(setting.SettingValue) = True))

				Dim cardReaderOnly As Boolean = paymentProvider.PaymentProviderSettings.Any(Function(setting) String.Equals(setting.SettingName, "CARDREADERONLY", StringComparison.CurrentCultureIgnoreCase) AndAlso (Convert.ToBoolean(setting.SettingValue) = True))

				If String.Equals(paymentProvider.ProviderType, "ncourtsecure", StringComparison.CurrentCultureIgnoreCase) OrElse hasClover = True Then
					' CARDREADERONLY hides the manual/secure choice while keeping secure entry
					' selected.
					pnlCreditCardInputOptions.Visible = Not cardReaderOnly
					radSecureCreditEntry.Checked = True
				Else
					pnlCreditCardInputOptions.Visible = False
					radManualCreditEntry.Checked = True
				End If

				' For this provider type both card panels are hidden and secure entry is set, so
				' validation skips the card field checks.
				If String.Equals(paymentProvider.ProviderType, "priberel", StringComparison.CurrentCultureIgnoreCase) Then
					pnlCreditCardInputOptions.Visible = False
					pnlCreditCardInfo.Visible = False
					radSecureCreditEntry.Checked = True
				End If
			Else
				pnlCreditCardInputOptions.Visible = False
				radManualCreditEntry.Checked = True
			End If

			pnlNSF.Visible = paymentType.EnableNSF

			pnlEscrow.Visible = (String.Compare(paymentType.PaymentCategory, "ESCROW", True) = 0)

			pnlECheck.Visible = (String.Compare(paymentType.PaymentCategory, "ECHECK", True) = 0)

			If String.Compare(paymentType.PaymentCategory, "ECHECK", True) = 0 Then
				' Pre-fills the e-check name with the transaction name given to the second
				' constructor.
				txtECheckName.Text = _TransactionName
			End If
		Else
			pnlCreditCardInfo.Visible = False
			pnlNSF.Visible = False
			pnlEscrow.Visible = False
		End If

		SetFormHeight()
	End Sub

	''' <summary>
	''' Builds the window height from the fixed top and bottom panels, 27 for the title bar, each
	''' visible optional panel and a 15-pixel margin. Example: top 100, bottom 50 and a 120-high
	''' card panel give 100 + 50 + 27 + 120 + 15 = 312.
	''' </summary>
	Private Sub SetFormHeight()
		Dim iHeight As Integer = 0

		iHeight += pnlTop.Height
		iHeight += pnlBottom.Height
		iHeight += 27 'Height of the title bar

		If pnlCreditCardInfo.Visible Then iHeight += pnlCreditCardInfo.Height
		If pnlCreditCardInputOptions.Visible Then iHeight += pnlCreditCardInputOptions.Height
		If pnlEscrow.Visible Then iHeight += pnlEscrow.Height
		If pnlNSF.Visible Then iHeight += pnlNSF.Height
		If pnlECheck.Visible Then iHeight += pnlECheck.Height

		Me.Height = iHeight + 15
	End Sub
	''' <summary>
	''' True while swipe characters are being collected after the opening '%'.
	''' </summary>
	Private _bcredit As Boolean = False
	''' <summary>
	''' Set when the second '?' arrives, so the buffer is parsed at the end of the same key press.
	''' </summary>
	Private _bParse As Boolean = False
	Private _QuestionMarkCount As Integer = 0
	''' <summary>
	''' Holds the swipe characters between the '%' start and the closing '?' markers.
	''' </summary>
	Private _creditParse As String = String.Empty
	Private _creditCardParsed As Boolean

	''' <summary>
	''' Swipe capture: '%' starts collecting, and each later key is added to _creditParse and kept
	''' out of the box, except '?'. The second '?' ends the capture, and the buffer is then parsed
	''' into the card fields.
	''' </summary>
	Private Sub frmAddPayment_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCardNumber.KeyPress
		If _bcredit Then
			'get each key press.
			txtCardNumber.Text = String.Empty
			If e.KeyChar = Convert.ToChar("?") Then
				_QuestionMarkCount += 1
				If _QuestionMarkCount = 2 Then
					'last possible character.
					_bcredit = False
					_bParse = True
					e.Handled = True
					_QuestionMarkCount = 0
				End If
			Else
				_creditParse &= e.KeyChar.ToString()
				e.Handled = True
			End If
		Else

			If e.KeyChar = Convert.ToChar("%") Then
				e.Handled = True
				_bcredit = True
				_creditCardParsed = False
			ElseIf _creditCardParsed AndAlso txtCardNumber.Text.Length = 16 AndAlso e.KeyChar <> Convert.ToChar(8) Then
				e.Handled = True
			Else
				'check for any other control keys.
				e.Handled = False
			End If
		End If


		If _bParse Then
			Try
				Call ParseCardString()
			Catch ex As Exception
				txtCardNumber.Text = String.Empty
				MessageBox.Show("Error reading credit card", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				' Always resets the capture state, whether parsing worked or not, so the next '%'
				' starts a new swipe.
				_bcredit = False
				_creditParse = String.Empty
				_bParse = False
			End Try

		End If
	End Sub

	''' <summary>
	''' A party ID of zero or less leaves _escrowAccountID unchanged; otherwise the party is loaded
	''' and disposed, and its escrow account ID replaces the current one.
	''' </summary>
	Private Sub CheckPartyIDForEscrowAccount(ByVal partyid As Integer)
		If partyid > 0 Then
			Using _party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
				_party.Load(partyid)
				_escrowAccountID = _party.EscrowAccountID
			End Using
		End If
	End Sub

	Private Sub frmAddPayment_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		_PaymentTypes.Clear()
		_PaymentTypes = Nothing
		_receiptParty = Nothing
		MasterFinancial = Nothing
	End Sub
	''' <summary>
	''' Copies the receipt party's ID into the check-party label, which through that label's
	''' TextChanged handler starts an NSF search by party; without a receipt party, or when
	''' unchecked, the label goes back to "0".
	''' </summary>
	Private Sub chkReceiptPartyIsCheckParty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReceiptPartyIsCheckParty.CheckedChanged
		If _loading Then Exit Sub
		If chkReceiptPartyIsCheckParty.Checked Then
			If _receiptParty IsNot Nothing Then
				lblCheckPartyID.Text = _receiptParty.PartyID.ToString
			Else
				lblCheckPartyID.Text = "0"
			End If
		Else
			lblCheckPartyID.Text = "0"
		End If
	End Sub

	''' <summary>
	''' Runs for every label change, including the "0" reset, but only searches for an NSF type with
	''' a party ID above zero.
	''' </summary>
	Private Sub lblCheckPartyID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCheckPartyID.TextChanged
		Dim paymentType As cPaymentType = CType(cboPaymentType.SelectedItem, cPaymentType)
		If paymentType Is Nothing Then Exit Sub
		If paymentType.EnableNSF = True AndAlso CIntFromObj(lblCheckPartyID.Text.Trim) > 0 Then
			_nsfsearchtype = cCheck.NSFSearchType.ByPartyName
			CheckForNSFChecks()
		End If
	End Sub

	''' <summary>
	''' Searches by typed check name when focus leaves the box, and only for an NSF type with a
	''' non-empty name.
	''' </summary>
	Private Sub txtCheckName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCheckName.Validating
		Dim paymentType As cPaymentType = CType(cboPaymentType.SelectedItem, cPaymentType)
		If paymentType Is Nothing Then Exit Sub
		If paymentType.EnableNSF = True AndAlso txtCheckName.Text.Trim.Length > 0 Then
			_nsfsearchtype = cCheck.NSFSearchType.ByName
			CheckForNSFChecks()
		End If
	End Sub

	''' <summary>
	''' Records which search last ran, so lblPossibleMatches_Click pre-fills the matching field in
	''' the search form.
	''' </summary>
	Private _nsfsearchtype As cCheck.NSFSearchType = cCheck.NSFSearchType.ByName
	Private Sub CheckForNSFChecks()

		' If the SearchNSFChecks query is not defined, nothing is searched and the
		' possible-matches label keeps its current visibility.
		Dim _query As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("SearchNSFChecks")
		If _query IsNot Nothing Then
			lblPossibleMatches.Visible = cCheck.CheckForNSFChecks(_query, _nsfsearchtype, CIntFromObj(lblCheckPartyID.Text.Trim), txtCheckName.Text.Trim)
		End If

	End Sub

	Private Sub lblPossibleMatches_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPossibleMatches.Click
		' Opens the NSF search form pre-filled for the last search kind and has it search as soon
		' as it is shown.
		Using frm As New frmSeacrhNSFCheck
			If _nsfsearchtype = cCheck.NSFSearchType.ByPartyName Then
				frm.txtCheckPartyID.Text = CIntFromObj(lblCheckPartyID.Text.Trim).ToString
			ElseIf _nsfsearchtype = cCheck.NSFSearchType.ByName Then
				frm.txtCheckName.Text = txtCheckName.Text.Trim
				frm.cboCheckName.SelectedIndex = 2
			End If
			frm.Text = "Possible NSF Check Matches"
            frm.SearchAfterShown = True
            frm.ShowDialog()
		End Using
	End Sub

    Private Sub btnSearchCheckParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchCheckParty.Click
        Using _SearchParty As New frmSearchParty(True)
            If _SearchParty.ShowDialog = DialogResult.OK Then
                ' Setting the label raises its TextChanged handler, which runs the NSF search by
                ' party for NSF-enabled types.
                lblCheckPartyID.Text = _SearchParty.Party.PartyID.ToString
            End If
        End Using
    End Sub
End Class
