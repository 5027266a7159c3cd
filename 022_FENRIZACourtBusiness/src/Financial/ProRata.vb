' A waive (or payment) of one amount spread over case fees in proportion to what each owes, as
' the cashier's figures (cMasterFinancial) hold it; and a court type's fee by its fee.
Imports System.Runtime.CompilerServices
Namespace FENRIZA.Court.Business

    Public Class ProRataCollection
        Implements IDisposable

        Private ReadOnly _Master As cMasterFinancial
        Private ReadOnly _CaseFees As List(Of cCaseFee)
        Private ReadOnly _Amount As Decimal
        Private ReadOnly _WithInterest As Boolean

        Public Sub New(ByVal pMaster As cMasterFinancial, ByVal pCaseFees As List(Of cCaseFee), ByVal pGlobals As cGlobal, ByVal pAmount As Decimal, ByVal pWithInterest As Boolean)
            _Master = pMaster
            _CaseFees = pCaseFees
            _Amount = pAmount
            _WithInterest = pWithInterest
        End Sub

        Private Function Owed(ByVal pFee As cCaseFee) As Decimal
            Return Math.Max(0D, If(_WithInterest, pFee.EffectiveAmountOutstanding, pFee.AmountOutstanding))
        End Function

        ''' <summary>
        ''' Applies the amount to the fees' lines in the cashier's figures (a line is added for a
        ''' fee that has none): each its share by what it owes, the last the rest, none more than it owes.
        ''' </summary>
        Public Sub ApplyPayments(ByVal pGlobals As cGlobal, ByVal pRaiseEvents As Boolean)
            Dim lTotal As Decimal = _CaseFees.Sum(Function(f) Owed(f))
            If lTotal <= 0 Then Exit Sub
            Dim lAmount As Decimal = Math.Min(_Amount, lTotal)
            Dim lLeft As Decimal = lAmount
            For i As Integer = 0 To _CaseFees.Count - 1
                Dim lFee As cCaseFee = _CaseFees(i)
                Dim lShare As Decimal = If(i = _CaseFees.Count - 1, lLeft, Math.Min(Owed(lFee), Math.Round(lAmount * Owed(lFee) / lTotal, 2)))
                lLeft -= lShare
                Dim lEntry As cCaseMasterFinancial = _Master.FirstOrDefault(Function(m) m.CaseID = lFee.CaseID)
                If lEntry Is Nothing Then
                    Dim lCase As cCase = If(lFee.ParentCaseFees Is Nothing, Nothing, lFee.ParentCaseFees.ParentCase)
                    If lCase Is Nothing Then Continue For
                    lEntry = New cCaseMasterFinancial(lCase, Nothing, False)
                    lEntry.Fees.Clear()
                    _Master.Add(lEntry)
                End If
                Dim lThumb As cFeeThumbnail = lEntry.Fees.FirstOrDefault(Function(t) t.CaseFeeID = lFee.CaseFeeID)
                If lThumb Is Nothing Then lThumb = lEntry.Fees.AddItem(New cFeeThumbnail(lFee))
                lThumb.AmountApplied = lShare
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _CaseFees.Clear()
        End Sub
    End Class

    Public Module CourtTypeFeeLists
        ''' <summary>The court type's entry of the fee; Nothing when the court type does not use it.</summary>
        <Extension>
        Public Function GetByFeeID(ByVal pCourtTypeFees As List(Of cCourtTypeFee), ByVal pFeeID As Integer) As cCourtTypeFee
            Return pCourtTypeFees.FirstOrDefault(Function(f) f.FeeID = pFeeID)
        End Function
    End Module

End Namespace
