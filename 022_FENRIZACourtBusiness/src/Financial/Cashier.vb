' The cashier's working figures for one receipt: each case on it (and the non-case entry,
' CaseID -1) with the fees it can pay, the payments tendered, and how those payments spread
' over the cases and their fees (what is applied, the change, overage and refund).
Namespace FENRIZA.Court.Business

    ''' <summary>What the cashier screen is doing with its receipt.</summary>
    Public Enum ReceiptMode
        None
        ' Open Existing sets Mode = 1: a posted receipt is viewed (New, Print and Edit enabled).
        PostedUnsavedChangesToViewing
        Pending
        Norm
        Hosp
        [Case]
        CaseNumber
        Cashier
        NonCase
        Payment
        PostingPayment
        NewTransaction
        NewTransactionFromRavOrGav
        InitialReceipt
        OpenTransaction
        Saved
        Closed
        ViewReceipt
        ViewBondReceipt
        ViewTransaction
        Viewing
        ReadOnlyNoChanges
        ChangeReceipt
        ModifyClosedTransaction
        Refund
        RefundForOverage
        Reversal
        ReverseNPost
        NPost
        Credit
        Debit
        AddToCase
        AddBondToCase
        AddToCaseComplete
        AppendCases
        BatchCashier
        FileReceipt
        FromPaymentPlan
        FromEarlyPaidInFull
        FullCitation
        Group
        Import
        ImportMode
        ImportPosted
        ImportSaved
        ImportTextFile
        MasterDisbursement
        NonCashBail
        Trust
        TransactionReceiptScanning
        TransactionReceiptScanningModify
        PostedUnsavedChangesToNew
        PresavedUnsavedChangesToNew
        PresavedUnsavedChangesToViewing
        PromptSavedUnsavedChangesToViewing
        Close
        DocImport
        ' A receipt that New starts is a new transaction (posting and the toolbar treat it so), and its
        ' post makes it a receipt viewed, so New and Open Existing no longer ask of it.
        Init = NewTransaction
        NewReceipt = NewTransaction
        ' Edit on a posted receipt reverses it and takes it up again to be posted anew (New and Open Existing wait for that post).
        OtherPayor = PostedUnsavedChangesToNew
        ' An imported payment file starts the receipt: its cases are listed with the file's lines and amounts.
        PaymentFile = InitialReceipt
    End Enum

    ''' <summary>The special use codes of court type fees that the cashier looks for.</summary>
    Public NotInheritable Class SpecialUseCodes
        Public Const AppliedOverageFee As String = "OVERAGE"
        Public Const AppliedRefundFee As String = "REFUND"
        Public Const NSFFee As String = "NSF"
    End Class

    ''' <summary>
    ''' One fee line of a receipt: a case fee, or a non-case fee (a fee of the global list with a
    ''' quantity). AmountApplied is what the receipt's payments pay on it.
    ''' </summary>
    Public Class cFeeThumbnail

        Public Event AmountAplliedToFee(ByVal pcFeeThumb As cFeeThumbnail, ByVal e As EventArgs)
        Public Event RemoveMe(ByVal pbSilent As Boolean)
        Public Event UpdateControl()
        Public Event Refactor()

        Private Shared _NextNonCaseKey As Integer
        Private _Fixed As Decimal = -1D
        Private _AmountApplied As Decimal

        ''' <summary>A non-case fee: pAmount is its total, or (below 0) its base amount times the quantity.</summary>
        Public Sub New(ByVal pFee As cFee, ByVal pAmount As Decimal, ByVal pAllowMultiple As Boolean)
            Fee = pFee
            _Fixed = pAmount
            AllowMultiple = pAllowMultiple OrElse (pFee IsNot Nothing AndAlso pFee.AllowMultiple)
            If pFee IsNot Nothing Then
                ' A fee being added to the receipt brings its temps: the base amount and quantity taken.
                FeeBaseAmount = If(pFee.TempFeeBaseAmount <> 0, pFee.TempFeeBaseAmount, pFee.FeeBaseAmount)
                Quantity = Math.Max(1, pFee.TempQuantity)
                AllowFeeBaseOverride = pFee.AllowFeeBaseOverride
            End If
            _NextNonCaseKey -= 1
            CaseFeeID = _NextNonCaseKey
            CaseID = -1
        End Sub

        Public Sub New(ByVal pCaseFee As cCaseFee)
            CaseFee = pCaseFee
            CaseFeeID = pCaseFee.CaseFeeID
            CaseID = pCaseFee.CaseID
            FeeBaseAmount = pCaseFee.TotalFee
            PaymentPlanID = pCaseFee.PaymentPlanID
            InterestAccrued = pCaseFee.InterestAccrued
            InterestPaid = pCaseFee.InterestPaid
            Fee = pCaseFee.Fee
        End Sub

        Public ReadOnly Property Fee As cFee
        Public ReadOnly Property CaseFee As cCaseFee
        Public Property CaseFeeID As Integer
        Public Property CaseID As Integer
        Public Property Quantity As Integer = 1
        Public Property FeeBaseAmount As Decimal
        Public Property AllowMultiple As Boolean
        Public Property AllowAllocation As Boolean = True
        Public Property AllowFeeBaseOverride As Boolean
        Public Property DisableControl As Boolean
        Public Property IsRefundOverage As Boolean
        Public Property PaymentPlanID As Integer
        Public Property EscrowAccountID As Integer
        Public Property TransactionDetailID As Integer
        Public Property VoidDate As Date
        Public Property RestitutionDetail As cRestitutionDetail
        Public Property RelatedParentObjectID As Integer
        Public Property RelatedParentObjectCaseID As Integer
        Public Property EditTransactionDate As Date
        Public Property EditTransactionPartyID As Integer
        Public Property InterestAccrued As Decimal
        Public Property InterestPaid As Decimal
        ''' <summary>Set by ApplyPayments when the fee could not take what was allocated to it.</summary>
        Public Property Conundrum As String = ""
        ''' <summary>What the cashier allocates to the fee by hand; below 0 when the payments spread by themselves.</summary>
        Public Property AllocationAmount As Decimal = -1D

        Public ReadOnly Property FeeID As Integer
            Get
                Return If(Fee Is Nothing, If(CaseFee Is Nothing, 0, CaseFee.FeeID), Fee.FeeID)
            End Get
        End Property

        Public ReadOnly Property FeeCode As String
            Get
                Return If(Fee Is Nothing, "", Fee.FeeCode)
            End Get
        End Property

        Public ReadOnly Property FeeDescription As String
            Get
                Return If(Fee Is Nothing, "TOTAL", Fee.FeeDescription)
            End Get
        End Property

        Public ReadOnly Property EffectiveTotalFee As Decimal
            Get
                If CaseFee IsNot Nothing Then Return CaseFee.TotalFee
                Return If(_Fixed >= 0, _Fixed, FeeBaseAmount * Quantity)
            End Get
        End Property

        Public ReadOnly Property EffectivePreviousPaid As Decimal
            Get
                Return If(CaseFee Is Nothing, 0D, CaseFee.AmountPaid)
            End Get
        End Property

        ''' <summary>The related fees (by case fee ID) that the cashier waives with this one.</summary>
        Public ReadOnly Property WaivedFees As New List(Of Integer)

        ''' <summary>WaivedFees as the transaction detail keeps them: "1,2,3".</summary>
        Public ReadOnly Property WaivedFeesString As String
            Get
                Return String.Join(",", WaivedFees)
            End Get
        End Property

        Public ReadOnly Property AmountOutstanding As Decimal
            Get
                Return If(CaseFee Is Nothing, EffectiveTotalFee, CaseFee.AmountOutstanding)
            End Get
        End Property

        ''' <summary>What is outstanding with the interest that is not paid yet.</summary>
        Public ReadOnly Property EffectiveAmountOutstanding As Decimal
            Get
                Return AmountOutstanding + InterestAccrued - InterestPaid
            End Get
        End Property

        Public Property AmountApplied As Decimal
            Get
                Return _AmountApplied
            End Get
            Set(ByVal value As Decimal)
                If value = _AmountApplied Then Exit Property
                _AmountApplied = value
                RaiseEvent AmountAplliedToFee(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property Balance As Decimal
            Get
                Return EffectiveAmountOutstanding - AmountApplied
            End Get
        End Property

        ''' <summary>Sets the quantity (at least 1); True when it changed. pSilent skips the Refactor event.</summary>
        Public Function ChangeQuantity(ByVal pQuantity As Integer, Optional ByVal pGlobals As cGlobal = Nothing, Optional ByVal pSilent As Boolean = False) As Boolean
            If Math.Max(1, pQuantity) = Quantity Then Return False
            Quantity = Math.Max(1, pQuantity)
            If Not pSilent Then RaiseTheRefactorEvent()
            Return True
        End Function

        ''' <summary>Sets the base amount; True when it changed. pSilent skips the Refactor event.</summary>
        Public Function ChangeFeeBaseAmount(ByVal pAmount As Decimal, Optional ByVal pGlobals As cGlobal = Nothing, Optional ByVal pSilent As Boolean = False) As Boolean
            If pAmount = FeeBaseAmount Then Return False
            FeeBaseAmount = pAmount
            If Not pSilent Then RaiseTheRefactorEvent()
            Return True
        End Function

        Public Sub RaiseTheRefactorEvent()
            RaiseEvent Refactor()
        End Sub

        Public Sub UpdateContol()
            RaiseEvent UpdateControl()
        End Sub

        Friend Sub Remove(ByVal pSilent As Boolean)
            RaiseEvent RemoveMe(pSilent)
        End Sub

    End Class

    Public Class cFeeThumbnails
        Inherits List(Of cFeeThumbnail)

        Public Function AddItem(ByVal pFee As cFeeThumbnail) As cFeeThumbnail
            Add(pFee)
            Return pFee
        End Function

        Public Function TotalAmountOustanding() As Decimal
            Return Me.Sum(Function(f) f.EffectiveAmountOutstanding)
        End Function

        Public Function ContainsCaseFeeID(ByVal pCaseFeeID As Integer) As Boolean
            Return Me.Any(Function(f) f.CaseFeeID = pCaseFeeID)
        End Function

        Public Function ItemByIndex(ByVal pIndex As Integer) As cFeeThumbnail
            Return Me(pIndex)
        End Function

        ''' <summary>Takes out the fee of that case fee ID.</summary>
        Public Overloads Sub Remove(ByVal pCaseFeeID As Integer)
            RemoveAll(Function(f) f.CaseFeeID = pCaseFeeID)
        End Sub

        Public Sub Dispose()
            Clear()
        End Sub

    End Class

    ''' <summary>
    ''' One case of a receipt: its assessed fees (those paid in full too), how much the receipt may pay on it
    ''' (MaxAmountCanPayOnCase) and what it does pay (TotalPaidOnCase).
    ''' </summary>
    Public Class cCaseMasterFinancial

        Public Event Update()
        Public Event UpdateCaseItems()
        Friend Event FeeRemoved(ByVal pFee As cFeeThumbnail)

        Private _Max As Decimal
        Private ReadOnly _PaymentPlan As cPaymentPlan

        Public Sub New(ByVal pCase As cCase, ByVal pPaymentPlan As cPaymentPlan, ByVal pUseBonds As Boolean)
            [Case] = pCase
            _PaymentPlan = pPaymentPlan
            CaseID = pCase.CaseID
            UseBonds = pUseBonds
            If CaseID > 0 Then
                For Each lCaseFee As cCaseFee In pCase.CaseFees
                    If Not lCaseFee.Assessed Then Continue For
                    If pPaymentPlan IsNot Nothing AndAlso lCaseFee.PaymentPlanID <> pPaymentPlan.PaymentPlanID Then Continue For
                    Fees.Add(New cFeeThumbnail(lCaseFee))
                Next
            End If
            _Max = Fees.TotalAmountOustanding
            ' On a payment plan the receipt pays the case's share of the installments due (what the cashier offers as the payment).
            If pPaymentPlan IsNot Nothing AndAlso CaseID > 0 Then _Max = Math.Min(_Max, pPaymentPlan.AmountToPay(CaseID, 0D, Nothing))
        End Sub

        Public ReadOnly Property [Case] As cCase
        Public Property CaseID As Integer
        Public ReadOnly Property Fees As New cFeeThumbnails
        Public Property LineNumber As Integer
        Public Property NonCase As Decimal
        Public Property UseBonds As Boolean
        Public Property BondAmountAvailable As Decimal
        Public Property ImportPartialPaymentFeeAdded As Boolean
        ''' <summary>What the receipt applies to the interest of the case's fees, by CaseFeeID.</summary>
        Public Property AmountAppliedToInterestFees As New SortedList(Of Integer, Decimal)
        Public Property NeedsToShowInterestFields As Boolean
        Public Property ReduceFine As Boolean
        Public Property ReduceFineVisible As Boolean
        Public Property TrafficSchool As Boolean
        Public Property TrafficSchoolVisible As Boolean
        Public Property JudgeOrderedSchool As Boolean
        Public Property Extension As Boolean
        Public Property PartialPayment As Boolean
        Public Property Dismiss As Boolean
        Public Property DismissVisible As Boolean
        Public Property SentToCollectionDate As Date
        Public Property CollectionAmount As Decimal
        ''' <summary>Set once the cashier (not the fees) has set what may be paid on the case.</summary>
        Public Property MaxSet As Boolean

        Public ReadOnly Property CaseNumber As String
            Get
                Return If([Case] Is Nothing, "", [Case].CaseNumber)
            End Get
        End Property

        Public ReadOnly Property CourtTypeID As Integer
            Get
                Return If([Case] Is Nothing, 0, [Case].CourtTypeID)
            End Get
        End Property

        Public Property MaxAmountCanPayOnCase As Decimal
            Get
                Return _Max
            End Get
            Set(ByVal value As Decimal)
                _Max = value
                RaiseEvent Update()
            End Set
        End Property

        ''' <summary>The cashier sets what may be paid on the case.</summary>
        Public Sub MaxAmountCanPayOnCaseFromUser(ByVal pAmount As Decimal)
            MaxSet = True
            MaxAmountCanPayOnCase = pAmount
        End Sub

        ''' <summary>What may be paid on the case, set without raising Update.</summary>
        Public Property MaxAmountCanPayOnCaseSilent As Decimal
            Get
                Return _Max
            End Get
            Set(ByVal value As Decimal)
                _Max = value
            End Set
        End Property

        Public Function ContainsFee(ByVal pFeeID As Integer) As Boolean
            Return Fees.Any(Function(f) f.FeeID = pFeeID)
        End Function

        Public Sub RemoveNonCaseFee(ByVal pFee As cFeeThumbnail)
            If Not Fees.Remove(pFee) Then Exit Sub
            _Max = Fees.TotalAmountOustanding
            RaiseEvent FeeRemoved(pFee)
        End Sub

        Public Function TotalFees() As Decimal
            Return Fees.Sum(Function(f) f.EffectiveTotalFee)
        End Function

        Public Function TotalPreviousPaid() As Decimal
            Return Fees.Sum(Function(f) f.EffectivePreviousPaid)
        End Function

        Public Function TotalOutstanding(Optional ByVal pGlobals As cGlobal = Nothing) As Decimal
            Return Fees.TotalAmountOustanding
        End Function

        Public Function TotalInterestDue() As Decimal
            Return Fees.Sum(Function(f) f.InterestAccrued - f.InterestPaid)
        End Function

        Public Function TotalPaidOnCase() As Decimal
            Return Fees.Sum(Function(f) f.AmountApplied)
        End Function

        Public Function TotalAllocate() As Decimal
            Return Fees.Where(Function(f) f.AllocationAmount >= 0).Sum(Function(f) f.AllocationAmount)
        End Function

        Public Function TotalBalance(Optional ByVal pGlobals As cGlobal = Nothing) As Decimal
            Return TotalOutstanding() - TotalPaidOnCase()
        End Function

        ''' <summary>
        ''' Pays up to pAmount (never more than MaxAmountCanPayOnCase) on the fees: first the fees
        ''' the cashier allocated by hand, up to their allocation, then the others in their order,
        ''' each up to what it has outstanding. Returns what was applied.
        ''' </summary>
        Public Function ApplyAmount(ByVal pAmount As Decimal) As Decimal
            Dim lLeft As Decimal = Math.Max(0D, Math.Min(pAmount, _Max))
            Dim lStart As Decimal = lLeft
            For Each lFee As cFeeThumbnail In Fees
                lFee.Conundrum = ""
                lFee.AmountApplied = 0D
            Next
            For Each lFee As cFeeThumbnail In Fees.Where(Function(f) f.AllocationAmount >= 0)
                Dim lPart As Decimal = Math.Min(Math.Min(lFee.AllocationAmount, lFee.EffectiveAmountOutstanding), lLeft)
                If lPart < lFee.AllocationAmount Then lFee.Conundrum = String.Format("{0} {1}: {2:N2} of the {3:N2} allocated can be applied.", CaseNumber, lFee.FeeCode, lPart, lFee.AllocationAmount).Trim
                lFee.AmountApplied = lPart
                lLeft -= lPart
            Next
            For Each lFee As cFeeThumbnail In Fees.Where(Function(f) f.AllocationAmount < 0 AndAlso f.AllowAllocation)
                Dim lPart As Decimal = Math.Min(Math.Max(0D, lFee.EffectiveAmountOutstanding), lLeft)
                lFee.AmountApplied = lPart
                lLeft -= lPart
            Next
            Return lStart - lLeft
        End Function

        Public ReadOnly Property DefendantName As String
            Get
                Return If([Case] Is Nothing OrElse CaseID <= 0, "", [Case].FirstDefendantName)
            End Get
        End Property

        ''' <summary>The bond payments that pay on the case.</summary>
        Public ReadOnly Property BondPayments As New List(Of cPayment)

        Public Function TotalApplied() As Decimal
            Return TotalPaidOnCase()
        End Function

        ''' <summary>
        ''' Whether the fees hold the bond's payment fee: the fee whose code is the code of the
        ''' bond's type.
        ''' </summary>
        Public Function ContainsBondPaymentFee(ByVal pGlobals As cGlobal, ByVal pCaseBond As cCaseBond) As Boolean
            Dim lType As cBondType = If(pCaseBond Is Nothing, Nothing, pGlobals.BondTypes.GetByID(pCaseBond.BondTypeID))
            If lType Is Nothing OrElse String.IsNullOrEmpty(lType.BondTypeCode) Then Return False
            Return Fees.Any(Function(f) String.Equals(f.FeeCode, lType.BondTypeCode, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Whether the receipt pays only restitution on the case (the cashier-restitution-alone setting).</summary>
        Public Function CashierRestituionAloneInAffect(Optional ByVal pGlobals As cGlobal = Nothing) As Boolean
            Return Fees.Count > 0 AndAlso Fees.All(Function(f) f.CaseFee IsNot Nothing AndAlso f.CaseFee.RestitutionID > 0)
        End Function

        ''' <summary>Tells the receipt's screens to show the case's amounts again (the case and pUpdateItems as the receipt passes them).</summary>
        Public Sub Refresh(Optional ByVal pCase As cCase = Nothing, Optional ByVal pUpdateItems As Boolean = True)
            ' A fee assessed on the case since (Add Fee To All Cases) comes onto the receipt too.
            If pCase IsNot Nothing AndAlso CaseID > 0 Then
                For Each lCaseFee As cCaseFee In pCase.CaseFees.Where(Function(f) f.Assessed AndAlso (_PaymentPlan Is Nothing OrElse f.PaymentPlanID = _PaymentPlan.PaymentPlanID) AndAlso Not Fees.Any(Function(t) t.CaseFee Is f OrElse (f.CaseFeeID > 0 AndAlso t.CaseFeeID = f.CaseFeeID))).ToList
                    Fees.Add(New cFeeThumbnail(lCaseFee))
                    If Not MaxSet AndAlso _PaymentPlan Is Nothing Then _Max = Fees.TotalAmountOustanding
                Next
            End If
            RaiseEvent Update()
            If pUpdateItems Then RaiseEvent UpdateCaseItems()
        End Sub

        Public Sub UpdateControl()
            RaiseEvent Update()
        End Sub

    End Class

    ''' <summary>
    ''' The receipt's cases (by CaseID; -1 holds the non-case fees) and payments. ApplyPayments
    ''' spreads what was tendered over the non-case fees first and then the cases in the order
    ''' they were added; what is left over is change (up to the cash tendered) and overage, or a
    ''' refund when the cashier applies them so.
    ''' </summary>
    Public Class cMasterFinancial
        Inherits ObjectModel.Collection(Of cCaseMasterFinancial)
        Implements IDisposable

        Public Event Refactor()
        Public Event Update()
        Public Event NonCaseFeeRemoved(ByVal pcFeeThumb As cFeeThumbnail, ByVal e As EventArgs)
        Public Event UpdateMessage(ByVal pMessage As String)
        Public Event UpdateProgress(ByVal pAmount As Integer)
        Public Event RestartProgress(ByVal pMessage As String, ByVal pMaxValue As Integer, ByVal pMinValue As Integer)

        Private ReadOnly _Globals As cGlobal
        Private _Applied, _Tendered, _Change, _Overage, _Refund As Decimal

        Public Sub New(ByVal pGlobals As cGlobal)
            _Globals = pGlobals
            GlobalPayments = New cPayments(pGlobals, 0)
        End Sub

        Public Property GlobalPayments As cPayments
        Public Property PaymentPlan As cPaymentPlan
        Public Property OBOCasePartyID As Integer
        Public Property Mode As ReceiptMode
        Public Property UseBonds As Boolean
        Public Property FromBondRelease As Boolean
        Public Property IsReadOnly As Boolean
        Public Property ApplyOverageAsRefund As Boolean
        Public Property ApplyChangeAsRefund As Boolean
        Private _Problems As String = ""

        ''' <summary>Which cases were not paid what may be paid on them, after ApplyPayments.</summary>
        Public Function ProblemMessage(Optional ByVal pGlobals As cGlobal = Nothing) As String
            Return _Problems
        End Function

        ''' <summary>The entry of a case (by CaseID, not position); Nothing when the case is not on the receipt.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pCaseID As Integer) As cCaseMasterFinancial
            Get
                Return Items.FirstOrDefault(Function(c) c.CaseID = pCaseID)
            End Get
        End Property

        Public Function ContainsKey(ByVal pCaseID As Integer) As Boolean
            Return Items.Any(Function(c) c.CaseID = pCaseID)
        End Function

        Public Overloads Function Contains(ByVal pCaseID As Integer) As Boolean
            Return ContainsKey(pCaseID)
        End Function

        Public Function AddCase(ByVal pCase As cCase) As cCaseMasterFinancial
            If ContainsKey(pCase.CaseID) Then Return Item(pCase.CaseID)
            Return AddItem(New cCaseMasterFinancial(pCase, PaymentPlan, UseBonds))
        End Function

        Public Function AddItem(ByVal pItem As cCaseMasterFinancial) As cCaseMasterFinancial
            If ContainsKey(pItem.CaseID) Then RemoveCase(pItem.CaseID)
            If pItem.CaseID = -1 Then Insert(0, pItem) Else Add(pItem)
            AddHandler pItem.FeeRemoved, AddressOf OnFeeRemoved
            Return pItem
        End Function

        Public Sub RemoveCase(ByVal pCaseID As Integer)
            Dim lItem As cCaseMasterFinancial = Item(pCaseID)
            If lItem Is Nothing Then Exit Sub
            RemoveHandler lItem.FeeRemoved, AddressOf OnFeeRemoved
            Remove(lItem)
        End Sub

        Private Sub OnFeeRemoved(ByVal pFee As cFeeThumbnail)
            RaiseEvent NonCaseFeeRemoved(pFee, EventArgs.Empty)
        End Sub

        ''' <summary>Takes the cases off the receipt but the non-case entry.</summary>
        Public Sub CloseCases()
            For Each lItem As cCaseMasterFinancial In Items.Where(Function(c) c.CaseID <> -1).ToList
                RemoveCase(lItem.CaseID)
            Next
        End Sub

        Public Sub AddPayment(ByVal pPayment As cPayment, Optional ByVal pGlobals As cGlobal = Nothing)
            GlobalPayments.Add(pPayment)
            ApplyPayments(If(pGlobals, _Globals), True)
        End Sub

        ''' <summary>A payment that applies to the receipt's fees (not a voided one, nor one set not to apply).</summary>
        Private Shared Function Applies(ByVal pPayment As cPayment) As Boolean
            Return pPayment.VoidDate = Date.MinValue AndAlso Not pPayment.DoNotApply
        End Function

        ''' <summary>
        ''' Spreads the payments over the non-case fees and the cases, and works out the change,
        ''' overage and refund; raises Update when pRaiseEvents.
        ''' </summary>
        Public Sub ApplyPayments(ByVal pGlobals As cGlobal, ByVal pRaiseEvents As Boolean, Optional ByVal pSilent As Boolean = False, Optional ByVal pFromImport As Boolean = False)
            _Tendered = GlobalPayments.Where(AddressOf Applies).Sum(Function(p) p.PaymentAmount)
            Dim lLeft As Decimal = _Tendered
            Dim lProblems As New Text.StringBuilder
            For Each lItem As cCaseMasterFinancial In Items
                lLeft -= lItem.ApplyAmount(lLeft)
                If lItem.CaseID > 0 AndAlso lItem.TotalPaidOnCase < lItem.MaxAmountCanPayOnCase AndAlso _Tendered > 0 Then
                    lProblems.AppendLine(String.Format("Case {0}: {1:N2} of {2:N2} applied.", lItem.CaseNumber, lItem.TotalPaidOnCase, lItem.MaxAmountCanPayOnCase))
                End If
            Next
            _Applied = _Tendered - lLeft
            _Problems = lProblems.ToString
            Dim lCash As Decimal = GlobalPayments.Where(Function(p) Applies(p) AndAlso String.Equals(p.PaymentCategory, "CASH", StringComparison.OrdinalIgnoreCase)).Sum(Function(p) p.PaymentAmount)
            _Change = Math.Min(lLeft, lCash)
            _Overage = lLeft - _Change
            _Refund = 0D
            If ApplyChangeAsRefund Then _Refund += _Change : _Change = 0D
            If ApplyOverageAsRefund Then _Refund += _Overage : _Overage = 0D
            ' The change is given from the last cash payment, overage and refund go with the last payment.
            Dim lLast As cPayment = GlobalPayments.LastOrDefault(AddressOf Applies)
            Dim lLastCash As cPayment = GlobalPayments.LastOrDefault(Function(p) Applies(p) AndAlso String.Equals(p.PaymentCategory, "CASH", StringComparison.OrdinalIgnoreCase))
            For Each lPayment As cPayment In GlobalPayments
                lPayment.Change = If(lPayment Is lLastCash, _Change, 0D).ToString("0.00")
                lPayment.Overage = If(lPayment Is lLast, _Overage, 0D).ToString("0.00")
                lPayment.Refund = If(lPayment Is lLast, _Refund, 0D).ToString("0.00")
            Next
            If pRaiseEvents Then RaiseEvent Update()
        End Sub

        ''' <summary>What the receipt's cases may be paid in all (the requirement setting does not narrow it here).</summary>
        Public Function AmountToPay(Optional ByVal pRequirement As Object = Nothing, Optional ByVal pGlobals As cGlobal = Nothing) As Decimal
            Return Items.Sum(Function(c) c.MaxAmountCanPayOnCase)
        End Function

        Public Function TotalFees() As Decimal
            Return Items.Sum(Function(c) c.TotalFees)
        End Function

        Public Function TotalPreviousPaid() As Decimal
            Return Items.Sum(Function(c) c.TotalPreviousPaid)
        End Function

        Public Function TotalAmountOutstanding(Optional ByVal pGlobals As cGlobal = Nothing) As Decimal
            Return Items.Sum(Function(c) c.TotalOutstanding)
        End Function

        Public Function TotalNonCaseFees() As Decimal
            Return If(ContainsKey(-1), Item(-1).TotalFees, 0D)
        End Function

        ''' <summary>What was tendered that applies.</summary>
        Public Function TotalTenderedPayments() As Decimal
            Return _Tendered
        End Function

        ''' <summary>Every payment that is not voided.</summary>
        Public Function TotalPayment() As Decimal
            Return GlobalPayments.Where(Function(p) p.VoidDate = Date.MinValue).Sum(Function(p) p.PaymentAmount)
        End Function

        Public Function TotalCaseApplied() As Decimal
            Return Items.Where(Function(c) c.CaseID > 0).Sum(Function(c) c.TotalPaidOnCase)
        End Function

        Public Function TotalPayApplied() As Decimal
            Return _Applied
        End Function

        ''' <summary>What remains to be paid of what may be paid on the receipt.</summary>
        Public Function TotalBalance(Optional ByVal pGlobals As cGlobal = Nothing) As Decimal
            Return Items.Sum(Function(c) c.MaxAmountCanPayOnCase - c.TotalPaidOnCase)
        End Function

        Public Function TotalChange() As Decimal
            Return _Change
        End Function

        Public Function TotalOverage() As Decimal
            Return _Overage
        End Function

        Public Function TotalRefund() As Decimal
            Return _Refund
        End Function

        Private Function SpecialFeeCode(ByVal pGlobals As cGlobal, ByVal pCode As String) As String
            Dim lGlobals As cGlobal = If(pGlobals, _Globals)
            Dim lCTFee As cCourtTypeFee = lGlobals.CourtTypeFees.FirstOrDefault(Function(f) String.Equals(f.SpecialUseCode, pCode, StringComparison.OrdinalIgnoreCase))
            Dim lFee As cFee = If(lCTFee Is Nothing, Nothing, lGlobals.Fees.GetByID(lCTFee.FeeID))
            Return If(lFee Is Nothing, "", lFee.FeeCode)
        End Function

        Public Function OverageFeeCode(Optional ByVal pGlobals As cGlobal = Nothing) As String
            Return SpecialFeeCode(pGlobals, SpecialUseCodes.AppliedOverageFee)
        End Function

        Public Function RefundFeeCode(Optional ByVal pGlobals As cGlobal = Nothing) As String
            Return SpecialFeeCode(pGlobals, SpecialUseCodes.AppliedRefundFee)
        End Function

        Private Function CountOfCategory(ByVal pCategory As String) As Integer
            Return GlobalPayments.Where(Function(p) p.VoidDate = Date.MinValue AndAlso String.Equals(p.PaymentCategory, pCategory, StringComparison.OrdinalIgnoreCase)).Count()
        End Function

        Public Function NumberCreditCardPayments(Optional ByVal pGlobals As cGlobal = Nothing) As Integer
            Return CountOfCategory("CREDIT")
        End Function

        Public Function NumberECHECKPayments(Optional ByVal pGlobals As cGlobal = Nothing) As Integer
            Return CountOfCategory("ECHECK")
        End Function

        Public Sub SetEscrowAccountIDsOnNonCaseFees(ByVal pEscrowAccountID As Integer, Optional ByVal pGlobals As cGlobal = Nothing)
            If Not ContainsKey(-1) Then Exit Sub
            For Each lFee As cFeeThumbnail In Item(-1).Fees
                lFee.EscrowAccountID = pEscrowAccountID
            Next
        End Sub

        ''' <summary>
        ''' Fills the receipt from a stored transaction: its plan, its cases, and its payments as payments
        ''' that can only be voided.
        ''' </summary>
        Public Sub LoadFromTransaction(ByVal pTransaction As cTransaction, ByVal pCases As IEnumerable(Of cCase))
            Dim lCases As List(Of cCase) = pCases.ToList
            ' A plan's receipt pays the plan's installments on its cases (the form looks for the plan before they are opened).
            If PaymentPlan Is Nothing Then PaymentPlan = pTransaction.PaymentPlan
            RaiseEvent RestartProgress("Loading the receipt", lCases.Count + pTransaction.TransactionPayments.Count, 0)
            For Each lCase As cCase In lCases
                RaiseEvent UpdateMessage("Case " & lCase.CaseNumber)
                AddCase(lCase)
                RaiseEvent UpdateProgress(1)
            Next
            For Each lTransPayment As cTransactionPayment In pTransaction.TransactionPayments
                Dim lPayment As New cPayment(lTransPayment, True)
                GlobalPayments.Add(lPayment)
                RaiseEvent UpdateProgress(1)
            Next
            ApplyPayments(_Globals, True)
        End Sub

        ''' <summary>Takes a payment that was given its stored record (RealPaymentID) onto the receipt.</summary>
        Public Sub AssignPayment(ByVal pPayment As cPayment)
            If Not GlobalPayments.Contains(pPayment) Then GlobalPayments.Add(pPayment)
            ApplyPayments(_Globals, True)
        End Sub

        ''' <summary>A voided payment: the non-case fees it brought on (RelatedParentObjectID) leave the receipt.</summary>
        Public Sub RemoveRelatedFeesByPayment(ByVal pPayment As cPayment)
            Dim lID As Integer = If(pPayment.PaymentID > 0, pPayment.PaymentID, pPayment.RealPaymentID)
            If ContainsKey(-1) AndAlso lID > 0 Then
                For Each lFee As cFeeThumbnail In Item(-1).Fees.Where(Function(f) f.RelatedParentObjectID = lID).ToList
                    Item(-1).RemoveNonCaseFee(lFee)
                Next
            End If
            ApplyPayments(_Globals, True)
        End Sub

        ''' <summary>A payment whose void is undone applies again.</summary>
        Public Sub AddRelatedFeesPerPayment(ByVal pPayment As cPayment, Optional ByVal pGlobals As cGlobal = Nothing)
            ApplyPayments(If(pGlobals, _Globals), True)
        End Sub

        ''' <summary>Set when the transaction lets go of the case's payment plan: the plan is dropped.</summary>
        Public WriteOnly Property DisposePaymentPlan As Boolean
            Set(ByVal value As Boolean)
                If value Then PaymentPlan = Nothing
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each lItem As cCaseMasterFinancial In Items
                RemoveHandler lItem.FeeRemoved, AddressOf OnFeeRemoved
            Next
            Clear()
            PaymentPlan = Nothing
        End Sub

    End Class

    Partial Public Class cPayment

        ''' <summary>A payment of the receipt made from a stored transaction payment; pVoidOnly when it can only be voided.</summary>
        Public Sub New(ByVal pTransactionPayment As cTransactionPayment, ByVal pVoidOnly As Boolean)
            MyBase.New(pTransactionPayment._DB)
            ImportTransactionPayment(pTransactionPayment)
            VoidOnly = pVoidOnly
        End Sub

        Public Sub ImportTransactionPayment(ByVal pTransactionPayment As cTransactionPayment)
            RealPaymentID = pTransactionPayment.TransactionPaymentID
            PaymentTypeID = pTransactionPayment.PaymentTypeID
            PaymentAmount = pTransactionPayment.PaymentAmount
            ReferenceNumber = pTransactionPayment.ReferenceNumber
            CaseBondID = pTransactionPayment.CaseBondID
            EscrowAccountID = pTransactionPayment.EscrowAccountID
            VoidDate = pTransactionPayment.VoidDate
            Change = pTransactionPayment.Change
            Refund = pTransactionPayment.Refund
            Overage = pTransactionPayment.Overage
            If pTransactionPayment.PaymentType IsNot Nothing Then PaymentCategory = pTransactionPayment.PaymentType.PaymentCategory
            ' The payment's cashier date is its receipt's, which undoing its void checks is open.
            Dim lTransaction As cTransaction = TryCast(pTransactionPayment.ParentTransactionPayments?.ParentItem, cTransaction)
            If lTransaction IsNot Nothing Then CashierDate = lTransaction.CashierDate
        End Sub

        ''' <summary>Set on payments that are shown but not applied to the fees (interest payments and the like).</summary>
        Public Property DoNotApply As Boolean
        ''' <summary>What was used of a bond payment.</summary>
        Public Property AmountUsed As Decimal
        ''' <summary>The card processor's answer for a credit payment.</summary>
        Public Property Processed As String = ""
        Public Property Change As String = ""
        Public Property Refund As String = ""
        Public Property Overage As String = ""

    End Class

    Partial Public Class cPayments

        ''' <summary>The payments of a receipt (of the transaction, when pTransactionID is above 0).</summary>
        Public Sub New(ByVal pGlobals As cGlobal, ByVal pTransactionID As Integer)
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Function AddItem(ByVal pPayment As cPayment) As cPayment
            Add(pPayment)
            Return pPayment
        End Function

        ''' <summary>Disposes the payments (before the list is cleared).</summary>
        Public Sub DisposePayments()
            For Each lPayment As cPayment In Me.ToList
                lPayment.Dispose()
            Next
        End Sub

    End Class

End Namespace
