' Tests of the fee rules that 010's cashier and fee screens call (022's src/Financial/).
Imports FENRIZA.Court.Business

Public Class FeeRulesTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>A waive of several fees spreads its amount in payment priority order, each fee up to what it owes, and is stored.</summary>
    <Fact>
    Public Sub WaiveOfSeveralFeesFollowsTheirOrderAndIsStored()
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "W-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        Dim lSecond As New cCaseFee(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .TotalFee = 100D, .Assessed = True, .FeePaymentPriority = 2}
        Dim lFirst As New cCaseFee(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .TotalFee = 30D, .Assessed = True, .FeePaymentPriority = 1}
        For Each lFee As cCaseFee In {lSecond, lFirst}
            lFee.Recalculate()
            lCase.CaseFees.Add(lFee)
        Next
        lCase.CaseFees.Save()

        lCase.CaseFees.DeterminePreviewWaiveOrder()
        lCase.CaseFees.DeterminePreview(1, 50D, False)
        Assert.Equal({30D, 20D}, {lFirst.PreviewWaiveAmount, lSecond.PreviewWaiveAmount})
        lCase.CaseFees.CommitNewWaives()

        Dim lStored As New cCaseFee(_DL.DataBase, _DL.Globals)
        lStored.Load(lSecond.CaseFeeID)
        Assert.Equal(80D, lStored.AmountOutstanding)
        Assert.Equal(20D, lStored.WaivedAmount)
        Assert.Equal(0D, lFirst.AmountOutstanding)
    End Sub

End Class
