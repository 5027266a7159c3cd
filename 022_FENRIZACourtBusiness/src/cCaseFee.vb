' A fee assessed on a case (or one of its charges): its total, what was paid and waived (waives
' spread over the fee's disbursements and undone again), and what is outstanding.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee

        Public Enum eInterestType
            eNone = 0
            eSimple = 1
            eCompound = 2
            PaymentPlan = 3
        End Enum

        Public Enum ePercentageRateType
            ByDate = 0
            ByDateRange = 1
            InterestOnly = 2
            eCPR_ReadOnly = 3
        End Enum

        ''' <summary>Set while a screen adds the fee, until it is saved.</summary>
        Public Property JustAdded As Boolean

        ''' <summary>Whether the screen must ask who the fee's check is paid to (set by the fee screens).</summary>
        Public Property RequiresCheckPayeeSelected As Boolean

        Public ReadOnly Property CheckPayeePartyDisplayName As String
            Get
                Return If(CheckPayeePartyID > 0, cParty.GetPartyDisplayName(CheckPayeePartyID, _DB), "")
            End Get
        End Property

        Public ReadOnly Property DisplayPayeePartyDisplayName As String
            Get
                Return If(DisplayPayeePartyID > 0, cParty.GetPartyDisplayName(DisplayPayeePartyID, _DB), "")
            End Get
        End Property

        ''' <summary>The fee's code in the global fee list; "" when the fee is not there.</summary>
        Public ReadOnly Property FeeCode As String
            Get
                Return If(Fee Is Nothing, "", Fee.FeeCode)
            End Get
        End Property

        Public ReadOnly Property FeeShortDescription As String
            Get
                Return If(Fee Is Nothing, "", Fee.FeeShortDescription)
            End Get
        End Property

#Region "Waives"
        Private ReadOnly _NewWaives As New List(Of cCaseFeeWaive)

        ''' <summary>The waives that are not undone.</summary>
        Public ReadOnly Property ActiveCaseFeeWaives As List(Of cCaseFeeWaive)
            Get
                Return CaseFeeWaives.Where(Function(w) w.UnWaiveDate = Date.MinValue).ToList
            End Get
        End Property

        Public ReadOnly Property HasActiveCaseFeeWaives As Boolean
            Get
                Return ActiveCaseFeeWaives.Count > 0
            End Get
        End Property

        ''' <summary>Stages a new waive of the fee (dated now, by the signed-in user) until CommitNewWaives.</summary>
        Public Function AddWaiveRecord(ByVal pStage As Boolean, ByVal pWaiveInterest As Boolean) As cCaseFeeWaive
            Dim lWaive As New cCaseFeeWaive(_DB) With {.CaseFeeID = CaseFeeID, .WaiveDate = _DB.GetCurrentDateTime, .WaiveInterest = pWaiveInterest,
                .WaiveByPartyID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)}
            CaseFeeWaives.Add(lWaive)
            If pStage Then _NewWaives.Add(lWaive)
            Return lWaive
        End Function

        ''' <summary>Takes the staged waives' amounts off what is outstanding, the fee's and its disbursements', and stores the fee with them.</summary>
        Public Sub CommitNewWaives()
            For Each lWaive As cCaseFeeWaive In _NewWaives
                WaivedAmount += lWaive.WaiveAmount
                WaiveDisbursements(lWaive, 1)
            Next
            _NewWaives.Clear()
            Recalculate()
            Save()
        End Sub

        ''' <summary>Undoes a waive: it is dated undone and its amount is outstanding again (stored when pSave); a staged waive, which took nothing yet, is only dropped from the staged ones.</summary>
        Public Sub UndoWaiveRecord(ByVal pWaive As cCaseFeeWaive, ByVal pSave As Boolean)
            If pWaive Is Nothing OrElse pWaive.UnWaiveDate <> Date.MinValue Then Exit Sub
            pWaive.UnWaiveDate = _DB.GetCurrentDateTime
            pWaive.UnWaiveByPartyID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            If Not _NewWaives.Remove(pWaive) Then
                WaivedAmount -= pWaive.WaiveAmount
                WaiveDisbursements(pWaive, -1)
            End If
            Recalculate()
            If pSave Then Save()
        End Sub

        ''' <summary>Takes a waive's lines off its disbursements (pSign 1), or puts them back (pSign -1).</summary>
        Private Sub WaiveDisbursements(ByVal pWaive As cCaseFeeWaive, ByVal pSign As Integer)
            For Each lSplit As cCaseFeeWaiveDisbursement In pWaive.CaseFeeWaiveDisbursements
                Dim lDisbursement As cCaseFeeDisbursement = CaseFeeDisbursements.GetByID(lSplit.CaseFeeDisbursementID)
                If lDisbursement IsNot Nothing Then
                    lDisbursement.WaivedAmount += pSign * lSplit.AmountWaived
                    lDisbursement.AmountOutstanding -= pSign * lSplit.AmountWaived
                End If
            Next
        End Sub
#End Region

        ''' <summary>A new total carries through to the disbursements' shares and to what is outstanding.</summary>
        Public Overrides Property TotalFee As Decimal
            Get
                Return MyBase.TotalFee
            End Get
            Set(ByVal value As Decimal)
                Dim lOld As Decimal = MyBase.TotalFee
                MyBase.TotalFee = value
                If value <> lOld Then ShareTotal()
            End Set
        End Property

        ''' <summary>Sets AmountOutstanding to the total less what was paid and waived.</summary>
        Public Sub Recalculate()
            AmountOutstanding = TotalFee - AmountPaid - WaivedAmount
        End Sub

        ''' <summary>Applies a payment (a negative amount takes one back) and recalculates what is outstanding; the fee's payment plan and its disbursements take it too, and a restitution fee's victim: its detail and the detail's fees on every responsible case.</summary>
        Public Sub ApplyPayment(ByVal pAmount As Decimal)
            AmountPaid += pAmount
            Recalculate()
            Dim lPlan As New cPaymentPlan(_DB)
            If PaymentPlanID > 0 AndAlso lPlan.Load(PaymentPlanID) > 0 Then lPlan.ApplyPayment(pAmount)
            ' Its disbursements take the payment in their priority order, each up to what it has outstanding (one taken back, from the last).
            Dim lLeft As Decimal = pAmount
            For Each lDisbursement As cCaseFeeDisbursement In If(pAmount > 0, CaseFeeDisbursements.OrderBy(Function(d) d.DisbursementPriority), CaseFeeDisbursements.OrderByDescending(Function(d) d.DisbursementPriority)).ToList
                Dim lPart As Decimal = If(lLeft > 0, Math.Min(lLeft, lDisbursement.AmountOutstanding), Math.Max(lLeft, -lDisbursement.AmountPaid))
                lDisbursement.AmountPaid += lPart
                lDisbursement.AmountOutstanding -= lPart
                lLeft -= lPart
            Next
            If RestitutionDetailID <= 0 Then Exit Sub
            RestitutionAmountPaid += pAmount
            SetRestitutionAmountOutstanding()
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblRestitutionDetail SET AmountPaid = ISNULL(AmountPaid, 0) + @Amount, AmountOutstanding = ISNULL(RestitutionAmount, 0) - ISNULL(AmountPaid, 0) - @Amount WHERE RestitutionDetailID = @ID", "@Amount", pAmount, "@ID", RestitutionDetailID))
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseFee SET RestitutionAmountPaid = ISNULL(RestitutionAmountPaid, 0) + @Amount, RestitutionAmountOutstanding = ISNULL(RestitutionTotalFee, 0) - ISNULL(RestitutionAmountPaid, 0) - @Amount WHERE RestitutionDetailID = @ID AND CaseFeeID <> @CaseFeeID",
                "@Amount", pAmount, "@ID", RestitutionDetailID, "@CaseFeeID", CaseFeeID))
        End Sub

        ''' <summary>The CaseID of a case fee; 0 when there is none.</summary>
        Public Shared Function GetCaseIDFromCaseFeeID(ByVal pCaseFeeID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblCaseFee WHERE CaseFeeID = @CaseFeeID", "@CaseFeeID", pCaseFeeID))
        End Function

        Public Overrides Function ToString() As String
            Return FeeCode & " " & TotalFee.ToString("N2")
        End Function

    End Class

    Partial Public Class cCaseFeeWaive

        ''' <summary>What of pAmount can be waived: nothing below zero, nothing above what the fee has outstanding.</summary>
        Public Function CheckProposedWaiveAmount(ByVal pAmount As Decimal, ByVal pCaseFee As cCaseFee) As Decimal
            Return Math.Max(0D, Math.Min(pAmount, pCaseFee.AmountOutstanding))
        End Function

        ''' <summary>
        ''' Waives pAmount, spread over the fee's disbursements in their priority order, each up to
        ''' what it has outstanding, in place of the lines set before; the disbursements take them
        ''' when the waive is committed.
        ''' </summary>
        Public Sub SetWaiveAmounts_Article5(ByVal pDisbursements As cCaseFeeDisbursements, ByVal pAmount As Decimal)
            WaiveAmount = pAmount
            CaseFeeWaiveDisbursements.Clear()
            Dim lLeft As Decimal = pAmount
            For Each lDisbursement As cCaseFeeDisbursement In pDisbursements.OrderBy(Function(d) d.DisbursementPriority).ThenBy(Function(d) d.CaseFeeDisbursementID)
                If lLeft <= 0 Then Exit For
                Dim lPart As Decimal = Math.Min(lLeft, Math.Max(0D, lDisbursement.AmountOutstanding))
                If lPart <= 0 Then Continue For
                CaseFeeWaiveDisbursements.Add(New cCaseFeeWaiveDisbursement(_DB) With {.CaseFeeDisbursementID = lDisbursement.CaseFeeDisbursementID, .AmountWaived_Article5 = lPart})
                lLeft -= lPart
            Next
        End Sub

    End Class

    Partial Public Class cCaseFees

        ''' <summary>The fee of that ID (CaseFeeID), as the screens read it; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pCaseFeeID As Integer) As cCaseFee
            Get
                Return GetByID(pCaseFeeID)
            End Get
        End Property

        ''' <summary>What is outstanding on the assessed fees.</summary>
        Public Function GetTotalAssessedAmountOutstanding() As Decimal
            Return Me.Where(Function(f) f.Assessed).Sum(Function(f) f.AmountOutstanding)
        End Function

        Public Function TotalEffectiveAmountOutstanding() As Decimal
            Return GetTotalAssessedAmountOutstanding()
        End Function

    End Class

    Partial Public Class cCase

        Public ReadOnly Property TotalAssessedAmountOutstanding As Decimal
            Get
                Return CaseFees.GetTotalAssessedAmountOutstanding
            End Get
        End Property

        Public ReadOnly Property TotalAmountOutstanding As Decimal
            Get
                Return CaseFees.Sum(Function(f) f.AmountOutstanding)
            End Get
        End Property

    End Class

End Namespace
