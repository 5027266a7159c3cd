' Tests of the money side of the business library: how a cashier's receipt spreads its
' payments over the non-case fees and the cases' fees.
Imports FENRIZA.Court.Business

''' <summary>
''' Each test makes its own cases, payment types or cashier with a Guid-based case number or a
''' random ID, so tests sharing the one fixture database do not pick up each other's rows.
''' </summary>
Public Class FinancialTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>
    ''' Builds an unsaved payment. Its category decides what a surplus becomes: cash left over is
    ''' counted as change, while check money left over is counted as overage.
    ''' </summary>
    Private Function Payment(ByVal pAmount As Decimal, ByVal pCategory As String) As cPayment
        Return New cPayment(_DL.DataBase) With {.PaymentAmount = pAmount, .PaymentCategory = pCategory}
    End Function

    <Fact>
    Public Sub ReceiptPaysNonCaseFeesThenCasesWithChangeOverageAndRefund()
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "F-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        ' Recalculate runs before Save so the stored fee carries an outstanding amount worked out
        ' from its total: 100 here, and 50 − 20 = 30 for the cost below.
        Dim lFine As New cCaseFee(_DL.DataBase) With {.CaseID = lCase.CaseID, .TotalFee = 100D, .Assessed = True}
        lFine.Recalculate()
        lFine.Save()
        Dim lCost As New cCaseFee(_DL.DataBase) With {.CaseID = lCase.CaseID, .TotalFee = 50D, .AmountPaid = 20D, .Assessed = True}
        lCost.Recalculate()
        lCost.Save()
        ' The case is loaded again from the database so that its fee collection holds the two fees
        ' just saved.
        Dim lCase2 As New cCase(_DL.DataBase, _DL.Globals)
        lCase2.Load(lCase.CaseID)

        Dim lMF As New cMasterFinancial(_DL.Globals)
        ' The entry under CaseID −1 holds the fees that belong to no case, and the master
        ' financial is indexed by case ID, as in lMF(-1).
        lMF.AddCase(New cCase(_DL.DataBase, _DL.Globals) With {.CaseID = -1})
        ' A 5 fee at quantity 3 leaves 15 outstanding. The non-case entry's cap is then set by
        ' hand to that 15.
        Dim lCopies As New cFeeThumbnail(New cFee(_DL.DataBase) With {.FeeBaseAmount = 5D}, -1D, True)
        lCopies.ChangeQuantity(3)
        lMF(-1).Fees.AddItem(lCopies)
        lMF(-1).MaxAmountCanPayOnCase = lMF(-1).Fees.TotalAmountOustanding
        Dim lEntry As cCaseMasterFinancial = lMF.AddCase(lCase2)
        ' 130 is the case's outstanding 100 + 30. TotalFees is 15 + 100 + 50 = 165, using full
        ' totals. TotalPreviousPaid is the 20 already paid on the cost.
        Assert.Equal(130D, lEntry.MaxAmountCanPayOnCase)
        Assert.Equal(165D, lMF.TotalFees)
        Assert.Equal(20D, lMF.TotalPreviousPaid)

        ' 160 tendered: 15 on the copies, 130 on the case; 15 left is change out of the cash.
        lMF.AddPayment(Payment(100D, "CASH"))
        ' After both payments, 160 covers the 145 owed (15 + 130), and the 15 left over falls
        ' within the cash.
        lMF.AddPayment(Payment(60D, "CHECK"))
        Assert.Equal(15D, lMF(-1).TotalPaidOnCase)
        Assert.Equal(130D, lMF.TotalCaseApplied)
        ' The case's 130 covers both fees in full, so the fine receives its whole 100.
        Assert.Equal(100D, lEntry.Fees.Single(Function(f) f.CaseFeeID = lFine.CaseFeeID).AmountApplied)
        Assert.Equal(15D, lMF.TotalChange)
        Assert.Equal(0D, lMF.TotalOverage)
        Assert.Equal(0D, lMF.TotalBalance)

        ' The cashier takes only 50 on the case, the cost first: what a check leaves is overage,
        ' or a refund when the cashier applies it so.
        lMF.GlobalPayments.Clear()
        ' The cashier caps the case at 50, below its 130. Fixing the cost's allocation at 30
        ' leaves 50 − 30 = 20 of the cap for the fine.
        lEntry.MaxAmountCanPayOnCaseFromUser(50D)
        lEntry.Fees.Single(Function(f) f.CaseFeeID = lCost.CaseFeeID).AllocationAmount = 30D
        lMF.AddPayment(Payment(100D, "CHECK"))
        ' The check must cover 15 on the copies and 50 on the case, 65 in all. That leaves 100 −
        ' 65 = 35, which is overage rather than change because it is check money.
        Assert.Equal(20D, lEntry.Fees.Single(Function(f) f.CaseFeeID = lFine.CaseFeeID).AmountApplied)
        Assert.Equal(30D, lEntry.Fees.Single(Function(f) f.CaseFeeID = lCost.CaseFeeID).AmountApplied)
        Assert.Equal(0D, lMF.TotalChange)
        Assert.Equal(35D, lMF.TotalOverage)
        lMF.ApplyOverageAsRefund = True
        ' Once ApplyOverageAsRefund is set, ApplyPayments moves the 35 out of overage and into
        ' refund.
        lMF.ApplyPayments(_DL.Globals, True)
        Assert.Equal(35D, lMF.TotalRefund)
        Assert.Equal(0D, lMF.TotalOverage)

        ' Too little tendered: the case is reported short.
        lMF.GlobalPayments.Clear()
        ' The copies take their 15 first, leaving 25 for the case. The case's cap is still 50, so
        ' the balance is 50 − 25 = 25, and ProblemMessage names the short case by its number.
        lMF.AddPayment(Payment(40D, "CASH"))
        Assert.Equal(25D, lMF.TotalCaseApplied)
        Assert.Equal(25D, lMF.TotalBalance)
        Assert.Contains(lCase.CaseNumber, lMF.ProblemMessage)
    End Sub

    ''' <summary>
    ''' The payment type name gets a random suffix so it is unique, while its category stays exactly
    ''' CASH or CHECK. The closeout sorts payments by that category.
    ''' </summary>
    Private Function NewPaymentType(ByVal pCategory As String) As cPaymentType
        Dim lType As New cPaymentType(_DL.DataBase) With {.PaymentType = pCategory & Guid.NewGuid.ToString("N").Substring(0, 6), .PaymentCategory = pCategory}
        lType.Save()
        Return lType
    End Function

    <Fact>
    Public Sub CloseoutCountsTheCashiersOpenPaymentsAgainstTheDrawer()
        Dim lCash As cPaymentType = NewPaymentType("CASH")
        Dim lCheck As cPaymentType = NewPaymentType("CHECK")
        ' A random cashier ID means the closeout loads only the payments made in this test.
        Dim lCashier As Integer = New Random().Next(100000, 900000)
        Dim lTrans As New cTransaction(_DL.DataBase, _DL.Globals)
        ' This cash payment carries 7.50 in change, written as a string.
        lTrans.AddPayment(lCash.PaymentTypeID, 50D, "").Change = "7.50"
        lTrans.AddPayment(lCheck.PaymentTypeID, 30D, "101")
        lTrans.AddPayment(lCheck.PaymentTypeID, 20D, "102").VoidDate = Date.Today
        lTrans.AddPayment(lCheck.PaymentTypeID, 40D, "103").CloseoutID = 999999
        ' The cashier is set after the transaction is saved, and then the transaction is saved
        ' again under that cashier.
        lTrans.SaveTransaction(False)
        lTrans.CashierByUserID = lCashier
        lTrans.Save()

        Dim lCloseout As New cCloseout(_DL.DataBase) With {.CashierByUserID = lCashier, .CloseoutDate = Date.Today, .StartingCash = 100D, .EndingCash = 145D, .TotalChecks = 30D}
        lCloseout.LoadUnreconciledPayments()
        ' Three of the four payments load as unreconciled. Of the checks, only the 30 one counts
        ' toward the system total, so neither the voided 20 nor the 40 that already has a closeout
        ' ID is counted.
        Assert.Equal(3, lCloseout.TransactionPayments.Count)
        lCloseout.SetSystemPayments()
        lCloseout.UpdateOverShort()
        ' System cash is 50 tendered − 7.50 change = 42.5. Cash over/short is 145 ending − 100
        ' starting − 42.5 = 2.5. Counted checks of 30 match the system's 30, giving 0.
        Assert.Equal(42.5D, lCloseout.SystemCash)
        Assert.Equal(30D, lCloseout.SystemChecks)
        Assert.Equal(2.5D, lCloseout.CashOverShort)
        Assert.Equal(0D, lCloseout.ChecksOverShort)
        ' No payment of category OTHER exists, so its total is 0.
        Assert.Equal(0D, lCloseout.GetPaymentAmountsByPaymentCategory("OTHER"))
    End Sub

    <Fact>
    Public Sub PaymentPlanAsksEachCaseItsShareOfWhatIsDue()
        Dim lPlan As New cPaymentPlan(_DL.DataBase, _DL.Globals)
        ' The past installment owes 50 − 10 paid = 40. AmountDue is set as a string.
        lPlan.PaymentPlanSchedules.Add(New cPaymentPlanSchedule(_DL.DataBase) With {.PaymentDueDate = Date.Today.AddMonths(-1), .AmountDue = "50", .PaidAmount = 10D})
        lPlan.PaymentPlanSchedules.Add(New cPaymentPlanSchedule(_DL.DataBase) With {.PaymentDueDate = Date.Today.AddMonths(1), .AmountDue = "50"})
        lPlan.Save()
        Dim lCaseIDs As New List(Of Integer)
        For Each lAmount As Decimal In {300D, 100D}
            Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "P-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
            lCase.Save()
            ' The fees of 300 and 100 on the plan make the cases' shares 3/4 and 1/4.
            Dim lFee As New cCaseFee(_DL.DataBase) With {.CaseID = lCase.CaseID, .TotalFee = lAmount, .Assessed = True, .PaymentPlanID = lPlan.PaymentPlanID}
            lFee.Recalculate()
            lFee.Save()
            lCaseIDs.Add(lCase.CaseID)
        Next

        ' 40 is due and unpaid: three quarters of it falls on the case that owes three quarters.
        Assert.Equal(30D, lPlan.AmountToPay(lCaseIDs(0), 0D, Nothing))
        ' The second case's share of 40 is 10, and the 5 passed in brings the result to 15.
        Assert.Equal(15D, lPlan.AmountToPay(lCaseIDs(1), 5D, Nothing))
        Dim lFirst As cPaymentPlanSchedule = lPlan.PaymentPlanSchedules.OrderBy(Function(s) s.PaymentDueDate).First
        ' The first installment paid: nothing is due yet, so the next installment is asked.
        lFirst.PaidAmount = 50D
        ' With the past installment fully paid, the next 50 is the one asked for: 3/4 of 50 =
        ' 37.5.
        Assert.Equal(37.5D, lPlan.AmountToPay(lCaseIDs(0), 0D, Nothing))
        lFirst.PaidAmount = 10D

        ' The first installment's unpaid 40 moves to the remaining schedule. The first keeps only
        ' the 10 that was paid, and the last becomes 50 + 40 = 90.
        lPlan.TakeBalanceAndApplyToRemainingSchedules(lFirst)
        Assert.Equal(10D, CDec(lFirst.AmountDue))
        Assert.Equal(90D, CDec(lPlan.PaymentPlanSchedules.OrderBy(Function(s) s.PaymentDueDate).Last.AmountDue))
    End Sub

    <Fact>
    Public Sub SplitCheckWritesAShareOfWhatIsUsedToEachPayee()
        Dim lCheck As New cCheck(_DL.DataBase) With {.CheckName = "Depositor", .Status = eCheckStatus.Pending}
        ' Two details of 60 and 40 make a 100 check.
        Dim lBond As cCheckDetail = lCheck.AddDetail(0, 0, 0, 60D, "bond refund", 0)
        Dim lFees As cCheckDetail = lCheck.AddDetail(0, 0, 0, 40D, "fees", 0)
        lCheck.Save()
        Dim lMessage As String = ""
        Assert.True(lCheck.IsSplitable(lMessage))

        Dim lSplit As New cSplitCheck(lCheck)
        ' Marking 60 and 10 as used gives the first split 70. Cutting it to 50 leaves 20 for the
        ' second split, and nothing remains available.
        lSplit.Details(0).UsedAmount = 60D
        lSplit.Details(1).UsedAmount = 10D
        Dim lFirst As cSplitInfo = lSplit.CreateSplit
        Assert.Equal(70D, lFirst.SplitAmount)
        lFirst.SplitAmount = 50D
        Dim lSecond As cSplitInfo = lSplit.CreateSplit
        Assert.Equal(20D, lSecond.SplitAmount)
        Assert.Equal(0D, lSecond.AmountAvailable)
        ' A split is not valid until it has a payee name and address.
        Assert.False(lSecond.IsValid)
        For Each lShare As cSplitInfo In lSplit.Splits
            ' The split marked "Payee 1" is the second one, so split indexes start at 0.
            lShare.CheckName = "Payee " & lShare.Index
            lShare.Address1 = "1 Main"
            lShare.City = "Town"
            lShare.State = "ST"
            lShare.Zip = "00000"
            Assert.True(lShare.IsValid)
        Next

        ' The original check keeps only what no split used: 100 − 70 = 30. The bond detail is
        ' fully used (60 − 60 = 0) and the fees detail keeps 40 − 10 = 30.
        cCheck.SplitChecks({lSplit})
        Assert.Equal(30D, lCheck.CheckAmount)
        Assert.Equal(0D, lBond.InvoiceAmount)
        Assert.Equal(30D, lFees.InvoiceAmount)
        Dim lNew As New cChecks(_DL.DataBase)
        ' Checks written by the split get IDs after the original check's ID.
        lNew.LoadBySQL("SELECT * FROM tblCheck WHERE CheckID > @ID ORDER BY CheckID", _DL.DataBase.Param("@ID", lCheck.CheckID))
        Dim lSecondCheck As cCheck = lNew.Single(Function(c) c.CheckName = "Payee 1")
        Assert.Equal(20D, lSecondCheck.CheckAmount)
        Assert.Equal({10D, 10D}, lSecondCheck.CheckDetails.Select(Function(d) d.InvoiceAmount).ToArray)
    End Sub

    <Fact>
    Public Sub PostingABondTakesItsMoneyInOnAReceipt()
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "B-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        Dim lBond As New cCaseBond(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .BondNumber = "BN-" & lCase.CaseID}
        lBond.Save()
        ' Posting with no amount returns a message and writes no receipt. An empty string means
        ' the posting succeeded.
        Assert.Contains("no amount", lBond.PostBond(Date.Today, True, False, Nothing))
        Assert.Null(lBond.PostTransaction)

        lBond.BondAmount = 500D
        Assert.Equal("", lBond.PostBond(Date.Today, True, False, Nothing))
        Dim lReceipt As cTransaction = lBond.PostTransaction
        Assert.Equal(Date.Today, lBond.PostDate.Date)
        Assert.Equal(500D, lReceipt.TransactionPayments.Single.PaymentAmount)
        Assert.Equal(lBond.CaseBondID, lReceipt.TransactionPayments.Single.CaseBondID)
        Assert.Equal(lCase.CaseID, lReceipt.TransactionDetails.Single.CaseID)
        ' After posting, CanPost reports the bond as already posted.
        Assert.Contains("already posted", lBond.CanPost.ToString)
    End Sub

    <Fact>
    Public Sub ReleasingACashBondPaysTheChosenFeesAndWritesTheChecks()
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "R-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        Dim lFine As New cCaseFee(_DL.DataBase) With {.CaseID = lCase.CaseID, .TotalFee = 120D, .Assessed = True}
        lFine.Recalculate()
        lFine.Save()
        Dim lBond As New cCaseBond(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .BondNumber = "RB-" & lCase.CaseID, .BondAmount = 500D}
        lBond.Save()
        lBond.PostBond(Date.Today, True, False, Nothing)
        ' The case is loaded again so it sees the posted bond and the saved fine.
        lCase = New cCase(_DL.DataBase, _DL.Globals)
        lCase.Load(lBond.CaseID)

        ' As the release screen does: the bond pays the case's fees, the rest goes to checks.
        Dim lMF As New cMasterFinancial(_DL.Globals)
        lMF.AddCase(lCase)
        lMF.GlobalPayments.AddItem(New cPayment(lBond, 500D, -1))
        lMF.ApplyPayments(_DL.Globals, True)
        Dim lManager As New cDisbursementManager(False, False)
        lManager.AddCaseFee(lCase, True)
        lManager.CopyFromMasterFinancial(lMF)
        ' The manager copies the 120 the bond paid on the fine, which leaves 500 − 120 = 380 for
        ' the depositor.
        Assert.Equal(120D, lManager.FeeAmounts.Single)
        Assert.Equal(380D, lManager.AmountToRefundToDepositor)
        Dim lVictim As New cCheckRecipient("Victim", 0D)
        lManager.AddCheckRecipient(lVictim, 0D)
        ' Moving 80 of the depositor's money to the victim leaves 380 − 80 = 300.
        lManager.SplitDepositorAmount(80D, lVictim)
        Assert.Equal(300D, lManager.AmountToRefundToDepositor)

        Dim lReceipt As cTransaction = lBond.Release(Date.Today, lManager, Nothing, Nothing, lMF)
        ' The release receipt pays the 120 on the fine. The checks come out in recipient order, 80
        ' then 300, and the bond has nothing left available.
        Assert.Equal(120D, lReceipt.TransactionPayments.Single.PaymentAmount)
        Dim lStored As New cCaseFee(_DL.DataBase)
        lStored.Load(lFine.CaseFeeID)
        Assert.Equal(0D, lStored.AmountOutstanding)
        Assert.Equal({80D, 300D}, lBond.Checks.Select(Function(c) c.CheckAmount).ToArray)
        Assert.Equal(Date.Today, lBond.ReleasedDate.Date)
        Assert.Equal(0D, lBond.BondAmountAvailable)
        Assert.Contains("already released", lBond.CanRelease(Nothing, False).ToString)
    End Sub

    <Fact>
    Public Sub PayoffAddsEachDaysInterestSinceItWasLastAccrued()
        Dim lFees As New cCaseFees(_DL.DataBase)
        ' Only this fee bears interest: 1000 at a rate of 10, with 5 already accrued as of ten
        ' days ago.
        lFees.Add(New cCaseFee(_DL.DataBase) With {.TotalFee = 1000D, .AmountOutstanding = 1000D, .Assessed = True, .InterestType = 1, .InterestRate = 10D,
            .InterestAccrued = 5D, .InterestAccruedDate = Date.Today.AddDays(-10)})
        lFees.Add(New cCaseFee(_DL.DataBase) With {.TotalFee = 50D, .AmountOutstanding = 50D, .Assessed = True})
        ' 0.274 is 1000 × 10% / 365 rounded to three places. The payoff is the 1050 owed + 5
        ' accrued + 10 days × 0.274 = 1057.74.
        Assert.Equal(0.274D, lFees.CurrentPerdiemRate)
        Assert.Equal(1057.74D, lFees.Payoffamount(Date.Today))
        ' For a date before the last accrual, no new days are added, so the payoff is 1050 + 5 =
        ' 1055.
        Assert.Equal(1055D, lFees.Payoffamount(Date.Today.AddDays(-20)))
    End Sub

End Class
