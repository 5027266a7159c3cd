' What the main program's fee screens ask of a case fee: its interest (added, figured, kept in
' step with its interest type), its disbursements made from the fee's list, waiving all of them
' or a previewed share of several fees, related child fees, its lien and payment plan, and what
' of it went to checks.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee

        ''' <summary>Raised when a fee screen is done changing a fee (paid, waived, recalculated).</summary>
        Public Shared Event CaseFeeDoneChanging(ByVal pCaseFee As cCaseFee)

        Protected Sub OnCaseFeeDoneChanging()
            RaiseEvent CaseFeeDoneChanging(Me)
        End Sub

        ''' <summary>The items a fee's amount is figured on (a payment, a payment plan case) besides the case.</summary>
        Public ReadOnly Property FeeBasedOnItems As New List(Of FENRIZABaseClassItem)

        Public Property PreviewWaiveSelected As Boolean
        Public Property PreviewWaiveOrder As Integer
        Public Property PreviewWaiveAmount As Decimal
        Public Property WaivingFeeDisbursement As Boolean
        Public Property WaivingAllFeeDisbursements As Boolean

        ''' <summary>The fee's interest type as its enum.</summary>
        Public Property enumInterestType As eInterestType
            Get
                Return CType(InterestType, eInterestType)
            End Get
            Set(ByVal value As eInterestType)
                InterestType = CInt(value)
            End Set
        End Property

        ''' <summary>The date a new event on the fee defaults to: its effective date, else today.</summary>
        Public ReadOnly Property PreviewEffectiveDate As Date
            Get
                Return If(EffectiveDate <> Date.MinValue, EffectiveDate, _DB.GetCurrentDateTime).Date
            End Get
        End Property

        Public ReadOnly Property InterestIsOverpaid As Boolean
            Get
                Return InterestPaid > InterestAccrued
            End Get
        End Property

        ''' <summary>Whether any of the fee's disbursements is a share (percentage) of the fee.</summary>
        Public ReadOnly Property HasPercentDisbursements As Boolean
            Get
                Return Fee IsNot Nothing AndAlso Fee.FeeDisbursements.Any(Function(d) d.FeePercentage > 0)
            End Get
        End Property

        ''' <summary>Whether the fee is paid out by check: a check account draws on it.</summary>
        Public ReadOnly Property DisbursementFee As Boolean
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return lGlobals IsNot Nothing AndAlso lGlobals.CheckAccounts.Any(Function(a) a.FeeID = FeeID AndAlso FeeID > 0)
            End Get
        End Property

        Public ReadOnly Property AmountPaidTowardRestitution As Decimal
            Get
                Return If(RestitutionID > 0, AmountPaid, 0D)
            End Get
        End Property

        ''' <summary>What this case paid toward its restitution fee.</summary>
        Public Function RestitutionAmountPaidByCase() As Decimal
            Return AmountPaidTowardRestitution
        End Function

        ''' <summary>The type of the payment plan the fee is on; "" when none.</summary>
        Public ReadOnly Property PaymentPlanType As String
            Get
                If PaymentPlanID <= 0 Then Return ""
                Return CStrFromObj(Scalar(_DB, "SELECT PaymentPlanType FROM tblPaymentPlan WHERE PaymentPlanID = @ID", "@ID", PaymentPlanID))
            End Get
        End Property

#Region "Lien"
        Private _Lien As DataRow
        Private _LienLoaded As Boolean

        ''' <summary>The lien (tblCaseLien) the fee is on, not vacated; Nothing when none.</summary>
        Private ReadOnly Property LienRow As DataRow
            Get
                If Not _LienLoaded AndAlso CaseFeeID > 0 Then
                    _LienLoaded = True
                    Dim lTable As DataTable = Table(_DB, "SELECT l.LienDate, l.LienPercentage FROM tblCaseLien l INNER JOIN tblCaseLienCaseFee c ON c.CaseLienID = l.CaseLienID WHERE c.CaseFeeID = @ID AND l.VacatedDate IS NULL ORDER BY l.CaseLienID DESC", "@ID", CaseFeeID)
                    _Lien = If(lTable.Rows.Count > 0, lTable.Rows(0), Nothing)
                End If
                Return _Lien
            End Get
        End Property

        ''' <summary>The lien is read again: a lien made on the fee saves its interest source here, or its case vacates or deletes a lien.</summary>
        Friend Sub ReadLienAgain() Handles MyBase.NewChildSaved
            _LienLoaded = False
        End Sub

        Public ReadOnly Property LienDate As Date
            Get
                Return If(LienRow Is Nothing, Date.MinValue, CDateFromObj(LienRow("LienDate")))
            End Get
        End Property

        Public ReadOnly Property LienPercentage As Decimal
            Get
                Return If(LienRow Is Nothing, 0D, CDecFromObj(LienRow("LienPercentage")))
            End Get
        End Property

        ''' <summary>The fee's own share of its lien: what the fee still owes (a lien's amount is what its fees still owe).</summary>
        Public ReadOnly Property LienAmount As Decimal
            Get
                Return If(LienRow Is Nothing, 0D, AmountOutstanding)
            End Get
        End Property
#End Region

#Region "Interest"
        ''' <summary>The interest on pPrincipal at the yearly rate pRate (a fraction) over pDays days.</summary>
        Public Shared Function CalculateInterest(ByVal pPrincipal As Decimal, ByVal pRate As Decimal, ByVal pDays As Integer, ByVal pType As eInterestType) As Decimal
            If pDays <= 0 OrElse pRate = 0 OrElse pType = eInterestType.eNone Then Return 0D
            If pType = eInterestType.eCompound Then
                Return Math.Round(CDec(CDbl(pPrincipal) * (Math.Pow(1 + CDbl(pRate) / 365, pDays) - 1)), 2)
            End If
            Return Math.Round(pPrincipal * pRate / 365D * pDays, 2)
        End Function

        ''' <summary>Adds a source of interest on the fee from pStart at pRate; pInterest is interest already accrued by it.</summary>
        Public Function AddInterestSource(ByVal pInterestType As cInterestType, ByVal pStart As Date, ByVal pRate As Decimal, ByVal pInterest As Decimal, ByVal pSuspend As Boolean) As cCaseFeeInterest
            Dim lSource As New cCaseFeeInterest(_DB) With {.CaseFeeID = CaseFeeID, .InterestTypeID = If(pInterestType Is Nothing, 0, pInterestType.ID),
                .InterestStartDate = pStart, .PercentageRate = pRate, .Suspend = pSuspend}
            CaseFeeInterests.Add(lSource)
            If pInterestType IsNot Nothing Then InterestType = pInterestType.InterestType
            InterestRate = pRate
            If InterestAccruedDate = Date.MinValue Then InterestAccruedDate = pStart
            InterestAccrued += pInterest
            Return lSource
        End Function

        ''' <summary>
        ''' Keeps the interest disbursement in step with the interest type: with no interest the
        ''' disbursement goes, unless some interest was paid already (then True is returned).
        ''' </summary>
        Public Function UpdateInterestDisbursements() As Boolean
            Dim lInterest As List(Of cCaseFeeDisbursement) = CaseFeeDisbursements.Where(Function(d) d.FeeDisbursementType = FeeDisbursementTypes.Interest).ToList
            If enumInterestType <> eInterestType.eNone Then Return False
            If lInterest.Any(Function(d) d.AmountPaid <> 0) OrElse InterestPaid <> 0 Then Return True
            For Each lDisbursement As cCaseFeeDisbursement In lInterest
                CaseFeeDisbursements.Remove(lDisbursement)
            Next
            InterestAccrued = 0D
            Return False
        End Function
#End Region

#Region "Disbursements and waives"
        ''' <summary>Makes the fee's disbursements from its fee's list (pFee, else the fee's own), each its share of pAmount (else the total), with its GL account and that account's description.</summary>
        Public Sub CreateDisbursements(ByVal pFee As cFee, Optional ByVal pAmount As Decimal? = Nothing)
            Dim lFee As cFee = If(pFee, Fee)
            If lFee Is Nothing Then Exit Sub
            Dim lList As List(Of cFeeDisbursement) = lFee.FeeDisbursements.ToList
            Dim lAmounts As List(Of Decimal) = Shares(If(pAmount, TotalFee), lList.Select(Function(d) d.FeePercentage).ToList)
            For i As Integer = 0 To lList.Count - 1
                CaseFeeDisbursements.Add(New cCaseFeeDisbursement(_DB) With {.CaseFeeID = CaseFeeID, .FeeDisbursementID = lList(i).FeeDisbursementID, .MasterGLID = lList(i).MasterGLID,
                    .GLDescription = TryCast(GlobalClass, cGlobal)?.MasterGLs.GetByID(lList(i).MasterGLID)?.GLDescription,
                    .DisburseAmount = lAmounts(i), .AmountOutstanding = lAmounts(i), .DisbursementPriority = i + 1})
            Next
        End Sub

        ''' <summary>pAmount split by the percentages, each share to the cent; the last share takes what is left.</summary>
        Friend Shared Function Shares(ByVal pAmount As Decimal, ByVal pPercentages As List(Of Decimal)) As List(Of Decimal)
            Dim lShares As New List(Of Decimal)
            For i As Integer = 0 To pPercentages.Count - 1
                lShares.Add(If(i = pPercentages.Count - 1, pAmount - lShares.Sum, Math.Round(pAmount * pPercentages(i) / 100D, 2)))
            Next
            Return lShares
        End Function

        ''' <summary>Waives all that is outstanding on the fee for the reason (a waive reason's code or description).</summary>
        Public Sub WaiveAllDisbursements(ByVal pWaiveReason As String, ByVal pWaiveInterest As Boolean, ByVal pSave As Boolean)
            If AmountOutstanding <= 0 Then Exit Sub
            WaivingAllFeeDisbursements = True
            Try
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lReason As cWaiveReason = Nothing
                If lGlobals IsNot Nothing Then lReason = If(lGlobals.WaiveReasons.GetByCode(pWaiveReason), lGlobals.WaiveReasons.GetByDescription(pWaiveReason))
                Dim lWaive As cCaseFeeWaive = AddWaiveRecord(True, pWaiveInterest)
                lWaive.WaiveReasonID = If(lReason Is Nothing, 0, lReason.WaiveReasonID)
                lWaive.SetWaiveAmounts_Article5(CaseFeeDisbursements, AmountOutstanding)
                If pSave Then
                    CommitNewWaives()
                Else
                    WaivedAmount += lWaive.WaiveAmount
                    WaiveDisbursements(lWaive, 1)
                    _NewWaives.Clear()
                    Recalculate()
                End If
            Finally
                WaivingAllFeeDisbursements = False
            End Try
            OnCaseFeeDoneChanging()
        End Sub

        ''' <summary>Drops the waives staged on the fee (their disbursements take nothing until a commit).</summary>
        Public Sub CancelNewWaives()
            For Each lWaive As cCaseFeeWaive In _NewWaives
                CaseFeeWaives.Remove(lWaive)
            Next
            _NewWaives.Clear()
        End Sub

        ''' <summary>What keeps the staged waives from being stored; empty when they may be.</summary>
        Public Function IsReadyToCommitNewWaives() As Text.StringBuilder
            Dim lReasons As New Text.StringBuilder
            For Each lWaive As cCaseFeeWaive In _NewWaives
                If lWaive.WaiveReasonID <= 0 Then lReasons.AppendLine("A waive reason is required.")
                If lWaive.WaiveAmount <= 0 Then lReasons.AppendLine("The waive amount must be more than zero.")
            Next
            If _NewWaives.Sum(Function(w) w.WaiveAmount) > AmountOutstanding Then lReasons.AppendLine("The waive amount is more than the amount outstanding.")
            Return lReasons
        End Function

        ''' <summary>Sets what is outstanding from the total, what was paid and waived.</summary>
        Public Sub SetAmountOutstanding()
            Recalculate()
        End Sub
#End Region

#Region "Related fees, payment plans, checks"
        ''' <summary>The fees related to this one (tblRelatedFee: the service fee that goes with it) in the case's court type.</summary>
        Private Function RelatedFeeIDs() As List(Of Integer)
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing OrElse ParentCaseFees Is Nothing OrElse ParentCaseFees.ParentCase Is Nothing Then Return New List(Of Integer)
            Dim lCourtTypeID As Integer = ParentCaseFees.ParentCase.CourtTypeID
            Return lGlobals.RelatedFees.Where(Function(r) r.FeeID = FeeID AndAlso r.ServiceFeeID > 0 AndAlso (r.CourtTypeID = 0 OrElse r.CourtTypeID = lCourtTypeID)).Select(Function(r) r.ServiceFeeID).ToList
        End Function

        ''' <summary>Adds to pCaseFees a child fee for each fee related to this one that it does not hold yet.</summary>
        Public Sub AddRelatedChildCaseFees(ByVal pCaseFees As cCaseFees)
            For Each lFeeID As Integer In RelatedFeeIDs()
                If pCaseFees.Any(Function(f) f.FeeID = lFeeID AndAlso f.ParentCaseFeeID = CaseFeeID AndAlso Not f.IsDeleted) Then Continue For
                Dim lChild As cCaseFee = pCaseFees.AddCaseFee(lFeeID)
                If lChild IsNot Nothing Then
                    lChild.ParentCaseFeeID = CaseFeeID
                    lChild.Assessed = Assessed
                    lChild.EffectiveDate = EffectiveDate
                End If
            Next
        End Sub

        Private Function ChildCaseFees() As List(Of cCaseFee)
            If ParentCaseFees Is Nothing OrElse CaseFeeID = 0 Then Return New List(Of cCaseFee)
            Return ParentCaseFees.Where(Function(f) f IsNot Me AndAlso f.ParentCaseFeeID = CaseFeeID).ToList
        End Function

        ''' <summary>Brings the related child fees in step with this fee: assessed and effective alike.</summary>
        Public Sub UpdateRelatedChildCaseFees()
            For Each lChild As cCaseFee In ChildCaseFees()
                lChild.Assessed = Assessed
                lChild.EffectiveDate = EffectiveDate
            Next
        End Sub

        ''' <summary>Frees the related child fees of this fee (before it is deleted).</summary>
        Public Sub UnassignRelatedChildCaseFees()
            For Each lChild As cCaseFee In ChildCaseFees()
                lChild.ParentCaseFeeID = 0
            Next
        End Sub

        ''' <summary>Takes the fee off the payment plans it is on.</summary>
        Public Sub RemoveFromRelatedPaymentPlans()
            If CaseFeeID > 0 Then _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblPaymentPlanCaseFee WHERE CaseFeeID = @ID", "@ID", CaseFeeID))
            PaymentPlanID = 0
        End Sub

        ''' <summary>Sets the fee's check payee on its checks that are not printed yet.</summary>
        Public Sub UpdateCheckPayee()
            If CaseFeeID <= 0 OrElse CheckPayeePartyID <= 0 Then Exit Sub
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCheck SET PartyID = @PartyID WHERE CheckNumber IS NULL AND VoidDate IS NULL AND CheckID IN (SELECT CheckID FROM tblCheckDetail d INNER JOIN tblTransactionDetail t ON t.TransactionID = d.TransactionID WHERE t.CaseFeeID = @ID)",
                "@PartyID", CheckPayeePartyID, "@ID", CaseFeeID))
        End Sub

        ''' <summary>What of a case fee was paid out by checks that are not void.</summary>
        Public Shared Function AmountUsedForChecks(ByVal pCaseFeeID As Integer) As Decimal
            Return CDecFromObj(Scalar(DB(), "SELECT SUM(d.NetAmount) FROM tblCheckDetail d INNER JOIN tblCheck c ON c.CheckID = d.CheckID WHERE c.VoidDate IS NULL AND d.TransactionID IN (SELECT TransactionID FROM tblTransactionDetail WHERE CaseFeeID = @ID)", "@ID", pCaseFeeID))
        End Function

        ''' <summary>Whether the fee is not the fee of its court type's check account (pCheckAccountID), so money moves between them.</summary>
        Private Function CheckAccountFeeMismatch(ByVal pCheckAccountID As Integer) As Boolean
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing OrElse pCheckAccountID <= 0 Then Return False
            Dim lAccount As cCheckAccount = lGlobals.CheckAccounts.GetByID(pCheckAccountID)
            Return lAccount IsNot Nothing AndAlso lAccount.FeeID <> FeeID
        End Function

        Public Function GarnishmentMismatch() As Boolean
            Dim lCase As cCase = If(ParentCaseFees Is Nothing, Nothing, ParentCaseFees.ParentCase)
            Return lCase IsNot Nothing AndAlso lCase.CourtType IsNot Nothing AndAlso CheckAccountFeeMismatch(lCase.CourtType.GarnishmentCheckAccountID)
        End Function

        Public ReadOnly Property RegistryMismatch As Boolean
            Get
                Dim lCase As cCase = If(ParentCaseFees Is Nothing, Nothing, ParentCaseFees.ParentCase)
                Return lCase IsNot Nothing AndAlso lCase.CourtType IsNot Nothing AndAlso CheckAccountFeeMismatch(lCase.CourtType.RegistryCheckAccountID)
            End Get
        End Property
#End Region

    End Class

End Namespace
