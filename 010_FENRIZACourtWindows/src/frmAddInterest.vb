Imports FENRIZA.Court.Business

Public Class frmAddInterest
    Private _interestType As cInterestType = Nothing
    Private _loading As Boolean = False
    Private _interestRate As Decimal = 0

    Public Sub New(ByVal pcasefee As cCaseFee)
        InitializeComponent()

        ' choose the proper effective date of the charging
        If pcasefee.EffectiveDate > Date.MinValue Then
            ' An unset EffectiveDate (MinValue) falls back to the database's current time.
            Me.ptgdbInterestStartDate.Value = pcasefee.EffectiveDate
        Else
            Me.ptgdbInterestStartDate.Value = Globals.Database.GetCurrentDateTime()
        End If
        ' Set directly so the property holds the opening date without relying on ValueChanged.
        _InterestStartDate = Me.ptgdbInterestStartDate.Value

    End Sub

    Public Property InterestType() As cInterestType
        Get
            Return _interestType
        End Get
        Set(ByVal value As cInterestType)
            _interestType = value
            DisplayInterestType()
        End Set
    End Property

    Public ReadOnly Property InterestRate() As Decimal
        Get
            Return _interestRate
        End Get
    End Property

    Private _InterestStartDate As DateTime
    Public Property InterestStartDate() As Date
        Get
            Return _InterestStartDate
        End Get
        Set(ByVal value As Date)
            _InterestStartDate = value
        End Set
    End Property

    Private Sub frmAddInterest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' set loading to true for combobox use
            _loading = True

            ' Binding and resetting the index fire SelectedIndexChanged, which _loading suppresses
            ' until the combo is ready.
            InitializeInterestTypeCombo()

            ' set interest type combo to blank
            cboInterestType.SelectedIndex = -1

            ' display current criminal interest type
            Me.DisplayInterestType()

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            ' set loading to false
            _loading = False
        End Try
    End Sub

    Private Sub InitializeInterestTypeCombo()
        ' The blank first item lets the clerk leave the source unset, which ValidateChoices
        ' rejects.
        Dim ArrayList As New List(Of cComboItem)
        Dim comboitem As cComboItem = Nothing

        ' initial item is blank item
        ArrayList.Add(New cComboItem("", 0))

        ' add existing interest types
        Globals.InterestTypes.Sort("Description ASC")
        For Each interest As cInterestType In Globals.InterestTypes
            comboitem = New cComboItem(interest.Description, interest)
            ArrayList.Add(comboitem)
        Next

        ' rebind interest type combo
        With cboInterestType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = ArrayList
        End With
    End Sub


    Private Sub cboInterestType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboInterestType.SelectedIndexChanged

        ' if loading combobox, nothing may be set
        If Not _loading Then
            ' The blank item's value is 0, not a cInterestType, so TryCast yields Nothing and the
            ' source counts as unselected.
            Me.InterestType = TryCast(cboInterestType.SelectedValue, cInterestType)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ValidateChoices() Then
            ' DialogResult is set only on valid input, so an invalid entry leaves the dialog open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub ptgdbInterestStartDate_ValueChanged(sender As Object, e As EventArgs) Handles ptgdbInterestStartDate.ValueChanged
        Me.InterestStartDate = Me.ptgdbInterestStartDate.Value
    End Sub

    Private Sub DisplayInterestType()
        ' disable rate text box
        Me.txtInterestRate.Enabled = False

        ' is interest type being set
        If InterestType IsNot Nothing Then
            ' set interest type text box according to selected interest
            Me.lblInterestType.Text =
                [Enum].GetName(GetType(cCaseFee.eInterestType), InterestType.InterestType)

            ' what type of interest is this?
            Select Case InterestType.ePercentageRateType
                ' Shows the rate for the current database date as a percentage, e.g. 0.0525 shows
                ' as 5.25. The box stays disabled for these types.
                Case cCaseFee.ePercentageRateType.ByDate, cCaseFee.ePercentageRateType.ByDateRange
                    ' check by date with interestrate object
                    Me.txtInterestRate.Text =
                        Math.Round(Globals.InterestRates.InterestRateByDate(DataLayer.DataBase.GetCurrentDateTime) *
                        100, 2).ToString

                Case cCaseFee.ePercentageRateType.InterestOnly

                    ' set text box from interest type
                    If InterestType.PercentageRate > 0 Then
                        _interestRate = InterestType.PercentageRate
                        ' PercentageRate is a fraction, so 0.05 shows as 5.
                        Me.txtInterestRate.Text = Math.Round((InterestType.PercentageRate * 100), 2).ToString
                    Else
                        Me.txtInterestRate.Text = String.Empty
                        ' The box is enabled only for an interest-only type with no rate of its
                        ' own, and ValidateRate then reads it.
                        Me.txtInterestRate.Enabled = True
                    End If

            End Select

        Else

            ' clear rate textbox
            Me.txtInterestRate.Text = String.Empty

            ' clear interest type label
            Me.lblInterestType.Text = String.Empty

        End If
    End Sub

    Public Function ValidateChoices() As Boolean
        ' validate interest source was selected
        If InterestType Is Nothing Then
            MessageBox.Show(
                "Please select an interest source.", "Cannot Perform Action",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' validate rate by type of interest
        Select Case InterestType.ePercentageRateType

            ' The rate is looked up for the chosen start date, not the current date used for the
            ' displayed figure.
            Case cCaseFee.ePercentageRateType.ByDate, cCaseFee.ePercentageRateType.ByDateRange

                ' set current rate according to start date
                _interestRate = Globals.InterestRates.InterestRateByDate(InterestStartDate)

            ' When the type has its own rate, _interestRate was already set by
            ' DisplayInterestType, so only a zero-rate type needs the typed value.
            Case cCaseFee.ePercentageRateType.InterestOnly

                ' interest is manually entered, must have enough info
                ' to enable the interest only object
                If InterestType.PercentageRate = 0 Then
                    ' see if interest rate can be validated from textbox
                    If Not ValidateRate() Then
                        Return False
                    End If
                End If

            ' Nothing for a Decimal is 0, so other rate types carry no rate.
            Case Else

                ' no interest rate
                _interestRate = Nothing

        End Select

        ' Begin date must be chosen
        If Me.ptgdbInterestStartDate.Value = Date.MinValue OrElse Me.ptgdbInterestStartDate.Value = Date.MaxValue Then
            MessageBox.Show(
                "Please choose a start date.", "Invalid Date",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' at this point, enough data has been entered 
        ' and the interest can be added to the criminal account
        Return True
    End Function

    ''' <summary>
    ''' Parses the typed percentage and stores it as a fraction. A sign is dropped and the value is
    ''' rounded to 2 places before the range check, so "-7.456" becomes 7.46 and is stored as
    ''' 0.0746, while "0.004" rounds to 0 and is rejected.
    ''' </summary>
    Public Function ValidateRate() As Boolean
        Dim amount As Decimal = Nothing

        ' get amount from text box
        If Not Decimal.TryParse(Me.txtInterestRate.Text.Trim, amount) Then
            MessageBox.Show("Please enter a valid decimal amount.", "Invalid Amount",
                 MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' insure positive
        amount = Math.Abs(amount)

        ' round if needed
        amount = Math.Round(amount, 2, MidpointRounding.AwayFromZero)

        ' validate amount is percentage
        If amount <= 0 OrElse amount > 100 Then
            MessageBox.Show("Please enter a decimal between 0 and 100.", "Invalid Percentage",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' display amount in text box for rate percentage
        Me.txtInterestRate.Text = amount.ToString

        ' convert percentage to decimal in interest rate
        _interestRate = Math.Round(amount / 100, 4)

        Return True
    End Function

End Class
