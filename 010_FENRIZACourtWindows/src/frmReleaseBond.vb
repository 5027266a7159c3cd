' Displays a release dialog for one case bond that splits the bond's available money among
' outstanding case fees, checks and an optional county claim. The caller passes the bond and its
' fees to the constructor, which opens each fee's case into a master financial object and picks a
' depositor check recipient. On load, every fee is added to the disbursement manager. Setting the
' amount to disburse then runs ComputeAmounts, which applies one bond payment through the master
' financial, copies the result into the manager and redraws the grid. Every checkbox and grid edit
' changes fee allocations or manager flags first and then recomputes. OK adds the depositor refund
' check before closing.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports FENRIZA.Court.Business
Imports CourtConstants
Imports FENRIZALib.Conversion

Public Class frmReleaseBond

''' <summary>
''' Each value is used directly as a grid column index, so the order here must match the column
''' layout of fg.
''' </summary>
Public Enum eCol
    [Select]
    DisbursementType
    Disbursement
    AmountOutstanding
    Fines
    Max
    DisburseAmount
    CaseFeeID
End Enum

''' <summary>
''' The order matters: setting CaseBond runs its setter, which toggles controls, and
''' LoadMasterFinancial needs _CaseFees to be set first. The rights flag is read before anything
''' touches DisbursementManager, which captures that flag when it is first created.
''' </summary>
Public Sub New(ByVal pcCasebond As cCaseBond, _
                ByVal pcolCaseFees As List(Of cCaseFee))

    InitializeComponent()
    ' The setter also shows or hides the fee and reclaim controls based on the bond type.
    ' PortionToRelease is still 0 at this point, so the reclaim box starts hidden.
    Me.CaseBond = pcCasebond
    Me._CaseFees = pcolCaseFees
    ' Opens the fees' cases so that bond payments can be applied to them before the form loads.
    LoadMasterFinancial()

    ''BILLABLE - SEE BELOW
    ' we dont want non billable people to see a bond that is disbursed in the bond manager. This basically a summary screen that does not allow
    ' the immediate disburse button. the disburse button in this screen will be handled like force release requiring an override. this should allow
    ' them to access the screen, but not to take away from a billable person
    _disburseBondRelease = CaseBond.GlobalClass.LoggedInParty.Rights.OnlyCanAccess("DisburseBondRelease")


    ' An assigned party takes precedence over the depositor. Each is looked up among the parent
    ' case's parties, and a party ID of 0 or less skips the lookup.
    If CaseBond.AssignedToPartyID > 0 AndAlso CaseBond.ParentCase IsNot Nothing Then
        Dim cPar As cCaseParty = CaseBond.ParentCase.CaseParties.GetByPartyID(CaseBond.AssignedToPartyID)
        If cPar IsNot Nothing Then
            Me.DepositorCheckRecipient = New cCheckRecipient(cPar, 0)
        End If

    ElseIf CaseBond.DepositorPartyID > 0 AndAlso CaseBond.ParentCase IsNot Nothing Then
        Dim cPar As cCaseParty = CaseBond.ParentCase.CaseParties.GetByPartyID(CaseBond.DepositorPartyID)
        If cPar IsNot Nothing Then
            Me.DepositorCheckRecipient = New cCheckRecipient(cPar, 0)
        End If
    End If

    ' If no case party matched, the recipient is built from the bond's own party object, or from a
    ' bare name when no party object exists. The assigned name is preferred over the depositor
    ' whenever it is not empty.
    If Me.DepositorCheckRecipient Is Nothing Then

        If CaseBond.AssignedToName = String.Empty Then
            If CaseBond.Depositor IsNot Nothing Then
                Me.DepositorCheckRecipient = New cCheckRecipient(CaseBond.Depositor, 0)
            Else
                Me.DepositorCheckRecipient = New cCheckRecipient(CaseBond.DepositorName, 0)
            End If

        Else
            If CaseBond.AssignedToParty IsNot Nothing Then
                Me.DepositorCheckRecipient = New cCheckRecipient(CaseBond.AssignedToParty, 0)
            Else
                Me.DepositorCheckRecipient = New cCheckRecipient(CaseBond.AssignedToName, 0)
            End If
        End If
    End If

End Sub

Private _CaseBond As cCaseBond = Nothing
Private _CaseFees As List(Of cCaseFee) = Nothing
''' <summary>
''' This flag is set and cleared around Load.
''' </summary>
Private mbLoading As Boolean = False
Dim AmountAvailable As Decimal = 0D
Dim AmountForFees As Decimal = 0D
Dim AmountToOtherChecks As Decimal = 0D

''' <summary>
''' Built lazily by CheckRecipients. DisposeMe disposes its entries.
''' </summary>
Private _CheckRecipients As Collection(Of cCheckRecipient) = Nothing
Private _DepositorCheckRecipient As cCheckRecipient = Nothing

''BILLABLE

Private _portionToRelease As Decimal = 0
Private _manager As cDisbursementManager = Nothing
''' <summary>
''' These cases are opened through Globals.OpenGlobalCase by this form, and DisposeMe closes each
''' one of them, so any case added here must be one that this form opened.
''' </summary>
Private _globalcases As New List(Of cCase)
Private _amountToDisburse As Decimal = 0
''' <summary>
''' The selection state given to the manager whenever fees are added. It is set on Load and flipped
''' by chkReleaseWithoutPayingFees.
''' </summary>
Private _selectFees As Boolean = False
''' <summary>
''' True when the logged-in party's rights give access to DisburseBondRelease. This switches on the
''' court cost, fines and max columns and always allows fee selection.
''' </summary>
Private _disburseBondRelease As Boolean = False

''BILLABLE - SEE ABOVE

Private ReadOnly Property DisburseBonds() As Boolean
    Get
        Return _disburseBondRelease
    End Get
End Property


''' <summary>
''' Setting a portion also sets AmountToDisburse, which recomputes the whole allocation and reloads
''' the grid.
''' </summary>
Private Property PortionToRelease() As Decimal
    Get
        Return _portionToRelease
    End Get
    Set(ByVal value As Decimal)
        _portionToRelease = value
        Me.AmountToDisburse = _portionToRelease
    End Set
End Property

''' <summary>
''' Every set, even one to the same value, triggers a full ComputeAmounts. Assigning this property
''' is therefore the way to redistribute the bond.
''' </summary>
Public Property AmountToDisburse() As Decimal
    Get
        Return _amountToDisburse
    End Get
    Set(ByVal value As Decimal)
        _amountToDisburse = value
        ComputeAmounts(_amountToDisburse)
    End Set
End Property

''' <summary>
''' Read from the manager, so it only reflects the most recent ComputeAmounts or check split.
''' </summary>
Private ReadOnly Property AmountToRefundToDepositor() As Decimal
    Get
        Return Me.DisbursementManager.AmountToRefundToDepositor
    End Get
End Property

''' <summary>
''' Created on first access using the DisburseBonds value at that moment. The manager therefore
''' keeps whatever rights flag existed when it was first touched.
''' </summary>
Public ReadOnly Property DisbursementManager() As cDisbursementManager
    Get
        If _manager Is Nothing Then
            _manager = New cDisbursementManager(Globals.Settings.MuniSystem, Me.DisburseBonds)
        End If
        Return _manager
    End Get
End Property

''BILLABLE

Private _masterFinancial As cMasterFinancial

''' <summary>
''' Created lazily in master disbursement mode using bonds. A case with CaseID -1 is added before
''' any real case. Loops over this collection test CaseID &gt; 0 so that they skip that case.
''' </summary>
Public ReadOnly Property MasterFinancial() As cMasterFinancial
    Get
        If _masterFinancial Is Nothing Then
            _masterFinancial = New cMasterFinancial(Globals)
            _masterFinancial.Mode = ReceiptMode.MasterDisbursement
            _masterFinancial.UseBonds = True
            _masterFinancial.FromBondRelease = True ''BILLABLE PROJECT RELEASING BOND
            Dim cfakecase As New cCase(Database, Globals)
            cfakecase.CaseID = -1
            _masterFinancial.AddCase(cfakecase)
        End If
        Return _masterFinancial
    End Get
End Property

''BILLABLE - SEE ABOVE

Private Property DepositorCheckRecipient() As cCheckRecipient
    Get
        Return _DepositorCheckRecipient
    End Get
    Set(ByVal value As cCheckRecipient)
        _DepositorCheckRecipient = value
    End Set
End Property


''' <summary>
''' The setter only changes visibility when a bond with a bond type is given. Setting Nothing during
''' disposal just clears the field.
''' </summary>
Private Property CaseBond() As cCaseBond
    Get
        Return _CaseBond
    End Get
    Set(ByVal value As cCaseBond)
        _CaseBond = value
        If _CaseBond IsNot Nothing AndAlso _CaseBond.BondType IsNot Nothing Then
            ' Bonds whose type is not used for fees and fines cannot add cases or release without
            ' fees. Only these bonds can show the county reclaim box, and only once a positive
            ' portion is set.
            If _CaseBond.BondType.UseForFeesFines = False Then
                Me.chkReleaseWithoutPayingFees.Visible = False
                SetVisibilityOfReclaimCheckBox()
                Me.btnAddCases.Visible = False
            Else
                Me.chkReclaimForCounty.Visible = False
                Me.chkReleaseWithoutPayingFees.Visible = True
                Me.btnAddCases.Visible = True
            End If
        End If
    End Set
End Property


Public Property CaseFees() As List(Of cCaseFee)
    Get
        Return Me._CaseFees
    End Get
    Set(ByVal value As List(Of cCaseFee))
        Me._CaseFees = value
    End Set
End Property

''' <summary>
''' True unless the user chose to release without paying fees.
''' </summary>
Public ReadOnly Property PayFees() As Boolean
    Get
        Return Not Me.chkReleaseWithoutPayingFees.Checked
    End Get
End Property

''' <summary>
''' Mirrors the county reclaim checkbox. The manager receives the same value through the checkbox's
''' CheckedChanged handler.
''' </summary>
Public ReadOnly Property ReclaimRemainder() As Boolean
    Get
        Return Me.chkReclaimForCounty.Checked
    End Get
End Property


''' <summary>
''' Lazily creates an empty collection, so callers never receive Nothing.
''' </summary>
Public ReadOnly Property CheckRecipients() As Collection(Of cCheckRecipient)
    Get
        If Me._CheckRecipients Is Nothing Then
            Me._CheckRecipients = New Collection(Of cCheckRecipient)
        End If
        Return Me._CheckRecipients
    End Get
End Property

''BILLABLE - SEE ABOVE

Private Sub LoadMasterFinancial()

    ' Opens each distinct case referenced by a fee exactly once. Fees with a CaseID of 0 or less,
    ' and Nothing entries, are skipped.
    If Me._CaseFees IsNot Nothing Then
        For i As Integer = 0 To Me._CaseFees.Count - 1
            If Me._CaseFees(i) IsNot Nothing Then
                If Me._CaseFees(i).CaseID > 0 Then
                    ' The duplicate check compares IDs with the cases already opened. Two fees on
                    ' the same case therefore share one opened case and one master financial
                    ' entry.
                    If Me._globalcases.Where(Function(x) x.CaseID = _CaseFees(i).CaseID).FirstOrDefault Is Nothing Then
                        Me._globalcases.Add(Globals.OpenGlobalCase(Me._CaseFees(i).CaseID))

                        ' The case just appended is the last element, so it is the one added to
                        ' the master financial.
                        Me.MasterFinancial.AddCase(_globalcases.ElementAt(_globalcases.Count - 1))
                    End If
                End If
            End If
        Next
    End If

    ''BILLABLE - BEGIN
    For Each cCase As cCaseMasterFinancial In MasterFinancial

        ' Within the real cases, any fee that was not passed to the constructor gets a zero
        ' allocation. As a result, only the caller's fees can receive bond money.
        If cCase.CaseID > 0 Then
            For Each cFee As cFeeThumbnail In cCase.Fees
                If Me._CaseFees.Where(Function(x) x.CaseFeeID = cFee.CaseFeeID).FirstOrDefault Is Nothing Then
                    cFee.AllocationAmount = 0
                End If
            Next
        End If
    Next
    ''BILLABLE - END

End Sub

''' <summary>
''' Releases what this form owns. Check recipients are disposed, the depositor recipient is only
''' dereferenced, and every case opened through Globals is closed.
''' </summary>
Private Sub DisposeMe()

    If Me.DepositorCheckRecipient IsNot Nothing Then

        Me._DepositorCheckRecipient = Nothing
    End If

    If Me._CheckRecipients IsNot Nothing Then

        For Each cCheck As cCheckRecipient In Me.CheckRecipients
            cCheck.Dispose()
        Next
        Me.CheckRecipients.Clear()
        Me._CheckRecipients = Nothing

    End If

    ' Goes through the CaseBond setter, which does nothing further when the value is Nothing.
    Me.CaseBond = Nothing
    Me._CaseFees = Nothing
    ' Each opened case is closed with False and then the list is emptied, so no case is closed
    ' twice.
    For Each cCase As cCase In Me._globalcases
        Globals.CloseGlobalCase(cCase, False)
    Next
    Me._globalcases.Clear()

End Sub

Private Sub frmReleaseBond_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    Me.DisposeMe()
End Sub

''' <summary>
''' When DisburseBonds is False, CaseBond.BondType must not be Nothing, because its
''' RequirePayFeesOnRelease is read directly.
''' </summary>
Private Sub frmReleaseBond_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    Try
        Me.mbLoading = True

        ''BILLABLE
        If Not Me.DisburseBonds Then
            ' Without billing rights, fees start selected only when the bond type requires paying
            ' fees on release. In that case the user gets the release-without-fees box instead of
            ' select-all. This overrides the visibility set earlier in the CaseBond setter.
            Me._selectFees = Me.CaseBond.BondType.RequirePayFeesOnRelease
            Me.chkReleaseWithoutPayingFees.Visible = Me._selectFees
            Me.chkSelect.Visible = Not Me._selectFees
        Else
            ' With billing rights, every fee starts selected and both the select-all box and the
            ' release-without-fees box are offered.
            Me._selectFees = True
            Me.chkReleaseWithoutPayingFees.Visible = True
            Me.chkSelect.Visible = True
        End If

        ' _selectFees must be decided before this call, because SetupDisplay passes it to the
        ' manager for each fee.
        Me.SetupDisplay()
        Me.mbLoading = False

    Finally
        Me.mbLoading = False
    End Try
End Sub

''' <summary>
''' CaseFees must not be Nothing here, because it is enumerated without a check.
''' </summary>
Private Sub SetupDisplay()

    Me.lblBondInfo.Text = "Bond Number: " + Me.CaseBond.BondNumber
    Me.txtPortion.Visible = False

    ' The available figure excludes money already committed to pending checks. For example, 500.00
    ' available with 100.00 pending displays 400.00.
    Me.SetLabel(Me.lblBondAmountAvailable, CaseBond.BondAmountAvailable - CaseBond.AmountOfPendingChecks)

    ''BILLABLE
    For Each cFee As cCaseFee In Me.CaseFees
        ' Fees go to the manager before the amount is set, because setting the amount computes
        ' allocations and reads the manager's fees.
        Me.DisbursementManager.AddCaseFee(cFee, Me._selectFees)
    Next
    ' This first assignment runs ComputeAmounts, which also loads the grid.
    Me.AmountToDisburse = Me.CaseBond.BondAmountAvailable - Me.CaseBond.AmountOfPendingChecks

    ' The billing layout is wider to fit the extra Fines and Max columns, and its outstanding
    ' column shows only court costs.
    If Me.DisburseBonds Then
        Me.Width = 811
        Me.Height = 456
        Me.fg.Cols(eCol.AmountOutstanding).Caption = "Court Costs"
        Me.fg.Cols(eCol.Fines).Visible = True
        Me.fg.Cols(eCol.Max).Visible = True
    Else
        Me.Width = 659
        Me.Height = 429
        Me.fg.Cols(eCol.AmountOutstanding).Caption = "Outstanding"
        Me.fg.Cols(eCol.Fines).Visible = False
        Me.fg.Cols(eCol.Max).Visible = False

    End If

    ' Lets the resized form repaint before it is shown.
    System.Windows.Forms.Application.DoEvents()
    ''BILLABLE ENDS

End Sub

''' <summary>
''' The payment is built from the stored _amountToDisburse. Every caller passes AmountToDisburse, so
''' both carry the same value.
''' </summary>
Private Sub ComputeAmounts(ByVal pAmount As Decimal)

    ''BILLABLE TO BELOW 
    Me.MasterFinancial.GlobalPayments.Clear()
    ' There is exactly one global payment, for the bond and the amount. For example, releasing a
    ' 150.00 portion creates a single 150.00 bond payment.
    Dim nPayment As New cPayment(Me.CaseBond, _amountToDisburse, -1)
    Me.MasterFinancial.GlobalPayments.AddItem(nPayment)
    ' Bond payments from the previous run are cleared on every case, so that reapplying does not
    ' stack allocations.
    For iCase As Integer = 0 To MasterFinancial.Count - 1
        Me.MasterFinancial.ElementAt(iCase).BondPayments.Clear()
    Next

    ' Distributes the payment across the cases' fees according to each fee's AllocationAmount,
    ' which the selection and max handlers set.
    Me.MasterFinancial.ApplyPayments(Globals, True, False, True)
    ' The manager's fee amounts, checks and depositor refund now come from this run. The grid
    ' rebuild below reads them.
    Me.DisbursementManager.CopyFromMasterFinancial(Me.MasterFinancial)
    Me.ClearFG()
    Me.LoadFG()
    ''BILLABLE - TO ABOVE

End Sub

''' <summary>
''' The box shows only when a positive portion is set and the bond behaves as a surety bond.
''' </summary>
Private Sub SetVisibilityOfReclaimCheckBox()
    If PortionToRelease > 0 AndAlso Me.CaseBond.SuretyBondBehavior Then
        chkReclaimForCounty.Visible = True
    Else
        chkReclaimForCounty.Visible = False
    End If

End Sub

''' <summary>
''' Keeps the label text up to and including the first colon, then appends two spaces and the
''' formatted amount. For example, "Amount Available: 0.00" with 400 becomes "Amount Available:
''' 400.00". If there is no colon, IndexOf returns -1 and only the amount remains.
''' </summary>
Private Sub SetLabel(ByRef pLabel As System.Windows.Forms.Label, ByVal pAmount As Decimal)
    Dim s As String
    Dim index As Integer

    'get the text
    s = pLabel.Text

    'Find the position
    index = s.IndexOf(":")

    'Get the substring for the Label
    s = s.Substring(0, index + 1)

    'Append the Label
    s += "  " + Format(pAmount, "N")

    'Format the Label
    pLabel.Text = s
    pLabel.Refresh()

End Sub


''' <summary>
''' Each line is a monospace label docked to the top of pnlBondUsage. BringToFront makes later
''' labels appear below earlier ones.
''' </summary>
Private Sub AddClaimLabel(ByVal AmountToApply As Decimal)
    Dim s As New System.Windows.Forms.Label
    s.Font = New Font(FontFamily.GenericMonospace.Name, 8, FontStyle.Regular)

    Dim sb As New System.Text.StringBuilder
    Dim temp As String

    'Append the Label
    temp = String.Format("PORTION CLAIMED BY COUNTY", AmountToApply.ToString)

    ' The description is cut or padded to exactly 80 characters, so amounts line up in one column.
    If temp.Length > 80 Then
        temp = temp.Substring(0, 80)
        sb.Append(temp)
    Else
        sb.Append(temp.PadRight(80, " "c))
    End If

    ' PadRight(5) only pads amounts shorter than five characters and never truncates.
    sb.Append(Format(AmountToApply, "N").ToString.PadRight(5, " "c))
    s.Text = sb.ToString
    s.Dock = DockStyle.Top
    Me.pnlBondUsage.Controls.Add(s)
    s.BringToFront()

End Sub

''' <summary>
''' The fee line names the case number, fee code and short description. The outstanding amount
''' appears only when the text fits in 80 characters, because the padded branch rebuilds the text
''' without it.
''' </summary>
Private Sub AddLabel(ByVal pcCaseFee As cCaseFee, ByVal AmountToApply As Decimal)
    Dim s As New System.Windows.Forms.Label
    s.Font = New Font(FontFamily.GenericMonospace.Name, 8, FontStyle.Regular)

    Dim sb As New System.Text.StringBuilder
    Dim temp As String

    'Append the Label
    temp = pcCaseFee.ParentCaseFees.ParentCase.CaseNumber + " FEE-  " + pcCaseFee.Fee.FeeCode + " - " + pcCaseFee.Fee.FeeShortDescription + " (" + Format(pcCaseFee.AmountOutstanding, "N") + ")"

    ' Longer text is truncated, and that truncated text still contains the leading part of the
    ' outstanding amount.
    If temp.Length > 80 Then
        temp = temp.Substring(0, 80)
        sb.Append(temp)
    Else
        sb.Append((pcCaseFee.ParentCaseFees.ParentCase.CaseNumber + " FEE-  " + pcCaseFee.Fee.FeeCode + " - " + pcCaseFee.Fee.FeeShortDescription).PadRight(80, " "c))
    End If

    sb.Append(Format(AmountToApply, "N").ToString.PadRight(5, " "c))
    s.Text = sb.ToString
    s.Dock = DockStyle.Top
    Me.pnlBondUsage.Controls.Add(s)
    s.BringToFront()

End Sub

''' <summary>
''' Writes a check line with the recipient's display name in the same 80-column layout.
''' </summary>
Private Sub AddLabel(ByVal pcCheckRecipient As cCheckRecipient, ByVal AmountToApply As Decimal)
    Dim s As New System.Windows.Forms.Label
    s.Font = New Font(FontFamily.GenericMonospace.Name, 8, FontStyle.Regular)

    Dim sb As New System.Text.StringBuilder
    Dim temp As String

    'Append the Label
    temp = "CHECK-  " + pcCheckRecipient.DisplayName
    If temp.Length > 80 Then
        temp = temp.Substring(0, 80)
        sb.Append(temp)
    Else
        sb.Append(("CHECK-  " + pcCheckRecipient.DisplayName).PadRight(80, " "c))
    End If

    sb.Append(Format(AmountToApply, "N").ToString.PadRight(5, " "c))
    s.Text = sb.ToString
    s.Dock = DockStyle.Top
    Me.pnlBondUsage.Controls.Add(s)
    s.BringToFront()

End Sub

''' <summary>
''' Writes a balance line indented 72 spaces, placing "Balance:" under the description column near
''' the amount column.
''' </summary>
Private Sub AddBalanceLabel(ByVal pAmount As Decimal)

    Dim s As New System.Windows.Forms.Label
    s.Font = New Font(FontFamily.GenericMonospace.Name, 8, FontStyle.Regular)

    Dim sb As New System.Text.StringBuilder

    sb.Append(" "c, 72)
    sb.Append("Balance:  ")
    sb.Append(Format(pAmount, "N").ToString)

    s.Text = sb.ToString
    s.Dock = DockStyle.Top
    Me.pnlBondUsage.Controls.Add(s)
    s.BringToFront()


End Sub

''' <summary>
''' Returns True while the grid is disposed or being disposed. Every grid routine exits early in
''' that case, so no events or rebuilds touch a grid that is being torn down.
''' </summary>
Private Function BugOff() As Boolean

    If Me.fg.IsDisposed OrElse Me.fg.Disposing Then
        Return True
    Else
        Return False
    End If

End Function

''' <summary>
''' Fixed rows are headers, so only indices from Rows.Fixed through Count - 1 are data rows that may
''' be edited.
''' </summary>
Private Function RowIsInRange(ByVal n As Integer) As Boolean

    If Me.fg.Rows.Fixed <= n AndAlso n < Me.fg.Rows.Count Then
        Return True
    Else
        Return False
    End If

End Function

''' <summary>
''' Clears UserData and then drops every non-fixed row, leaving only the header.
''' </summary>
Private Sub ClearFG()

    If Me.BugOff Then Return

    ' Each row's UserData is cleared before the rows are dropped.
    For Each row As C1.Win.C1FlexGrid.Row In Me.fg.Rows
        row.UserData = Nothing
    Next

    Me.fg.Rows.Count = Me.fg.Rows.Fixed
End Sub

''' <summary>
''' Adds rows in a fixed order: fees, manager checks, the county claim and then the depositor
''' refund. The row order has no effect on the amounts.
''' </summary>
Private Sub LoadFG()

    If Me.BugOff Then Return

    Dim row As C1.Win.C1FlexGrid.Row = Nothing

    For iFee As Integer = 0 To Me.DisbursementManager.CaseFees.Count - 1
        Dim iAmount As Decimal = 0D
        Dim iForFees As Decimal = 0D
        ' Fees that have nothing outstanding get no row, so they cannot be selected or capped.
        If Me.DisbursementManager.FeeOutstandingAmounts(iFee) > 0 Then

            row = Me.fg.Rows.Add()

            row(eCol.Select) = Me.DisbursementManager.FeeSelected(iFee)
            row(eCol.DisbursementType) = "FEE"
            row(eCol.Disbursement) = Me.DisbursementManager.CaseFees(iFee).ReleaseBondDescriptionText
            ' With billing rights, the outstanding amount is split into court costs and the rest.
            ' For example, an effective outstanding of 150.00 with 100.00 of court costs shows
            ' 100.00 and 50.00.
            If DisburseBonds Then

                ''BILLABLE GET WHAT WE NEED
                iAmount = Me.DisbursementManager.CaseFees(iFee).FeeAmountOutstandingByDisbursementType(FeeDisbursementTypes.CourtCost, False)
                iForFees = Me.DisbursementManager.CaseFees(iFee).EffectiveAmountOutstanding - iAmount
                row(eCol.AmountOutstanding) = iAmount
                row(eCol.Fines) = iForFees
                row(eCol.Max) = Me.DisbursementManager.FeeMaxUser(iFee)
                ''BILLABLE END

            Else

                row(eCol.AmountOutstanding) = Me.DisbursementManager.FeeOutstandingAmounts(iFee)
            End If
            row(eCol.DisburseAmount) = Me.DisbursementManager.FeeAmounts(iFee)
            row(eCol.CaseFeeID) = Me.DisbursementManager.CaseFees(iFee).CaseFeeID
        End If

    Next

    ' Check rows carry no CaseFeeID and are always marked selected.
    For iCheck As Integer = 0 To Me.DisbursementManager.Checks.Count - 1

        row = Me.fg.Rows.Add()

        row(eCol.Select) = True
        row(eCol.DisbursementType) = "CHECK"
        row(eCol.Disbursement) = Me.DisbursementManager.Checks(iCheck).DisplayName
        row(eCol.AmountOutstanding) = Nothing
        row(eCol.DisburseAmount) = Me.DisbursementManager.CheckAmounts(iCheck)

    Next

    ' The county claim row appears only when the reclaim checkbox has turned on the manager's
    ' claim flag.
    If DisbursementManager.ClaimRemainderForCounty Then
        row = Me.fg.Rows.Add()

        row(eCol.Select) = True
        row(eCol.DisbursementType) = "CLAIM"
        row(eCol.Disbursement) = Globals.Settings.CountyName
        row(eCol.AmountOutstanding) = Nothing
        row(eCol.DisburseAmount) = Me.DisbursementManager.ClaimRemainderAmount

    End If

    ' The depositor refund is shown here whenever it is positive, but it is only added to the
    ' manager's checks when OK is pressed.
    If Me.DisbursementManager.AmountToRefundToDepositor > 0 Then

        row = Me.fg.Rows.Add()

        row(eCol.Select) = True
        row(eCol.DisbursementType) = "CHECK"
        row(eCol.Disbursement) = DepositorCheckRecipient.DisplayName
        row(eCol.AmountOutstanding) = Nothing
        row(eCol.DisburseAmount) = Me.DisbursementManager.AmountToRefundToDepositor

    End If

End Sub

''' <summary>
''' Updates the master financial fee allocation and the manager for the edited row, then recomputes
''' the whole distribution. BeforeEdit cancels edits in every column except Select and Max.
''' </summary>
Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

    If BugOff() Then Return

    If Not RowIsInRange(e.Row) Then Return

    Select Case e.Col
        ' The fee's case is found by CaseFeeID. The allocation becomes the fee's full effective
        ' outstanding when it is checked and 0 when it is cleared.
        Case eCol.Select

            Dim nSelected As Boolean = CBoolFromObj(Me.fg.Rows(e.Row).Item(eCol.Select))
            Dim nCaseFeeID As Integer = CIntFromObj(Me.fg.Rows(e.Row).Item(eCol.CaseFeeID))
            Dim cMaster As cCaseMasterFinancial = Me.MasterFinancial.Where(Function(x) x.Fees.ContainsCaseFeeID(nCaseFeeID)).FirstOrDefault
            If cMaster IsNot Nothing Then

                Dim cMFFee As cFeeThumbnail = cMaster.Fees.Where(Function(x) x.CaseFeeID = nCaseFeeID).FirstOrDefault
                If cMFFee IsNot Nothing Then
                    cMFFee.AllocationAmount = If(nSelected, cMFFee.CaseFee.EffectiveAmountOutstanding, 0)
                End If

            End If

            Me.DisbursementManager.SelectFee(nCaseFeeID, nSelected)
            Me.ComputeAmounts(Me.AmountToDisburse)

        ' This column is not editable through BeforeEdit. Reaching this case only triggers a
        ' recompute.
        Case eCol.DisburseAmount

            Me.ComputeAmounts(Me.AmountToDisburse)

        Case eCol.Max

            ''BILLABLE - BEGIN CHECK
            Dim nCaseFeeID As Integer = CIntFromObj(Me.fg.Rows(e.Row).Item(eCol.CaseFeeID)) 'we have to do this because it messes up on that event
            ' Negative entries are forced to 0 and written back into the cell.
            Dim dValue As Decimal = Math.Max(CDecFromObj(Me.fg.Rows(e.Row).Item(eCol.Max)), 0)

            Me.fg.Rows(e.Row).Item(eCol.Max) = dValue
            Dim cMaster As cCaseMasterFinancial = Me.MasterFinancial.Where(Function(x) x.Fees.ContainsCaseFeeID(nCaseFeeID)).FirstOrDefault
            If cMaster IsNot Nothing Then
                Dim cMFFee As cFeeThumbnail = cMaster.Fees.Where(Function(x) x.CaseFeeID = nCaseFeeID).FirstOrDefault
                If cMFFee IsNot Nothing Then
                    ' The allocation is capped at what is outstanding. For example, a max of
                    ' 200.00 on a fee with 150.00 outstanding allocates 150.00, and a max of -5
                    ' allocates 0.
                    cMFFee.AllocationAmount = Math.Max(Math.Min(dValue, cMFFee.EffectiveAmountOutstanding), 0)
                End If
            End If

            ' The manager receives the cap and the ID as strings.
            Me.DisbursementManager.SetFeeMaxUser(dValue.ToString(), nCaseFeeID.ToString())
            Me.ComputeAmounts(Me.AmountToDisburse)
    ''BILLABLE - SEE ABOVE END CHECK

    End Select


End Sub

''' <summary>
''' Only Select and Max can be edited, and Select has one further restriction below.
''' </summary>
Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

    If BugOff() Then Return

    If Not RowIsInRange(e.Row) Then Return

    Select Case e.Col
        Case eCol.Max
            ''BILLABLE

        Case eCol.Select
            ' Without billing rights, a fee row's checkbox is locked when the bond type requires
            ' paying fees on release and the user has not chosen to release without paying them.
            If String.Compare(StringFromObject(Me.fg.Rows(e.Row).Item(eCol.DisbursementType)).Trim, "FEE", True) = 0 AndAlso Not DisburseBonds AndAlso CaseBond.BondType.RequirePayFeesOnRelease AndAlso Not Me.chkReleaseWithoutPayingFees.Checked Then
                e.Cancel = True
            End If
        Case Else
            ''any other column is not editable
            e.Cancel = True

        End Select


End Sub

''' <summary>
''' Applies one selection to all fees, then recomputes.
''' </summary>
Private Sub chkSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged

    Me.SelectAllFees(Me.chkSelect.Checked)
    Me.ComputeAmounts(Me.AmountToDisburse)


End Sub

''' <summary>
''' Sets allocations to the full effective outstanding or to 0, but only for fees whose IDs are in
''' _CaseFees. Fees that came from cases added through AddCasesToList are not in _CaseFees, so their
''' allocations are left as they are.
''' </summary>
Private Sub SelectAllFees(ByVal selected As Boolean)

    ''BILLABLE - BEGIN CHECK
    Dim nCaseFeeID As Integer
    If selected Then
        For Each cMaster As cCaseMasterFinancial In Me.MasterFinancial
            nCaseFeeID = 0
            For Each cFee As cFeeThumbnail In cMaster.Fees
                nCaseFeeID = cFee.CaseFeeID
                Dim cCaseFee As cCaseFee = Me._CaseFees.Where(Function(x) x.CaseFeeID = nCaseFeeID).FirstOrDefault
                If cCaseFee IsNot Nothing Then
                    cFee.AllocationAmount = cFee.CaseFee.EffectiveAmountOutstanding
                End If
            Next
        Next
    Else
        For Each cMaster As cCaseMasterFinancial In Me.MasterFinancial
            nCaseFeeID = 0
            For Each cFee As cFeeThumbnail In cMaster.Fees
                nCaseFeeID = cFee.CaseFeeID
                Dim cCaseFee As cCaseFee = Me._CaseFees.Where(Function(x) x.CaseFeeID = nCaseFeeID).FirstOrDefault
                If cCaseFee IsNot Nothing Then
                    cFee.AllocationAmount = 0D
                End If
            Next
        Next
    End If
    ' The manager's own selection flags are updated for all of its fees.
    Me.DisbursementManager.SelectAllFees(selected)

    ''BILLABLE - SEE ABOVE END CHECK

End Sub

''' <summary>
''' Checking the box deselects every fee so the whole amount goes to checks, and unchecking it
''' selects them all again. btnOK later demands an override for the checked state.
''' </summary>
Private Sub chkReleaseWithoutPayingFees_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReleaseWithoutPayingFees.CheckedChanged

    Me._selectFees = Not Me.chkReleaseWithoutPayingFees.Checked
    Me.SelectAllFees(Me._selectFees)
    Me.ComputeAmounts(Me.AmountToDisburse)

End Sub

''' <summary>
''' Unchecking clears the portion and resets the amount to the full available amount less pending
''' checks. Checking only shows the text box, and the amount changes once txtPortion validates.
''' </summary>
Private Sub chkReleasePortion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReleasePortion.CheckedChanged
    Me.txtPortion.Visible = Me.chkReleasePortion.Checked
    If Not chkReleasePortion.Checked Then
        txtPortion.Text = ""
        Me.AmountToDisburse = Me.CaseBond.BondAmountAvailable - Me.CaseBond.AmountOfPendingChecks
        Return
    End If

    Me.txtPortion.Focus()
End Sub

''' <summary>
''' The manager flag controls whether LoadFG shows a CLAIM row for the remainder.
''' </summary>
Private Sub chkReclaimForCounty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReclaimForCounty.CheckedChanged

    Me.DisbursementManager.ClaimRemainderForCounty = Me.chkReclaimForCounty.Checked

    ''BILLABLE 
    Me.ComputeAmounts(Me.AmountToDisburse)


End Sub

''' <summary>
''' Accepts either a fixed amount or a percentage marked with "%". A valid nonzero result becomes
''' PortionToRelease, which recomputes the distribution.
''' </summary>
Private Sub txtPortion_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPortion.Validating

    ' The "%" sign is noted and then removed before parsing, so "25%" parses as 25 and is treated
    ' as a percentage.
    Dim dDecimalPercentage As Boolean = Me.txtPortion.Text.Contains("%")
    Me.txtPortion.Text = Me.txtPortion.Text.Replace("%", "")
    ' Empty input leaves the current amount unchanged.
    If Me.txtPortion.Text.Trim.Trim.Length = 0 Then
        Return
    End If
    Dim dAmount As Decimal = 0D
    ' On a failed parse, only focus is moved back to the box. The current amount is not changed.
    If Not Decimal.TryParse(Me.txtPortion.Text, dAmount) Then
        MessageBox.Show("Please enter a valid decimal amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Me.txtPortion.Focus()
        Return
    End If

    If Not dDecimalPercentage Then
        ' A fixed amount may run from 0 up to and including the available amount less pending
        ' checks. For example, with 500.00 available and 100.00 pending, 400.00 is accepted and
        ' 400.01 is rejected.
        If dAmount > CaseBond.BondAmountAvailable - CaseBond.AmountOfPendingChecks OrElse dAmount < 0 Then
            MessageBox.Show("Please enter a value that is greater than zero and less than the bond amount available.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPortion.Focus()
            Return
        End If
    Else
        If dAmount <= 0 OrElse dAmount > 100 Then
            MessageBox.Show("Please enter a percentage that is greater than zero and less than or equal to 100 .", "Invalid Percentage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPortion.Focus()
            Return
        End If
        ' Percentages apply to the available amount less pending checks and are rounded to
        ' cents, e.g. 25% of 500.00 gives 125.00; the text is replaced by that amount, so a
        ' later validation treats it as a fixed amount.
        dAmount = Math.Round(dAmount / 100 * (CaseBond.BondAmountAvailable - CaseBond.AmountOfPendingChecks), 2)
        Me.txtPortion.Text = dAmount.ToString()
    End If

    ' A zero amount passes validation but changes nothing.
    If dAmount <> 0 Then
        Me.PortionToRelease = dAmount
        Me.SetVisibilityOfReclaimCheckBox()
    End If


End Sub

''' <summary>
''' Releasing without paying fees requires an approved override first. After that, the depositor's
''' refund check is added and the dialog closes.
''' </summary>
Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    If Me.chkReleaseWithoutPayingFees.Checked Then

        Using cForm As New frmOverride(CaseBond.ToBaseItem(), "Refund Without Paying Fees")
            ' When the override is declined, the checkbox is cleared, which fires its
            ' CheckedChanged handler to reselect all fees and recompute. The method returns
            ' without setting DialogResult, so the form stays open.
            If cForm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Me.CheckRecipients.Clear()
                Me.chkReleaseWithoutPayingFees.Checked = False
                Return
            End If
        End Using

    End If

    ' The depositor check receives the current refund amount. It is added once, and only when that
    ' amount is positive.
    If Me.DepositorCheckRecipient IsNot Nothing AndAlso Not Me.DisbursementManager.Checks.Contains(Me.DepositorCheckRecipient) Then
        Me.DepositorCheckRecipient.Amount = Me.DisbursementManager.AmountToRefundToDepositor
        If Me.DepositorCheckRecipient.Amount > 0 Then
            Me.DisbursementManager.Checks.Add(DepositorCheckRecipient)
        End If
    End If

    ' Setting DialogResult closes a modal dialog and hands control back to the caller, who reads
    ' the manager's checks.
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
End Sub

Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

End Sub

''' <summary>
''' Moves part of the depositor refund onto a check for another party. The amount must be greater
''' than 0 and no more than the current refund.
''' </summary>
Private Sub btnSplitCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitCheck.Click

    Dim nAmount As Decimal = 0D
    Dim sBuilder As New System.Text.StringBuilder
    Dim nResponse As Boolean = False
    Dim bGoodAmount As Boolean = True
    Dim cResponse As cParty = Nothing

    If Me.AmountToRefundToDepositor > 0 Then

        ' bGoodAmount means "keep asking". It becomes False when a valid amount is entered
        ' (nResponse = True) or when the user declines to retry.
        Do While bGoodAmount

            sBuilder.Length = 0
            sBuilder.Append("Please input the amount of the check." + ControlChars.Lf)
            sBuilder.Append("(must be greater than 0 and less than or equal to " + Format(Me.AmountToRefundToDepositor, "N").ToString + ")")

            ' InputBox returns an empty string on cancel. That fails TryParse, so cancelling leads
            ' to the retry question.
            Dim sResponse As String = InputBox(sBuilder.ToString, "Check Amount", "0")

            'If we can not turn the response into a decimal then get a new response

            If Not Decimal.TryParse(sResponse, nAmount) Then
                sBuilder.Length = 0
                sBuilder.Append(sResponse + " is not a valid money amount." + ControlChars.Lf)
                sBuilder.Append("Would you like to try again?")
                If MessageBox.Show(sBuilder.ToString, "Invalid Bond Amount", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    bGoodAmount = True
                Else
                    bGoodAmount = False
                End If
            Else

                ' The builder is reset before the out-of-range message is written.
                sBuilder.Length = 0

                'If the response is less than .01 or larger that the amount then get a new response
                If nAmount <= 0 OrElse nAmount > Me.AmountToRefundToDepositor Then
                    If nAmount <= 0 Then
                        sBuilder.Append("That check amount is  not greater than 0." + ControlChars.Lf)
                    ElseIf nAmount > Me.AmountToRefundToDepositor Then
                        sBuilder.Append("That check amount is greater than " + Format(Me.AmountToRefundToDepositor, "N") + ControlChars.Lf)
                    End If
                    sBuilder.Append("Would you like to try again ?")

                    If MessageBox.Show(sBuilder.ToString, "Invalid Check Amount", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        bGoodAmount = True
                    Else
                        bGoodAmount = False
                    End If
                Else

                    'We are done with this one
                    bGoodAmount = False
                    ' Only this branch lets the party search run.
                    nResponse = True

                End If


            End If

        Loop


        'If they want another check, then get the party
        If nResponse Then
            ' The chosen party is matched by PartyID against the existing recipients in
            ' CheckRecipients before a new check is created.
            Using cForm As New frmSearchParty()
                cForm.Text = "Please choose the party that will receive this check."
                If cForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    cResponse = cForm.Party
                    Dim bNewCheck As Boolean = True

                    For Each cCheckRecipient As cCheckRecipient In Me.CheckRecipients
                        If cCheckRecipient.Party IsNot Nothing Then
                            If cCheckRecipient.Party.PartyID = cResponse.PartyID Then
                                Me.DisbursementManager.SplitDepositorAmount(nAmount, cCheckRecipient)
                                bNewCheck = False
                            End If
                        Else
                            ' A recipient with no party also stops a new check from being created.
                            bNewCheck = False
                        End If
                    Next

                    ' A new recipient is registered with the manager at 0 and then receives its
                    ' share through SplitDepositorAmount.
                    If bNewCheck Then
                        Dim n As New cCheckRecipient(cResponse, nAmount)
                        Me.DisbursementManager.AddCheckRecipient(n, 0)
                        Me.DisbursementManager.SplitDepositorAmount(nAmount, n)
                    End If
                    ' The grid is redrawn straight from the manager without running
                    ' ComputeAmounts.
                    Me.ClearFG()
                    Me.LoadFG()

                End If
            End Using
        End If
    Else
        MessageBox.Show("There is no money left to split.")
    End If

End Sub

''' <summary>
''' Opens case search in list mode with multiple selection. ShowCases sends the chosen case IDs to
''' AddCasesToList while the dialog is open.
''' </summary>
Private Sub btnAddCases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCases.Click
    Using frmFind = New frmSearchCase(Nothing)
        AddHandler frmFind.ShowCases, AddressOf AddCasesToList
        ' When the bond's case has a first defendant, the search starts automatically on that
        ' party's ID and keeps the list open even when only one case matches.
        If CaseBond IsNot Nothing AndAlso CaseBond.ParentCase IsNot Nothing AndAlso CaseBond.ParentCase.FirstDefendant IsNot Nothing Then
            frmFind.AutoSearch = True
            frmFind.AutoSearchType = frmSearchCase.CaseSearchType.Party
            frmFind.PartyPIN = Me.CaseBond.ParentCase.FirstDefendant.PartyID
            frmFind.ReturnOnOne = False
        End If

        frmFind.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
        frmFind.ListMode = True

        frmFind.ShowDialog()
        ' The handler is detached after the dialog closes, so a reused search form would not keep
        ' calling into this form.
        RemoveHandler frmFind.ShowCases, AddressOf AddCasesToList
    End Using
End Sub

''' <summary>
''' Each chosen case is opened through Globals. A case already held by this form is closed again at
''' once, so every case held in _globalcases is open exactly once.
''' </summary>
Private Sub AddCasesToList(ByVal sender As Object, ByVal e As CaseSearchEventArgs)

    Dim cCase As cCase
    For Each nPIN As Integer In e.CaseIDs

        cCase = Globals.OpenGlobalCase(nPIN)
        If cCase IsNot Nothing Then

            ' New cases have their fees added to the manager using the current selection state,
            ' and the case is added to the master financial.
            If Not Me._globalcases.Contains(cCase) Then
                Me._globalcases.Add(cCase)
                Me.DisbursementManager.AddCaseFee(cCase, Me._selectFees)
                Me.MasterFinancial.AddCase(cCase)
                ' Master financial fees that the manager does not track get a zero allocation, so
                ' they receive no part of the bond.
                For Each fee In Me.MasterFinancial(cCase.CaseID).Fees
                    Dim cCF As cCaseFee = Nothing
                    cCF = Me.DisbursementManager.CaseFees.Where(Function(x) x.CaseFeeID = fee.CaseFeeID).FirstOrDefault
                    If cCF Is Nothing Then
                        fee.AllocationAmount = 0
                    End If
                Next
                ' The distribution is recomputed after each added case, so several selected cases
                ' trigger several recomputes.
                Me.ComputeAmounts(Me.AmountToDisburse)
            Else
                ' The duplicate open is released here, so it does not stay open beside the copy
                ' already held.
                Globals.CloseGlobalCase(cCase, False)
            End If
        End If

    Next

End Sub


End Class
