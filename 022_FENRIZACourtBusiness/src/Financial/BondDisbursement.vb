' Releasing a bond's money: what of it pays the cases' fees (as the receipt figures spread a bond
' payment over them), the checks written to other payees, what the county may claim, and what
' is left to refund to the depositor.
Namespace FENRIZA.Court.Business

    ''' <summary>What a case fee's disbursement pays for.</summary>
    Public Enum FeeDisbursementTypes
        Fee = 0
        CourtCost = 1
        Fine = 2
        Restitution = 3
        Interest = 4
    End Enum

    Partial Public Class cCaseFeeDisbursement

        <DBColumn("int")>
        Public Overridable Property FeeDisbursementType As FeeDisbursementTypes
            Get
                Return CType(CIntFromObj(GetValue("FeeDisbursementType")), FeeDisbursementTypes)
            End Get
            Set(ByVal value As FeeDisbursementTypes)
                SetValue("FeeDisbursementType", CInt(value))
            End Set
        End Property

    End Class

    Partial Public Class cCaseFee

        ''' <summary>What the fee's disbursements of a type have outstanding (pOtherTypes: of the other types).</summary>
        Public Function FeeAmountOutstandingByDisbursementType(ByVal pType As FeeDisbursementTypes, ByVal pOtherTypes As Boolean) As Decimal
            Return CaseFeeDisbursements.Where(Function(d) (d.FeeDisbursementType = pType) <> pOtherTypes).Sum(Function(d) d.AmountOutstanding)
        End Function

        ''' <summary>The fee as the bond release lists it: case number, fee code and description.</summary>
        Public ReadOnly Property ReleaseBondDescriptionText As String
            Get
                Dim lCaseNumber As String = If(ParentCase Is Nothing, "", ParentCase.CaseNumber)
                Return String.Format("{0} {1} {2}", lCaseNumber, FeeCode, If(Fee Is Nothing, "", Fee.FeeDescription)).Trim
            End Get
        End Property

    End Class

    Partial Public Class cPayment

        ''' <summary>A payment of pAmount made with a bond (for its case when pCaseID is below 1).</summary>
        Public Sub New(ByVal pCaseBond As cCaseBond, ByVal pAmount As Decimal, ByVal pCaseID As Integer)
            MyBase.New(pCaseBond._DB)
            CaseBondID = pCaseBond.CaseBondID
            CaseID = If(pCaseID > 0, pCaseID, pCaseBond.CaseID)
            PaymentAmount = pAmount
            PaymentCategory = "BOND"
            Dim lType As cPaymentType = If(pCaseBond.BondType Is Nothing, Nothing, pCaseBond.BondType.PaymentType(pCaseBond))
            If lType IsNot Nothing Then PaymentTypeID = lType.PaymentTypeID
        End Sub

    End Class

    Public Class cDisbursementManager

        Private _Total As Decimal
        Private _Applied As New Dictionary(Of Integer, Decimal)

        ''' <summary>pDisburseBonds: the clerk decides how much of the bond each fee takes (the fee's max).</summary>
        Public Sub New(ByVal pMuniSystem As Boolean, ByVal pDisburseBonds As Boolean)
            MuniSystem = pMuniSystem
            DisburseBonds = pDisburseBonds
        End Sub

        Public ReadOnly Property MuniSystem As Boolean
        Public ReadOnly Property DisburseBonds As Boolean
        Public ReadOnly Property CaseFees As New List(Of cCaseFee)
        Public ReadOnly Property FeeSelected As New List(Of Boolean)
        Public ReadOnly Property FeeMaxUser As New List(Of Decimal)
        Public ReadOnly Property Checks As New List(Of cCheckRecipient)
        ''' <summary>Whether what the fees and checks leave goes to the county instead of the depositor.</summary>
        Public Property ClaimRemainderForCounty As Boolean

        Public Sub AddCaseFee(ByVal pCaseFee As cCaseFee, ByVal pSelect As Boolean)
            If CaseFees.Any(Function(f) f.CaseFeeID = pCaseFee.CaseFeeID AndAlso Not f.IsNew) Then Exit Sub
            CaseFees.Add(pCaseFee)
            FeeSelected.Add(pSelect)
            FeeMaxUser.Add(pCaseFee.EffectiveAmountOutstanding)
        End Sub

        ''' <summary>Adds the case's assessed fees that have something outstanding.</summary>
        Public Sub AddCaseFee(ByVal pCase As cCase, ByVal pSelect As Boolean)
            For Each lFee As cCaseFee In pCase.CaseFees.Where(Function(f) f.Assessed AndAlso f.EffectiveAmountOutstanding > 0)
                AddCaseFee(lFee, pSelect)
            Next
        End Sub

        Private Function IndexOf(ByVal pCaseFeeID As Integer) As Integer
            Return CaseFees.FindIndex(Function(f) f.CaseFeeID = pCaseFeeID)
        End Function

        Public Sub SelectFee(ByVal pCaseFeeID As Integer, ByVal pSelected As Boolean)
            Dim i As Integer = IndexOf(pCaseFeeID)
            If i >= 0 Then FeeSelected(i) = pSelected
        End Sub

        Public Sub SelectAllFees(ByVal pSelected As Boolean)
            For i As Integer = 0 To FeeSelected.Count - 1
                FeeSelected(i) = pSelected
            Next
        End Sub

        ''' <summary>The most of the bond a fee takes, as the clerk typed it (below zero counts as zero).</summary>
        Public Sub SetFeeMaxUser(ByVal pValue As String, ByVal pCaseFeeID As String)
            Dim i As Integer = IndexOf(CIntFromObj(pCaseFeeID))
            If i >= 0 Then FeeMaxUser(i) = Math.Max(0D, CDecFromObj(pValue))
        End Sub

        Public ReadOnly Property FeeOutstandingAmounts As List(Of Decimal)
            Get
                Return CaseFees.Select(Function(f) f.EffectiveAmountOutstanding).ToList
            End Get
        End Property

        ''' <summary>What the bond pays on each fee (as the receipt figures applied it).</summary>
        Public ReadOnly Property FeeAmounts As List(Of Decimal)
            Get
                Return CaseFees.Select(Function(f, i) If(FeeSelected(i) AndAlso _Applied.ContainsKey(f.CaseFeeID), _Applied(f.CaseFeeID), 0D)).ToList
            End Get
        End Property

        Public ReadOnly Property CheckAmounts As List(Of Decimal)
            Get
                Return Checks.Select(Function(c) c.Amount).ToList
            End Get
        End Property

        ''' <summary>What the fees and the checks leave of the bond.</summary>
        Private ReadOnly Property Remainder As Decimal
            Get
                Return Math.Max(0D, _Total - FeeAmounts.Sum - Checks.Sum(Function(c) c.Amount))
            End Get
        End Property

        Public ReadOnly Property ClaimRemainderAmount As Decimal
            Get
                Return If(ClaimRemainderForCounty, Remainder, 0D)
            End Get
        End Property

        Public ReadOnly Property AmountToRefundToDepositor As Decimal
            Get
                Return If(ClaimRemainderForCounty, 0D, Remainder)
            End Get
        End Property

        ''' <summary>Takes the bond payment and what it applied to each fee from the receipt figures.</summary>
        Public Sub CopyFromMasterFinancial(ByVal pMF As cMasterFinancial)
            _Total = pMF.GlobalPayments.Where(Function(p) p.VoidDate = Date.MinValue).Sum(Function(p) p.PaymentAmount)
            _Applied.Clear()
            For Each lEntry As cCaseMasterFinancial In pMF
                For Each lFee As cFeeThumbnail In lEntry.Fees.Where(Function(f) f.CaseFeeID > 0)
                    _Applied(lFee.CaseFeeID) = lFee.AmountApplied
                Next
            Next
        End Sub

        Public Sub AddCheckRecipient(ByVal pRecipient As cCheckRecipient, ByVal pAmount As Decimal)
            pRecipient.Amount = pAmount
            If Not Checks.Contains(pRecipient) Then Checks.Add(pRecipient)
        End Sub

        ''' <summary>Moves pAmount of the depositor's refund to a check recipient (never more than the refund).</summary>
        Public Sub SplitDepositorAmount(ByVal pAmount As Decimal, ByVal pRecipient As cCheckRecipient)
            Dim lPart As Decimal = Math.Max(0D, Math.Min(pAmount, AmountToRefundToDepositor))
            If Not Checks.Contains(pRecipient) Then Checks.Add(pRecipient)
            pRecipient.Amount += lPart
        End Sub

    End Class

End Namespace
