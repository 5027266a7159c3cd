' What the cashier and fee screens ask of a case: its registry and garnishment accounts'
' balances, holding money, funds to disburse, collections (amounts, sending and undoing, the
' agency), the affidavit fee, fees reloaded or moved to another case, its liens edited, vacated
' and deleted, and the bonds related to it.
Namespace FENRIZA.Court.Business

    ''' <summary>The special uses of a court type's fee (tblCourtTypeFee.SpecialUseCode) that payments are named for.</summary>
    Public Enum FeeSpecialUse
        Registry = 8
        Garnishment = 19
    End Enum

    ''' <summary>A case's registry or garnishment account (one fee): what it holds and what pending checks hold of it.</summary>
    Public Class Registry_GarnishmentAccountBalance
        Public Property CaseID As Integer
        Public Property FeeID As Integer
        Public Property CaseFeeID As Integer
        Public Property SpecialUseCode As Integer
        Public Property Amount As Decimal
        Public Property PendingCheckAmount As Decimal
    End Class

    Partial Public Class cCase

        <DBColumn("bit")>
        Public Overridable Property NeedToDisburseFunds As Boolean
            Get
                Return CBoolFromObj(GetValue("NeedToDisburseFunds"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NeedToDisburseFunds", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property NeedToDisburseGarnishmentFunds As Boolean
            Get
                Return CBoolFromObj(GetValue("NeedToDisburseGarnishmentFunds"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NeedToDisburseGarnishmentFunds", value)
            End Set
        End Property

        ''' <summary>What the cashier will refund of a payment above what the case owes (not stored).</summary>
        Public Property RefundAmount As Decimal

        ''' <summary>
        ''' The case's registry (special use 8) and garnishment (19) fees as accounts: what was paid
        ''' in less what printed checks paid out, and what pending checks hold.
        ''' </summary>
        Public Function RegistryAndGarnishmentAccountBalances() As List(Of Registry_GarnishmentAccountBalance)
            Dim lList As New List(Of Registry_GarnishmentAccountBalance)
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Return lList
            For Each lFee As cCaseFee In CaseFees.Where(Function(f) Not f.IsDeleted AndAlso f.CaseFeeID > 0)
                Dim lUse As Integer = If(lGlobals.CourtTypeFees.IsRegistryFeeID(lFee.FeeID, CourtTypeID), FeeSpecialUse.Registry, If(lGlobals.CourtTypeFees.IsGarnishmentFeeID(lFee.FeeID, CourtTypeID), FeeSpecialUse.Garnishment, 0))
                If lUse = 0 Then Continue For
                Dim lChecks As DataTable = Table(_DB, "SELECT c.Status, SUM(d.NetAmount) AS Amount FROM tblCheckDetail d INNER JOIN tblCheck c ON c.CheckID = d.CheckID WHERE c.VoidDate IS NULL AND d.TransactionID IN (SELECT TransactionID FROM tblTransactionDetail WHERE CaseFeeID = @ID) GROUP BY c.Status", "@ID", lFee.CaseFeeID)
                Dim lPending As Decimal = lChecks.Rows.Cast(Of DataRow).Where(Function(r) CIntFromObj(r("Status")) = eCheckStatus.Pending).Sum(Function(r) CDecFromObj(r("Amount")))
                Dim lPaidOut As Decimal = lChecks.Rows.Cast(Of DataRow).Where(Function(r) CIntFromObj(r("Status")) <> eCheckStatus.Pending AndAlso CIntFromObj(r("Status")) <> eCheckStatus.Void).Sum(Function(r) CDecFromObj(r("Amount")))
                lList.Add(New Registry_GarnishmentAccountBalance With {.CaseID = CaseID, .FeeID = lFee.FeeID, .CaseFeeID = lFee.CaseFeeID, .SpecialUseCode = lUse, .Amount = lFee.AmountPaid - lPaidOut, .PendingCheckAmount = lPending})
            Next
            Return lList
        End Function

        ''' <summary>Whether a registry or garnishment account of the case has money to pay with.</summary>
        Public ReadOnly Property RorGAccountMoneyEnabled As Boolean
            Get
                Return RegistryAndGarnishmentAccountBalances.Any(Function(b) b.Amount - b.PendingCheckAmount > 0)
            End Get
        End Property

        ''' <summary>Whether a holding account of the case has money to pay with.</summary>
        Public ReadOnly Property HoldAccountMoneyEnabled As Boolean
            Get
                Return CaseHoldingAccounts.Any(Function(h) h.AmountAvailable > 0)
            End Get
        End Property

        ''' <summary>Loads the case's fees anew (after a payment was posted).</summary>
        Public Sub RefreshCaseFees()
            CaseFees.Clear()
            If Not IsNew Then CaseFees.LoadChildren()
        End Sub

        ''' <summary>What goes to collections of the case's assessed fees that are on no payment plan.</summary>
        Public ReadOnly Property GeneralHeaderSendToCollectionAmount As Decimal
            Get
                Return CaseFees.Where(Function(f) Not f.IsDeleted AndAlso f.Assessed AndAlso f.PaymentPlanID = 0).Sum(Function(f) f.AmountOutstanding)
            End Get
        End Property

        ''' <summary>What goes to collections of the case's fees on the payment plan.</summary>
        Public Function PaymentPlanSendToCollectionAmount(ByVal pPaymentPlanID As Integer) As Decimal
            Return CaseFees.Where(Function(f) Not f.IsDeleted AndAlso f.PaymentPlanID = pPaymentPlanID).Sum(Function(f) f.AmountOutstanding)
        End Function

        ''' <summary>Sends the case to collections (dated now, with what it owes off plans) and adds the court type's collection fee, a share of that amount by the collection rate.</summary>
        Public Sub SendToCollectionsAndAddCollectionFeeIfApplicable()
            SentToCollectionAmount = GeneralHeaderSendToCollectionAmount
            SentToCollectionDate = _DB.GetCurrentDateTime
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If CourtType IsNot Nothing AndAlso CourtType.CollectionFeeID > 0 AndAlso SentToCollectionAmount > 0 Then
                Dim lFee As cCaseFee = CaseFees.AddCaseFee(CourtType.CollectionFeeID)
                If lFee IsNot Nothing Then
                    Dim lRate As Decimal = If(lGlobals Is Nothing, 0D, lGlobals.Settings.CollectionAgencyPercentageRate)
                    If lRate > 0 Then lFee.TotalFee = Math.Round(SentToCollectionAmount * If(lRate > 1, lRate / 100D, lRate), 2)
                    lFee.Assessed = True
                    lFee.Recalculate()
                End If
            End If
            Save()
            CaseFees.Save()
        End Sub

        ''' <summary>Takes the case back from collections; its collection fee goes when nothing was paid on it.</summary>
        Public Sub UNDOSendToCollectionsAndRemoveCollectionFeeIfApplicable()
            SentToCollectionDate = Date.MinValue
            SentToCollectionAmount = 0D
            SentToCollectionAgencyID = 0
            If CourtType IsNot Nothing AndAlso CourtType.CollectionFeeID > 0 Then
                For Each lFee As cCaseFee In CaseFees.Where(Function(f) f.FeeID = CourtType.CollectionFeeID AndAlso f.AmountPaid = 0).ToList
                    CaseFees.Remove(lFee)
                Next
            End If
            Save()
            CaseFees.Save()
        End Sub

        ''' <summary>Gives the case to the collection agency (agency subtype COLL) that holds the fewest cases.</summary>
        Public Sub AutoAssignToCollectionAgency()
            Dim lAgencyID As Integer = CIntFromObj(Scalar(_DB, "SELECT TOP 1 p.PartyID FROM tblParty p WHERE p.PrimaryPartyType = 'AGCY' AND p.PrimaryPartySubType = 'COLL' " &
                "ORDER BY (SELECT COUNT(*) FROM tblCase c WHERE c.SentToCollectionAgencyID = p.PartyID), p.PartyID"))
            If lAgencyID <= 0 Then Exit Sub
            SentToCollectionAgencyID = lAgencyID
            Save()
        End Sub

        ''' <summary>Adds the court type's affidavit fee, assessed when pAssess; Nothing when the court type has none.</summary>
        Public Function AddAffidavitFee(ByVal pAssess As Boolean) As cCaseFee
            If CourtType Is Nothing OrElse CourtType.AffidavitFeeID <= 0 Then Return Nothing
            Dim lFee As cCaseFee = CaseFees.AddCaseFee(CourtType.AffidavitFeeID)
            If lFee Is Nothing Then Return Nothing
            lFee.Assessed = pAssess
            lFee.Recalculate()
            CaseFees.Save()
            Return lFee
        End Function

        ''' <summary>Moves the case fees (by case fee ID, as Transfer Fees ticks them) that nothing was paid on to the other case (stored); they leave this case's liens.</summary>
        Public Sub TransferCaseFeesToNewCase(ByVal pCase As cCase, ByVal pFeeIDs As List(Of Integer))
            For Each lFee As cCaseFee In CaseFees.Where(Function(f) pFeeIDs.Contains(f.CaseFeeID) AndAlso f.AmountPaid = 0).ToList
                lFee.RemoveFromRelatedPaymentPlans()
                lFee.CaseID = pCase.CaseID
                lFee.CaseChargeID = 0
                lFee.Save()
                For Each lLien As cCaseLien In CaseLiens
                    lLien.CaseLienCaseFees.Where(Function(l) l.CaseFeeID = lFee.CaseFeeID).ToList.ForEach(Sub(l) TakeFeeOffLien(lLien, l))
                    lLien.CaseLienCaseFees.Save()
                Next
            Next
            RefreshCaseFees()
            pCase.RefreshCaseFees()
        End Sub

        ''' <summary>The bonds of the case's bond numbers that stand on other cases (or none).</summary>
        Public ReadOnly Property RelatedBonds As List(Of cCaseBond)
            Get
                Dim lNumbers As List(Of String) = CaseBonds.Select(Function(b) b.BondNumber).Where(Function(n) Not String.IsNullOrWhiteSpace(n)).Distinct.ToList
                Dim lBonds As New List(Of cCaseBond)
                For Each lNumber As String In lNumbers
                    For Each lID As Integer In cCaseBond.CaseBondIDsByBondNumber(lNumber, _DB).Where(Function(i) Not CaseBonds.Contains(i))
                        Dim lBond As New cCaseBond(_DB, TryCast(GlobalClass, cGlobal))
                        If lBond.Load(lID) > 0 Then lBonds.Add(lBond)
                    Next
                Next
                Return lBonds
            End Get
        End Property

#Region "Liens"
        ''' <summary>Changes the lien: its dates, interest, description and fees (fees taken off lose the lien's interest).</summary>
        Public Sub UpdateLien(ByVal pLien As cCaseLien, ByVal pInterestStartDate As Date, ByVal pJudgementDate As Date, ByVal pCaseFees As List(Of cCaseFee),
                              ByVal pInterestType As cInterestType, ByVal pPercentageRate As Decimal, ByVal pDescription As String)
            pLien.LienDate = pJudgementDate
            pLien.InterestTypeID = If(pInterestType Is Nothing, 0, pInterestType.ID)
            pLien.LienPercentage = pPercentageRate
            pLien.Description = pDescription
            pLien.ChangeInterestStartDate(pInterestStartDate)
            Dim lIDs As List(Of Integer) = pCaseFees.Select(Function(f) f.CaseFeeID).ToList
            For Each lLink As cCaseLienCaseFee In pLien.CaseLienCaseFees.Where(Function(l) Not lIDs.Contains(l.CaseFeeID)).ToList
                TakeFeeOffLien(pLien, lLink)
            Next
            For Each lFee As cCaseFee In pCaseFees.Where(Function(f) Not pLien.CaseLienCaseFees.Any(Function(l) l.CaseFeeID = f.CaseFeeID))
                pLien.CaseLienCaseFees.Add(New cCaseLienCaseFee(_DB) With {.CaseLienID = pLien.CaseLienID, .CaseFeeID = lFee.CaseFeeID})
                lFee.AddInterestSource(pInterestType, pInterestStartDate, pPercentageRate, 0D, False).CaseLienID = pLien.CaseLienID
                lFee.CaseFeeInterests.Save()
            Next
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseFeeInterest SET InterestTypeID = @Type, PercentageRate = @Rate WHERE CaseLienID = @Lien", "@Type", pLien.InterestTypeID, "@Rate", pPercentageRate, "@Lien", pLien.CaseLienID))
            pLien.CaseLienCaseFees.Save()
            pLien.Save()
        End Sub

        ''' <summary>Takes the fee off the lien: the link goes (when the lien's fees are saved) with the lien's interest on the fee.</summary>
        Private Sub TakeFeeOffLien(ByVal pLien As cCaseLien, ByVal pLink As cCaseLienCaseFee)
            _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblCaseFeeInterest WHERE CaseLienID = @Lien AND CaseFeeID = @Fee", "@Lien", pLien.CaseLienID, "@Fee", pLink.CaseFeeID))
            pLien.CaseLienCaseFees.Remove(pLink)
        End Sub

        ''' <summary>Suspends or resumes the lien's interest on one of its fees.</summary>
        Public Sub EditSuspendInterest(ByVal pLien As cCaseLien, ByVal pLienFee As cCaseLienCaseFee, ByVal pSuspend As Boolean)
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseFeeInterest SET Suspend = @Suspend WHERE CaseLienID = @Lien AND CaseFeeID = @Fee", "@Suspend", pSuspend, "@Lien", pLien.CaseLienID, "@Fee", pLienFee.CaseFeeID))
        End Sub

        ''' <summary>Vacates the lien (dated now): its interest stops.</summary>
        Public Sub VacateLien(ByVal pLien As cCaseLien)
            pLien.VacatedDate = _DB.GetCurrentDateTime
            pLien.CaseLienCaseFees.SuspendInterest()
            pLien.Save()
            CaseFees.ToList.ForEach(Sub(f) f.ReadLienAgain())
        End Sub

        ''' <summary>Deletes the lien, its fee links and its interest on the fees.</summary>
        Public Sub DeleteLien(ByVal pLien As cCaseLien)
            If pLien.CaseLienID > 0 Then
                _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblCaseFeeInterest WHERE CaseLienID = @Lien", "@Lien", pLien.CaseLienID))
                _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblCaseLienCaseFee WHERE CaseLienID = @Lien", "@Lien", pLien.CaseLienID))
            End If
            CaseLiens.Remove(pLien)
            CaseLiens.Save()
            CaseFees.ToList.ForEach(Sub(f) f.ReadLienAgain())
        End Sub
#End Region

    End Class

End Namespace
