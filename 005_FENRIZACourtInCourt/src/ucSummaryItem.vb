' A user control that shows one row of a court case summary: either a single charge with its
' case's assessed fee totals, disposition and any available bond, or a group of fees that have no
' charge. Each non-default constructor stores its input and then calls SetupDisplay. SetupDisplay
' picks the charge or fee branch, sums the assessed fees through AddCaseFees and writes the
' results into labels. The currency properties parse the label text back, so the labels are the
' only place those amounts are kept. A visible bond button raises ReleaseBondClick for the host to
' handle.
Imports FENRIZA.Court.Business

Public Class ucSummaryItem
    Private _caseCharge As cCaseCharge = Nothing
    Private _caseFees As cCaseFee() = Nothing
    Private _caseNumber As String = Nothing

    ReadOnly Property CaseCharge() As FENRIZA.Court.Business.cCaseCharge
        Get
            Return _caseCharge
        End Get
    End Property

    Property BondDepositor() As String
        Get
            Return BondDepositorText.Text
        End Get
        Set(ByVal value As String)
            BondDepositorText.Text = value
        End Set
    End Property

    Property AmountPaid() As Decimal
        Get
            ' Strips the dollar sign from the text that the setter's FormatCurrency produced, then
            ' converts it back to a Decimal.
            Return Convert.ToDecimal(AmountPaidDollarLabel.Text.Replace("$", String.Empty))
        End Get
        Set(ByVal value As Decimal)
            AmountPaidDollarLabel.Text = FormatCurrency(value, 2)
        End Set
    End Property

    Property AmountOutstanding() As Decimal
        Get
            ' Parentheses become a leading minus so a negative shown as "($12.50)" parses to
            ' -12.50.
            Return Convert.ToDecimal(CaseSubTotalDollarLabel.Text.Replace("(", "-").Replace(")", "").Replace("$", String.Empty))
        End Get
        Set(ByVal value As Decimal)
            CaseSubTotalDollarLabel.Text = FormatCurrency(value, 2)
        End Set
    End Property

    Property TotalAmount() As Decimal
        Get
            Return Convert.ToDecimal(FeesDollarLabel.Text.Replace("$", String.Empty))
        End Get
        Set(ByVal value As Decimal)
            FeesDollarLabel.Text = FormatCurrency(value, 2)
        End Set
    End Property

    Property Disposition() As String
        Get
            Return DispositionLabel.Text
        End Get
        Set(ByVal value As String)
            DispositionLabel.Text = value
        End Set
    End Property
    Property CaseNumber() As String
        Get
            Return CaseNumberLabel.Text
        End Get
        Set(ByVal value As String)
            CaseNumberLabel.Text = value
        End Set
    End Property
    Property Charge() As String
        Get
            Return ChargeLabel.Text
        End Get
        Set(ByVal value As String)
            ChargeLabel.Text = value
        End Set
    End Property
    Property BondInformation() As String
        Get
            Return ReleaseBondButton.Text
        End Get
        Set(ByVal value As String)
            ReleaseBondButton.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Set to the available balance when a bond with a depositor is found. Set to zero when no bond
    ''' exists or the bond has no positive balance.
    ''' </summary>
    Property TotalBondAmount() As Decimal

    Property SentencingInformation() As String
        Get
            Return ""
        End Get
        Set(value As String)

        End Set
    End Property
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Shows a charge. The charge must be stored before SetupDisplay runs, because SetupDisplay
    ''' reads it.
    ''' </summary>
    Public Sub New(ByVal caseCharge As FENRIZA.Court.Business.cCaseCharge)
        Me.New()
        _caseCharge = caseCharge
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Shows fees that have no charge. ParamArray accepts either separate fees or one array, and
    ''' the case number is kept because there is no charge to supply it.
    ''' </summary>
    Public Sub New(ByVal caseNumber As String, ByVal ParamArray fees As cCaseFee())
        Me.New()
        _caseNumber = caseNumber
        _caseFees = fees
        SetupDisplay(True)
    End Sub

    ''' <summary>
    ''' The bond widgets are first hidden and set to black, so a repeated call does not leave an
    ''' earlier bond's details showing.
    ''' </summary>
    Public Sub SetupDisplay(Optional ByVal isFee As Boolean = False)
        Me.BondDepositorText.ForeColor = Drawing.Color.Black
        Me.BondDipositorLabel.ForeColor = Color.Black
        ReleaseBondButton.Visible = False
        BondDepositorText.Visible = False
        BondDipositorLabel.Visible = False
        If (Not isFee) AndAlso (Not _caseCharge Is Nothing) AndAlso (Not _caseCharge.ParentCase Is Nothing) Then
            ' With add set to False, AddCaseFees zeroes outstanding and total, and paid starts at
            ' 0. The totals therefore cover only the parent case's assessed fees, not the label
            ' values read here.
            Dim amountOutstanding As Decimal = Me.AmountOutstanding
            Dim totalAmount As Decimal = Me.TotalAmount
            Dim amountPaid As Decimal = 0
            AddCaseFees(amountOutstanding, totalAmount, amountPaid, False, _caseCharge.ParentCase.CaseFees.ToArray)

            Me.AmountPaid = amountPaid
            Me.TotalAmount = totalAmount
            Me.AmountOutstanding = amountOutstanding
            Me.CaseNumber = _caseCharge.CaseNumber
            Me.Charge = _caseCharge.ToString
            ' The "(N/A)" description is shown as a blank disposition.
            Me.Disposition = If(_caseCharge.CourtActionTakenDescription = "(N/A)", String.Empty, _caseCharge.CourtActionTakenDescription)
            ' The bond is matched to this charge by its ID within the parent case's bonds.
            Dim bond As cCaseBond = _caseCharge.ParentCase.CaseBonds.GetByCaseChargeID(_caseCharge.CaseChargeID)
            If (Not bond Is Nothing) AndAlso (bond.BondAmountAvailable > 0) Then
                If Not (bond.Depositor Is Nothing) Then
                    Me.BondInformation = ("BOND # " & bond.BondNumber & System.Environment.NewLine & FormatCurrency(bond.BondAmountAvailable, 2))
                    Me.ReleaseBondButton.Visible = True
                    Me.TotalBondAmount = bond.BondAmountAvailable
                    BondDepositorText.Visible = True
                    BondDipositorLabel.Visible = True
                    Me.BondDepositor = bond.Depositor.DisplayName
                    ' The depositor is shown in red when they are not the case's first defendant.
                    BondDepositorText.ForeColor = If(bond.Depositor.PartyID = CaseCharge.ParentCase.FirstDefendantID, Color.Black, Color.Red)
                    BondDipositorLabel.ForeColor = BondDepositorText.ForeColor
                End If
            Else
                Me.TotalBondAmount = 0
                BondDepositor = String.Empty
            End If
        ElseIf isFee AndAlso (Not _caseFees Is Nothing) AndAlso (_caseFees.Count > 0) Then
            ' Each fee's Refresh runs before its amounts are read.
            For Each fee As cCaseFee In _caseFees
                fee.Refresh()
            Next
            ' With add set to True, the sums are added to the amounts the labels currently show
            ' rather than replacing them.
            Dim amountOutstanding As Decimal = Me.AmountOutstanding
            Dim totalAmount As Decimal = Me.TotalAmount
            Dim amountPaid As Decimal = Me.AmountPaid
            AddCaseFees(amountOutstanding, totalAmount, amountPaid, True, _caseFees)
            Me.AmountPaid = amountPaid
            Me.TotalAmount = totalAmount
            Me.AmountOutstanding = amountOutstanding
            Me.CaseNumber = _caseNumber
            Me.Charge = "Fee(s) with no charge."
            Me.Disposition = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Accumulates into the ByRef totals and counts only assessed fees. When add is False,
    ''' outstanding and total are reset but paid is not, so the caller supplies paid's start value.
    ''' Example: assessed fees of 100 (60 paid) and 50 (0 paid), plus an unassessed 30, give total
    ''' 150, paid 60 and outstanding 40 + 50 = 90, taking each fee's own AmountOutstanding.
    ''' </summary>
    Private Sub AddCaseFees(ByRef tamountOutstanding As Decimal, ByRef ttotalAmount As Decimal, ByRef tamountPaid As Decimal, ByVal add As Boolean, ByVal ParamArray caseFees As cCaseFee())
        If Not add Then
            tamountOutstanding = 0
            ttotalAmount = 0
        End If
        For Each fee As cCaseFee In caseFees
            If fee.Assessed Then
                tamountOutstanding += fee.AmountOutstanding
                ttotalAmount += fee.TotalFee
                tamountPaid += fee.AmountPaid
            End If
        Next
    End Sub
    ''' <summary>
    ''' Passes the bond and this control, so the handler can act on the bond and refresh this row.
    ''' </summary>
    Public Event ReleaseBondClick(ByRef caseBond As cCaseBond, ByRef summaryItem As ucSummaryItem)

    Private Sub ReleaseBondButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseBondButton.Click
        ' The bond is looked up again at click time, and the event is raised only while the bond
        ' still has a positive balance.
        If (Not _caseCharge Is Nothing) AndAlso (Not _caseCharge.ParentCase Is Nothing) Then
            Dim bond As cCaseBond = _caseCharge.ParentCase.CaseBonds.GetByCaseChargeID(_caseCharge.CaseChargeID)
            If (Not bond Is Nothing) AndAlso (bond.BondAmountAvailable > 0) Then
                RaiseEvent ReleaseBondClick(bond, Me)
            End If
        End If

    End Sub

    Private Sub DispositionLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispositionLabel.Click

    End Sub

End Class
