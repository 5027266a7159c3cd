' Tests of the court's business library against the SQL Server stand-in with the schema of
' 022_FENRIZACourtBusiness/src/Schema/Court.sql loaded. The connection string is the
' environment's COURT_TEST_DB, else the stand-in's default database on 127.0.0.1:1433.
Imports FENRIZA.Court.Business

' The business layer keeps its database and globals in shared fields; the test classes take turns.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds one instance of this fixture for BusinessTests, hands it to the class's constructor
''' and disposes it after the last test. All tests therefore share one data layer and one logged-in
''' user.
''' </summary>
Public Class CourtDatabaseFixture
    Implements IDisposable

    Public ReadOnly DataLayer As CourtDataLayer

    Public Sub New()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        DataLayer = New CourtDataLayer(True, lConnection, False, 0)
        ' Logging in once here gives every test CurrentUser, its rights and its party. The tests
        ' below rely on the admin user's rights, such as CourtTypeCT.
        DataLayer.LoginUser("admin", "admin", True, False, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DataLayer.Dispose()
    End Sub
End Class

Public Class BusinessTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    ''' <summary>
    ''' Shared with every other test in the class, together with its Globals caches. Tests therefore
    ''' make their own rows with unique keys and clear the caches they change, rather than expecting
    ''' a fresh state.
    ''' </summary>
    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>
    ''' Each call inserts a new case under court type 1 with "T-" and 12 random hex digits as its
    ''' number. Tests never collide on case numbers, and CaseID is set once Save returns.
    ''' </summary>
    Private Function NewCase() As cCase
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals)
        lCase.CaseNumber = "T-" & Guid.NewGuid.ToString("N").Substring(0, 12)
        lCase.CourtTypeID = 1
        lCase.Save()
        Return lCase
    End Function

    <Fact>
    Public Sub LoginChecksThePasswordAsStored()
        ' LoginUser returns the user on a match and Nothing for a wrong password or an unknown
        ' login. The admin may add CourtTypeCT, and CT is the only court type expected in the list
        ' filtered by create permissions.
        Dim lUser As FENRIZALib.FENRIZAUser = _DL.LoginUser("admin", "admin", False, False, False)
        Assert.Equal("admin", lUser.UserLogin)
        Assert.True(lUser.Active AndAlso lUser.Rights.RoleActive)
        Assert.True(lUser.Rights.CanAdd("CourtTypeCT"))
        Assert.Equal({"CT"}, _DL.Globals.CourtTypes.GetCollectionByCreatePermissions().Select(Function(c) c.CourtTypeCode).ToArray)
        Assert.Null(_DL.LoginUser("admin", "wrong", False, False, False))
        Assert.Null(_DL.LoginUser("nobody", "admin", False, False, False))
        Dim lGuid As Integer = 0
        ' EncryptPassword sets lGuid through its by-reference argument to a non-zero value. The
        ' hash matches again only with that same value, so lGuid + 1 must fail.
        Dim lHash As String = cPartyUser.EncryptPassword("secret", lGuid)
        Assert.NotEqual(0, lGuid)
        Assert.True(cPartyUser.PasswordMatches("secret", lHash, lGuid))
        Assert.False(cPartyUser.PasswordMatches("secret", lHash, lGuid + 1))
    End Sub

    <Fact>
    Public Sub CaseNumberAndIDLookups()
        Dim lCase As cCase = NewCase()
        Assert.True(lCase.CaseID > 0)
        ' The padded number still finds the case, so the lookup ignores surrounding spaces. An
        ' unknown number gives 0, and an unknown ID gives an empty string.
        Assert.Equal(lCase.CaseID, cCase.CaseIDByCaseNumber(" " & lCase.CaseNumber & " "))
        Assert.Equal(lCase.CaseNumber, cCase.CaseNumberFromCaseID(lCase.CaseID))
        Assert.Equal(0, cCase.CaseIDByCaseNumber("no such case"))
        Assert.Equal("", cCase.CaseNumberFromCaseID(-1))
        ' CaseNumberCount leaves out the case whose ID is passed. With the case's own ID no other
        ' case holds the number (0); with 0 the case itself is counted (1).
        Assert.Equal(0, cCase.CaseNumberCount(lCase.CaseNumber, lCase.CaseID))
        Assert.Equal(1, cCase.CaseNumberCount(lCase.CaseNumber, 0))
    End Sub

    <Fact>
    Public Sub SealedAndConfidentialCasesNeedTheirRight()
        Dim lCase As cCase = NewCase()
        Dim lMessage As String = ""
        Assert.True(cCase.UserCanAccessCase(lCase.CaseID, _DL.CurrentUser, False, False, lMessage))
        ' Once the case is sealed, access is refused with a message containing "sealed" while the
        ' third argument is False, and granted when it is True.
        lCase.CaseSecurity = CourtConstants.CaseSecurity.Sealed
        lCase.Save()
        Assert.False(cCase.UserCanAccessCase(lCase.CaseID, _DL.CurrentUser, False, True, lMessage))
        Assert.Contains("sealed", lMessage)
        Assert.True(cCase.UserCanAccessCase(lCase.CaseID, _DL.CurrentUser, True, False, lMessage))
        ' Confidential is refused even with the third and fourth arguments True. Adding the user's
        ' own party to the case as ATT then grants access with both False, and the nonexistent
        ' case -1 is always refused.
        lCase.CaseSecurity = CourtConstants.CaseSecurity.Confidential
        lCase.Save()
        Assert.False(cCase.UserCanAccessCase(lCase.CaseID, _DL.CurrentUser, True, True, lMessage))
        Dim lParty As New cCaseParty(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .PartyID = _DL.CurrentUser.PartyID, .CasePartyType = "ATT"}
        lParty.Save()
        Assert.True(cCase.UserCanAccessCase(lCase.CaseID, _DL.CurrentUser, False, False, lMessage))
        Assert.False(cCase.UserCanAccessCase(-1, _DL.CurrentUser, True, True, lMessage))
    End Sub

    <Fact>
    Public Sub DocketSequenceNumbersCountPerCaseAndDay()
        Dim lCase As cCase = NewCase()
        ' Numbers count dockets per case and calendar day: the second docket, five hours later on
        ' the same day, gets 2, and the next day starts again at 1. Passing a docket's own ID
        ' leaves it out of the count, so asking twice keeps 2; passing 0 counts every existing
        ' docket of that day.
        Dim lDay As New Date(2024, 3, 5, 9, 30, 0)
        Dim lFirst As New cCaseDocket(_DL.DataBase) With {.CaseID = lCase.CaseID, .DocketDate = lDay, .DocketText = "first"}
        lFirst.Save()
        Assert.Equal(1, cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lDay, lFirst.CaseDocketID))
        Dim lSecond As New cCaseDocket(_DL.DataBase) With {.CaseID = lCase.CaseID, .DocketDate = lDay.AddHours(5), .DocketText = "second"}
        lSecond.Save()
        Assert.Equal(2, cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lSecond.DocketDate, lSecond.CaseDocketID))
        ' Asking again for a docket that has its number keeps it: the docket itself is not counted.
        Assert.Equal(2, cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lSecond.DocketDate, lSecond.CaseDocketID))
        Assert.Equal(1, cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lDay.AddDays(1), 0))
        ' The number is also written to the docket row, as the reload shows.
        Dim lReload As New cCaseDocket(_DL.DataBase)
        Assert.Equal(1, lReload.Load(lSecond.CaseDocketID))
        Assert.Equal(2, lReload.DocketSequenceNumber)
    End Sub

    <Fact>
    Public Sub PaymentsAndReversalsApplyToTheCaseFee()
        Dim lCase As cCase = NewCase()
        ' Recalculate derives the outstanding amount from total and waived: 100 - 10 = 90.
        Dim lFee As New cCaseFee(_DL.DataBase) With {.CaseID = lCase.CaseID, .TotalFee = 100D, .WaivedAmount = 10D, .Assessed = True}
        lFee.Recalculate()
        lFee.Save()
        Assert.Equal(90D, lFee.AmountOutstanding)

        Dim lPay As New cTransaction(_DL.DataBase, _DL.Globals)
        ' 60 is tendered and 50 applied to the fee, so the transaction's Balance is 60 - 50 = 10.
        lPay.AddPayment(0, 60D, "cash")
        lPay.AddCaseFeeDetail(50D, lFee, eEntryType.Normal, Nothing)
        Assert.Equal(10D, lPay.Balance)
        lPay.SaveTransaction(False)
        ' After the save, the receipt number is the transaction ID as text, and
        ' GetTransactionIDFromReceiptNumber maps it back.
        Assert.Equal(lPay.TransactionID.ToString, lPay.ReceiptNumber)
        Assert.Equal(lPay.TransactionID, cTransaction.GetTransactionIDFromReceiptNumber(lPay.ReceiptNumber))

        Dim lBack As New cTransaction(_DL.DataBase, _DL.Globals)
        ' A Reverse entry counts as negative: applying 20 gives -20 toward this fee.
        lBack.AddCaseFeeDetail(20D, lFee, eEntryType.Reverse, Nothing)
        Assert.Equal(-20D, lBack.TotalAppliedToCaseFee(lFee.CaseFeeID))
        ' Saved with status Saved, the reversal does not touch the fee yet (paid 50, outstanding
        ' 90 - 50 = 40). The later SaveTransaction without a status applies it: paid 30 and
        ' outstanding 60.
        lBack.SaveTransaction(False, eTransactionStatus.Saved)
        Dim lStored As New cCaseFee(_DL.DataBase)
        lStored.Load(lFee.CaseFeeID)
        Assert.Equal(50D, lStored.AmountPaid)
        Assert.Equal(40D, lStored.AmountOutstanding)
        lBack.SaveTransaction(False)
        lStored.Load(lFee.CaseFeeID)
        Assert.Equal(30D, lStored.AmountPaid)
        Assert.Equal(60D, lStored.AmountOutstanding)
        ' The case's TotalAssessedAmountOutstanding reflects its one assessed fee, 60.
        Dim lReloaded As New cCase(_DL.DataBase, _DL.Globals)
        lReloaded.Load(lCase.CaseID)
        Assert.Equal(60D, lReloaded.TotalAssessedAmountOutstanding)
    End Sub

    <Fact>
    Public Sub ChangesAreTrackedThroughASave()
        Dim lCase As cCase = NewCase()
        Dim lLoaded As New cCase(_DL.DataBase, _DL.Globals)
        ' A freshly loaded case is clean, and setting CaseStatus marks only that field dirty.
        ' Saving the case also saves the party added to CaseParties, fills its CaseID from the
        ' parent and clears the dirty state.
        Assert.Equal(1, lLoaded.Load(lCase.CaseID))
        Assert.False(lLoaded.IsDirty)
        lLoaded.CaseStatus = "OPEN"
        Assert.True(lLoaded.IsDirty)
        Assert.Equal({"CaseStatus"}, lLoaded.GetDirtyFields)
        Dim lParty As New cCaseParty(_DL.DataBase) With {.PartyID = _DL.CurrentUser.PartyID, .CasePartyType = "DEF"}
        lLoaded.CaseParties.Add(lParty)
        lLoaded.Save()
        Assert.False(lLoaded.IsDirty)
        Assert.Equal(lCase.CaseID, lParty.CaseID)
        Dim lAgain As New cCase(_DL.DataBase, _DL.Globals)
        lAgain.Load(lCase.CaseID)
        Assert.Equal("OPEN", lAgain.CaseStatus)
        Assert.Equal(lParty.CasePartyID, lAgain.FirstDefendant.CasePartyID)
        ' The case's first defendant is the current user's own party, whose name is
        ' "Administrator"; the same party makes IsPartyIDInvolvedInCase true.
        Assert.Equal("Administrator", cCase.FirstDefendantNameFromCaseID(lCase.CaseID))
        Assert.True(cCase.IsPartyIDInvolvedInCase(lCase.CaseID, _DL.CurrentUser.PartyID))
    End Sub

    <Fact>
    Public Sub LookupsAreFoundByGroupAndCode()
        Dim lGroup As String = "G" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The codes are saved out of order, B before A, so the combo list check shows they come
        ' back sorted.
        For Each lPair In {({"B", "Bravo"}), ({"A", "Alpha"})}
            Dim lLookup As New cLookup(_DL.DataBase) With {.LookupGroup = lGroup, .Code = lPair(0), .Description = lPair(1), .Active = True}
            lLookup.Save()
        Next
        ' Lookups are cached in Globals; clearing the tblLookup cache makes the two new rows
        ' visible.
        _DL.Globals.ClearGlobals("tblLookup")
        Dim lLookups As cLookups = _DL.Globals.Lookups
        ' Code and description lookups ignore case and surrounding spaces (" a " finds A, "bravo"
        ' finds B), and an unknown code comes back as its own description.
        Assert.Equal("Alpha", lLookups.GetByCode(" a ", lGroup).Description)
        Assert.Equal("B", lLookups.GetCodeFromDescription("bravo", lGroup))
        Assert.Equal("Z", lLookups.GetDescriptionForCode("Z", lGroup))
        Assert.Equal({"Alpha", "Bravo"}, lLookups.GetComboList(lGroup).Select(Function(l) l.Description).ToArray)
        Assert.Equal(2, lLookups.GetLookups(lGroup).Count)
        Assert.False(lLookups.LookupGroupExists(lGroup & "x"))
    End Sub

    <Fact>
    Public Sub StoredQueriesRunWithTheirFieldsAndReplacements()
        Dim lCase As cCase = NewCase()
        ' The text has an @CaseID parameter filled from a query field named CaseID, and an @EXTRA
        ' token that a text replacement swaps out before running.
        Dim lQuery As New cQuery(_DL.DataBase, _DL.Globals) With {.QueryKey = "T" & lCase.CaseID, .QueryText = "SELECT CaseNumber FROM tblCase WHERE CaseID = @CaseID @EXTRA"}
        lQuery.QueryFields.Add(New cQueryField(_DL.DataBase) With {.FieldName = "CaseID"})
        lQuery.Save()
        Dim lLoaded As New cQuery(_DL.DataBase, _DL.Globals)
        lLoaded.Load(lQuery.QueryID)
        ' LoadQueryFieldsFromItem fills the field values from the item, so @CaseID holds the
        ' case's ID as text.
        lLoaded.LoadQueryFieldsFromItem(lCase)
        Assert.Equal(lCase.CaseID.ToString, lLoaded.GetQueryField("@CaseID").FieldValue)
        ' The replacement is applied only when the query runs; GetQueryText still holds @EXTRA
        ' afterwards.
        lLoaded.AddTextReplacement(New cQueryReplace("@EXTRA", "AND CaseNumber LIKE 'T-%'", True))
        Assert.Equal(lCase.CaseNumber, lLoaded.RunQuery(Nothing, Nothing).Tables(0).Rows(0)(0))
        Assert.Contains("@EXTRA", lLoaded.GetQueryText)
        ' After ClearQueryFieldValues the single field's value reads Nothing.
        lLoaded.ClearQueryFieldValues()
        Assert.Null(lLoaded.QueryFields(0).FieldValue)
        ' A multi-print run fills each field from the item selected for it.
        Dim lOther As cCase = NewCase()
        ' With an empty replacement, and a list keyed by the field's ID pointing to lOther, the
        ' field takes its value from lOther, so the other case's number comes back.
        lLoaded.AddTextReplacement(New cQueryReplace("@EXTRA", "", True))
        Assert.Equal(lOther.CaseNumber, lLoaded.RunQuery(Nothing, New SortedList(Of Integer, FENRIZABaseClassItem) From {{lLoaded.QueryFields(0).ID, lOther}}).Tables(0).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub PaymentPlanForecastsCoverTheBalance()
        Dim lPlan As New cPaymentPlan(_DL.DataBase, _DL.Globals)
        ' The totals sum the fees: due 60 + 40 = 100, paid 5, from the first fee only.
        lPlan.PaymentPlanCaseFees.Add(New cPaymentPlanCaseFee(_DL.DataBase) With {.CaseID = 1, .AmountOutstanding = 60D, .AmountPaid = 5D})
        lPlan.PaymentPlanCaseFees.Add(New cPaymentPlanCaseFee(_DL.DataBase) With {.CaseID = 2, .AmountOutstanding = 40D})
        lPlan.SetTotalAmountDue()
        lPlan.SetTotalAmountPaid()
        Assert.Equal(100D, lPlan.TotalAmount)
        Assert.Equal(5D, lPlan.AmountPaid)
        Dim lStart As New Date(2025, 1, 31)
        ' Three payments split the 100 as 33.34, 33.34 and 33.32. The last takes what remains, 100
        ' - 66.68 = 33.32, so the parts add up exactly.
        Dim lByMonths As cPaymentPlanForecast = lPlan.ForecastPayments(3, 0D, lStart, Nothing)
        Assert.Equal({33.34D, 33.34D, 33.32D}, lByMonths.Select(Function(f) f.PaymentAmount).ToArray)
        ' A start on the 31st gives the second payment on the 28th of the following month, the
        ' last day that month has.
        Assert.Equal(New Date(2025, 2, 28), lByMonths(1).DueDate)
        ' The array {2} limits the forecast to the 40 of the fee with CaseID 2, and 25 per payment
        ' gives 25, then the remaining 15.
        Dim lByAmount As cPaymentPlanForecast = lPlan.ForecastPayments(0, 25D, lStart, {2})
        Assert.Equal({25D, 15D}, lByAmount.Select(Function(f) f.PaymentAmount).ToArray)
        ' With an interest rate of 12, a payment of 1 is flagged as too low. With two payments,
        ' the total due is 100 plus each payment's interest, and the last payment brings the
        ' balance to 0.
        lPlan.InterestRate = 12D
        Assert.True(lPlan.ForecastPayments(0, 1D, lStart, Nothing).PaymentTooLowError)
        Dim lWithInterest As cPaymentPlanForecast = lPlan.ForecastPayments(2, 0D, lStart, Nothing)
        Assert.Equal(100D + lWithInterest.Sum(Function(f) f.Interest), lWithInterest.TotalAmountDue)
        Assert.Equal(0D, lWithInterest.Last.Balance)
    End Sub

    <Fact>
    Public Sub CourtSessionFollowsResultsOfItsCases()
        Dim lCase As cCase = NewCase()
        Dim lEvent As New cEvent(_DL.DataBase) With {.StartDateTime = New Date(2025, 4, 1, 9, 0, 0)}
        lEvent.Save()
        lCase.ScheduleCaseEvent(lEvent).Save()
        Dim lSession As New cCourtDocketManager
        ' An empty session lists its event IDs as "0"; after AddEvent it lists the single event's
        ' ID.
        Assert.Equal("0", lSession.GetCommaDelimitedListOfEventIDs)
        Assert.Equal(lEvent.EventID, lSession.AddEvent(lEvent.EventID, _DL.DataBase, _DL.Globals).EventID)
        Assert.Equal(lEvent.EventID.ToString, lSession.GetCommaDelimitedListOfEventIDs)
        ' AddCase makes the session know the case's scheduled case event, found again by case ID,
        ' and the event's day counts as a session day.
        lSession.AddCase(lCase)
        Dim lCaseEvent As cCaseEvent = lCase.CaseEvents.Items(0)
        Assert.Equal(lCaseEvent.CaseEventID, lSession.GetFirstCaseEventIDForCase(lCase.CaseID))
        Assert.True(lSession.HasEventForThisDay(New Date(2025, 4, 1)))
        Dim lChanged As cCaseEvent = Nothing
        ' CourtResultChanged fires only for a CourtResult change. Editing Remark leaves lChanged
        ' as Nothing, and setting CourtResult passes that same cCaseEvent as sender.
        AddHandler lSession.CourtResultChanged, Sub(ce, e) lChanged = ce
        lCaseEvent.Remark = "late"
        Assert.Null(lChanged)
        lCaseEvent.CourtResult = "GUILTY"
        Assert.Same(lCaseEvent, lChanged)
    End Sub

    <Fact>
    Public Sub WaivesAreSpreadOverDisbursementsAndUndone()
        Dim lCase As cCase = NewCase()
        Dim lFee As New cCaseFee(_DL.DataBase) With {.CaseID = lCase.CaseID, .TotalFee = 100D, .Assessed = True}
        ' The priorities are given out of order. A waive of 40 goes first to priority 1, which is
        ' waived in full (30), and the remaining 10 goes to priority 2.
        lFee.CaseFeeDisbursements.Add(New cCaseFeeDisbursement(_DL.DataBase) With {.DisbursementPriority = 2, .DisburseAmount = 70D, .AmountOutstanding = 70D})
        lFee.CaseFeeDisbursements.Add(New cCaseFeeDisbursement(_DL.DataBase) With {.DisbursementPriority = 1, .DisburseAmount = 30D, .AmountOutstanding = 30D})
        lFee.Recalculate()
        lFee.Save()
        Dim lWaive As cCaseFeeWaive = lFee.AddWaiveRecord(True, False)
        ' CheckProposedWaiveAmount keeps a proposal between 0 and the 100 owed: 150 gives 100 and
        ' -5 gives 0.
        Assert.Equal(100D, lWaive.CheckProposedWaiveAmount(150D, lFee))
        Assert.Equal(0D, lWaive.CheckProposedWaiveAmount(-5D, lFee))
        lWaive.SetWaiveAmounts_Article5(lFee.CaseFeeDisbursements, lWaive.CheckProposedWaiveAmount(40D, lFee))
        ' CommitNewWaives stores the waive, so the reloaded fee shows waived 40 and outstanding
        ' 100 - 40 = 60.
        lFee.CommitNewWaives()
        Assert.Equal({30D, 10D}, lWaive.CaseFeeWaiveDisbursements.Select(Function(d) d.AmountWaived_Article5).ToArray)
        Dim lStored As New cCaseFee(_DL.DataBase)
        lStored.Load(lFee.CaseFeeID)
        Assert.Equal(40D, lStored.WaivedAmount)
        Assert.Equal(60D, lStored.AmountOutstanding)
        Assert.True(lStored.HasActiveCaseFeeWaives)
        ' Undoing the only active waive restores outstanding 100 and each disbursement's own 30
        ' and 70, and leaves no active waive.
        lStored.UndoWaiveRecord(lStored.ActiveCaseFeeWaives(0), True)
        Assert.Equal(100D, lStored.AmountOutstanding)
        Assert.Equal({30D, 70D}, lStored.CaseFeeDisbursements.OrderBy(Function(d) d.DisbursementPriority).Select(Function(d) d.AmountOutstanding).ToArray)
        Assert.False(lStored.HasActiveCaseFeeWaives)
    End Sub

    <Fact>
    Public Sub CaseClosesWhenItsChargesAreDecided()
        Dim lCase As cCase = NewCase()
        ' Charge 1 has a decision date and charge 2 has neither a date nor an action. All charges
        ' count as disposed only once charge 2 gets an action.
        lCase.CaseCharges.Add(New cCaseCharge(_DL.DataBase) With {.ChargeCount = 1, .CourtDecisionDate = New Date(2025, 2, 3)})
        lCase.CaseCharges.Add(New cCaseCharge(_DL.DataBase) With {.ChargeCount = 2})
        lCase.Save()
        Assert.False(lCase.AllChargesDisposed)
        lCase.CaseCharges.GetByChargeCount(2).CourtActionTaken = "DISMISSED"
        Assert.True(lCase.AllChargesDisposed)
        ' The closing date comes from charge 1's decision date. CloseCase refuses Date.MinValue
        ' and accepts that date.
        Assert.Equal(New Date(2025, 2, 3), lCase.CaseCharges.GetDateForCaseClosing)
        Assert.False(lCase.CloseCase(Date.MinValue))
        Assert.True(lCase.CloseCase(lCase.CaseCharges.GetDateForCaseClosing))
        lCase.Save()
        Dim lReloaded As New cCase(_DL.DataBase, _DL.Globals)
        lReloaded.Load(lCase.CaseID)
        Assert.True(lReloaded.IsClosed)
        ' Closing is saved with the charges, and the first charge's phase reads "I" on reload.
        Assert.Equal("I", lReloaded.CaseCharges.Items(0).ChargePhase)
        ' ReopenCase returns the new reopen record's ID and links the given charge to it. The case
        ' reloads as no longer closed, with that single reopen and that single charge.
        Dim lReopenID As Integer = lReloaded.ReopenCase(New Date(2025, 6, 1), "NEWTRIAL", {lReloaded.CaseCharges.Items(0)}, Nothing, "")
        Dim lAgain As New cCase(_DL.DataBase, _DL.Globals)
        lAgain.Load(lCase.CaseID)
        Assert.False(lAgain.IsClosed)
        Assert.Equal(lReopenID, lAgain.CaseReopens.Single.CaseReopenID)
        Assert.Equal(lReloaded.CaseCharges.Items(0).CaseChargeID, lAgain.CaseReopens(0).CaseReopenCaseCharges.Single.CaseChargeID)
    End Sub

    <Fact>
    Public Sub CaseNumbersComeFromTheCourtTypeSequence()
        Dim lCourtType As cCourtType = _DL.Globals.CourtTypes.GetByCourtType("CT")
        Dim lFirst As New cCase(_DL.DataBase, _DL.Globals) With {.CourtTypeID = lCourtType.CourtTypeID, .CaseOpenDate = New Date(2024, 5, 6)}
        Dim lSecond As New cCase(_DL.DataBase, _DL.Globals) With {.CourtTypeID = lCourtType.CourtTypeID, .CaseOpenDate = New Date(2024, 5, 7), .DefendantIdentifier = "B"}
        ' Both cases draw from the CT sequence in turn, so the second gets the next number. The
        ' number is the year, the code and the six-digit sequence, with DefendantIdentifier
        ' appended: sequence 12 gives 2024-CT-000012, then 2024-CT-000013B.
        Dim lNumber1 As String = lCourtType.AssignCaseNumber(lFirst, False)
        Dim lNumber2 As String = lCourtType.AssignCaseNumber(lSecond, False)
        Assert.Equal(lFirst.CaseSequenceNumber + 1, lSecond.CaseSequenceNumber)
        Assert.Equal("2024-CT-" & lFirst.CaseSequenceNumber.ToString("000000"), lNumber1)
        Assert.Equal("2024-CT-" & lSecond.CaseSequenceNumber.ToString("000000") & "B", lNumber2)
        ' The uniform number follows the seed court type's uniform format, the same parts without dashes.
        Assert.Equal(lNumber1.Replace("-", ""), lCourtType.AssignCaseNumber(lFirst, True))
        ' The sequence lists the court types that use it, and CT is the only one expected.
        Assert.Equal({"CT"}, _DL.Globals.SequenceNumbers(lCourtType.SequenceNumberID).UsedByCourtTypes.Select(Function(c) c.CourtTypeCode).ToArray)
    End Sub

    <Fact>
    Public Sub ScannedCitationBecomesANumberedCaseWithItsImage()
        ' The case is saved without a number. CreateNewCase on the copy opened through Globals
        ' gives it one in the current year's CT format.
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CourtTypeID = _DL.Globals.CourtTypes.GetByCourtType("CT").CourtTypeID}
        lCase.Save()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .CitationNumber = "C" & lCase.CaseID}
        lCitation.Save()
        Dim lPage As New cDocument(_DL.DataBase) With {.SourceTableName = "tblCitation", .SourceTableID = lCitation.CitationID, .DocumentExtension = ".tif", .DocumentSequence = 1, .PageSequence = 1}
        ' SaveImage stores the three bytes as the citation's first page. AddCitationImageToCase
        ' then puts a docket on the case, records its ID on the citation and copies the image to
        ' the docket's one document, readable both as bytes and as a MemoryStream.
        Assert.True(lPage.SaveImage(New IO.MemoryStream(New Byte() {1, 2, 3}), True, 1, True, "", False, False))
        Dim lOpened As cCase = _DL.Globals.OpenGlobalCase(lCase.CaseID)
        lOpened.CreateNewCase()
        Assert.StartsWith(Date.Today.Year & "-CT-", lOpened.CaseNumber)
        lOpened.AddCitationImageToCase()
        _DL.Globals.CloseGlobalCase(lOpened)
        Dim lStored As New cCitation(_DL.DataBase)
        lStored.Load(lCitation.CitationID)
        Dim lDocket As New cCaseDocket(_DL.DataBase)
        Assert.Equal(1, lDocket.Load(lStored.CaseDocketID))
        Assert.Equal(lCase.CaseID, lDocket.CaseID)
        Assert.Equal(New Byte() {1, 2, 3}, lDocket.Documents.Single.DocumentImage)
        Assert.Equal(New Byte() {1, 2, 3}, CType(lDocket.Documents.Single.ImageStream, IO.MemoryStream).ToArray)
    End Sub

    <Fact>
    Public Sub GlobalsCheckPartiesAccountingDatesAndDivisions()
        Dim lCase As cCase = NewCase()
        Dim lParty As New cParty(_DL.DataBase, _DL.Globals) With {.PartyCode = "ROE" & lCase.CaseID}
        lParty.Save()
        ' An empty string means the party may be added as DEF. Once a DEF case party for it sits
        ' in the unsaved collection, the check returns a message containing "already".
        Assert.Equal("", _DL.Globals.CanAddPartyToCase(lCase, lParty, "DEF"))
        Dim lDefendant As cCaseParty = lCase.CaseParties.CreateNew
        lDefendant.PartyID = lParty.ID
        lDefendant.CasePartyType = "DEF"
        Assert.Contains("already", _DL.Globals.CanAddPartyToCase(lCase, lParty, "DEF"))
        ' The day is shifted by CaseID so that reruns use a different day, still open until an
        ' accounting date row closing it is saved. Any time on the closed day counts as closed,
        ' and the next day stays open.
        Dim lDay As Date = New Date(2031, 1, 1).AddDays(lCase.CaseID Mod 3000)
        Assert.True(_DL.Globals.AccountingDateIsOpen(lDay))
        Dim lClosed As New cAccountingDate(_DL.DataBase) With {.AccountingDate = lDay, .CloseDate = lDay.AddHours(18), .CloseByID = 1}
        lClosed.Save()
        Assert.False(_DL.Globals.AccountingDateIsOpen(lDay.AddHours(9)))
        Assert.True(_DL.Globals.AccountingDateIsOpen(lDay.AddDays(1)))
        ' A judge seated in a division through cDivisionJudge lists that division, and court type
        ' 1 lists the division among its own.
        Dim lDivision As New cDivision(_DL.DataBase) With {.DivisionName = "North", .CourtTypeID = 1}
        lDivision.Save()
        Dim lJudge As New cPartyJudge With {._DB = _DL.DataBase, .PartyCode = "J" & lCase.CaseID, .PrimaryPartyType = "JDG"}
        lJudge.Save()
        Dim lSeat As New cDivisionJudge(_DL.DataBase) With {.DivisionID = lDivision.ID, .JudgeID = lJudge.ID}
        lSeat.Save()
        Assert.Equal({"North"}, lJudge.Divisions.Select(Function(d) d.DivisionName).ToArray)
        Dim lCourtType As New cCourtType(_DL.DataBase)
        lCourtType.Load(1)
        Assert.Contains(lCourtType.Divisions.Cast(Of cDivision), Function(d) d.ID = lDivision.ID)
        ' FormatCaseNumber trims the number and puts it in upper case.
        Assert.Equal("2024-CT-1", _DL.Globals.FormatCaseNumber(" 2024-ct-1 "))
    End Sub

    <Fact>
    Public Sub ValidationReportsRequiredFieldsOfTheFieldDefaults()
        ' A field default marking CasePartyType as required makes Validate report a message built
        ' from LookupCaption until the type is set. Because Globals is shared, the default is
        ' deleted and the cache cleared again at the end.
        Dim lDefault As New cFieldDefault(_DL.DataBase) With {.FieldTableName = "tblCaseParty", .FieldName = "CasePartyType", .IsRequired = True, .LookupCaption = "Party type"}
        lDefault.Save()
        _DL.Globals.ClearGlobals("tblFieldDefault")
        Dim lCase As cCase = NewCase()
        Dim lParty As cCaseParty = lCase.CaseParties.CreateNew
        Dim lProblems As List(Of cValidation) = lCase.CaseParties.Validate(Nothing)
        Assert.Contains("Party type is required.", lProblems.Single.Validations.Select(Function(v) v.Message))
        lParty.CasePartyType = "DEF"
        Assert.Empty(lCase.CaseParties.Validate(Nothing))
        lDefault.Delete()
        _DL.Globals.ClearGlobals("tblFieldDefault")
    End Sub

    <Fact>
    Public Sub ListActionRunsItsTaskQueriesForEachCase()
        Dim lCase1 As cCase = NewCase(), lCase2 As cCase = NewCase()
        ' The query sets CaseStyle from a Style field for the given CaseID, and the action runs it
        ' through its one task.
        Dim lQuery As New cQuery(_DL.DataBase, _DL.Globals) With {.QueryKey = "A" & lCase1.CaseID, .QueryText = "UPDATE tblCase SET CaseStyle = @Style WHERE CaseID = @CaseID"}
        lQuery.QueryFields.Add(New cQueryField(_DL.DataBase) With {.FieldName = "CaseID"})
        lQuery.QueryFields.Add(New cQueryField(_DL.DataBase) With {.FieldName = "Style"})
        lQuery.Save()
        Dim lAction As New cAction(_DL.DataBase) With {.ActionKey = "SetStyle", .Description = "Set style"}
        lAction.Save()
        Dim lTask As New cActionTask(_DL.DataBase) With {.ActionID = lAction.ID, .RunQueryID = lQuery.ID}
        lTask.Save()
        _DL.Globals.ClearGlobals("tblQuery")
        Dim lList As New List(Of cActionListInfo)
        ' Each case comes with its own Style column value. PerformActionMultiCases fills the query
        ' fields from each case and its columns, runs the task for each, and returns 2 here, one
        ' per case.
        For Each lOne As cCase In {lCase1, lCase2}
            lList.Add(New cActionListInfo(lOne, New List(Of cActionColumnInfo) From {New cActionColumnInfo("Style", "", "Style", 0, "Styled " & lOne.CaseID)}))
        Next
        Dim lLoaded As New cAction(_DL.DataBase)
        lLoaded.Load(lAction.ID)
        Assert.Equal(2, lLoaded.PerformActionMultiCases(lList))
        For Each lOne As cCase In {lCase1, lCase2}
            Dim lStored As New cCase(_DL.DataBase)
            lStored.Load(lOne.CaseID)
            Assert.Equal("Styled " & lOne.CaseID, lStored.CaseStyle)
        Next
    End Sub

    <Fact>
    Public Sub CasePartyAddressAndFieldTypes()
        Dim lCase As cCase = NewCase()
        Dim lParty As New cParty(_DL.DataBase, _DL.Globals) With {.PartyCode = "A" & lCase.CaseID}
        lParty.Save()
        Dim lAddress As New cPartyAddress(_DL.DataBase) With {.PartyID = lParty.ID, .Address1 = "1 Main St", .City = "Springfield", .State = "IL", .Zip = "62701"}
        lAddress.Save()
        Dim lCaseParty As New cCaseParty(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .PartyID = lParty.ID, .CasePartyType = "DEF"}
        lCaseParty.Save()
        ' No address link exists yet, so CasePartyAddress is Nothing. The cCasePartyAddress row
        ' makes the reload return the party's address, with city, state and zip joined as city,
        ' comma, state and zip.
        Assert.Null(lCaseParty.CasePartyAddress)
        Dim lLink As New cCasePartyAddress(_DL.DataBase) With {.CasePartyID = lCaseParty.ID, .PartyAddressID = lAddress.ID}
        lLink.Save()
        Dim lStored As New cCaseParty(_DL.DataBase, _DL.Globals)
        lStored.Load(lCaseParty.ID)
        Assert.Equal("1 Main St", lStored.CasePartyAddress.Address1)
        Assert.Equal("Springfield, IL 62701", lStored.CasePartyAddress.CityStateZip)
        ' GetFieldTypeDataType maps "DateTime" to Date and an empty type to String.
        Assert.Equal(GetType(Date), New cFieldDefault With {.FieldType = "DateTime"}.GetFieldTypeDataType)
        Assert.Equal(GetType(String), New cFieldDefault With {.FieldType = ""}.GetFieldTypeDataType)
    End Sub

    <Fact>
    Public Sub ChargeSentencesRelationshipsAndQuerySaves()
        Dim lCase As cCase = NewCase()
        Dim lCharge As New cCaseCharge(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID}
        lCharge.Save()
        Assert.Null(lCharge.CurrentSentencing)
        ' The sentences are saved out of date order. CurrentSentencing takes the one with the
        ' latest imposed date, not the last one saved.
        For Each lDay In {New Date(2024, 3, 1), New Date(2024, 5, 1), New Date(2024, 4, 1)}
            Dim lSentence As New cCaseChargeSentence(_DL.DataBase) With {.CaseChargeID = lCharge.ID, .SentenceImposedDate = lDay}
            lSentence.Save()
        Next
        Dim lStored As New cCaseCharge(_DL.DataBase, _DL.Globals)
        lStored.Load(lCharge.ID)
        Assert.Equal(New Date(2024, 5, 1), lStored.CurrentSentencing.SentenceImposedDate)
        Dim lParty As New cCaseParty(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID, .CasePartyType = "DEF"}
        lParty.Save()
        Dim lRelation As New cCasePartyRelationship(_DL.DataBase) With {.CasePartyID = lParty.ID, .RelationshipType = "ATT"}
        lRelation.Save()
        Dim lParty2 As New cCaseParty(_DL.DataBase, _DL.Globals)
        lParty2.Load(lParty.ID)
        Assert.Equal("ATT", lParty2.CasePartyRelationshipsByCasePartyID.Cast(Of cCasePartyRelationship).Single.RelationshipType)
        ' QueryID 7 is only a stored value here; the header is found again by source table, source
        ' ID and query ID. Its saves are complete only once the single save expecting a signature
        ' has a SignedDate.
        Dim lHeader As New cQuerySaveHeader(_DL.DataBase) With {.SourceTableName = "tblCase", .SourceTableID = lCase.CaseID, .QueryID = 7}
        lHeader.Save()
        Dim lSave As New cQuerySave(_DL.DataBase) With {.QuerySaveHeaderID = lHeader.ID, .ExpectedSignature = "Judge"}
        lSave.Save()
        Dim lHeaders As New cQuerySaveHeaders(_DL.DataBase)
        lHeaders.LoadBySourceTableNameSourceTableIDQueryID("tblCase", lCase.CaseID, 7)
        Dim lFound As cQuerySaveHeader = lHeaders.Cast(Of cQuerySaveHeader).Single
        Assert.False(lFound.QuerySaves.IsComplete)
        lFound.QuerySaves.Cast(Of cQuerySave).Single.SignedDate = Date.Today
        Assert.True(lFound.QuerySaves.IsComplete)
    End Sub

    <Fact>
    Public Sub CaseFindsItsChildrenAndKnowsItsDisposition()
        Dim lCase As cCase = NewCase()
        Dim lCharge As New cCaseCharge(_DL.DataBase, _DL.Globals) With {.CaseID = lCase.CaseID}
        lCharge.Save()
        Dim lOpened As New cCase(_DL.DataBase, _DL.Globals)
        lOpened.Load(lCase.CaseID)
        ' GetChild returns the very instance held in the loaded collection. For a citation that is
        ' not in the case, the last argument True loads it by ID and False gives Nothing.
        Assert.Same(lOpened.CaseCharges.Cast(Of cCaseCharge).Single, lOpened.GetChild(GetType(cCaseCharge), lCharge.ID, False))
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals) With {.CitationNumber = "G" & lCase.CaseID}
        lCitation.Save()
        Assert.Equal(lCitation.ID, lOpened.GetChild(GetType(cCitation), lCitation.ID, True).ID)
        Assert.Null(lOpened.GetChild(GetType(cCitation), lCitation.ID, False))
        ' With no parties the check holds. A new party that allows disposition breaks it until
        ' both DispositionCode and DispositionDate are set.
        Assert.True(lOpened.AllPartiesThatCanBeDisposedAreDisposed)
        Dim lParty As cCaseParty = lOpened.CaseParties.CreateNew
        lParty.AllowDisposition = True
        Assert.False(lOpened.AllPartiesThatCanBeDisposedAreDisposed)
        lParty.DispositionCode = "DISM"
        lParty.DispositionDate = Date.Today
        Assert.True(lOpened.AllPartiesThatCanBeDisposedAreDisposed)
        ' DispositionFieldsAreSet is false with none set, and true once the case's code, date and
        ' judge are all set.
        Assert.False(lOpened.DispositionFieldsAreSet)
        lOpened.DispositionCode = "DISM" : lOpened.DispositionDate = Date.Today : lOpened.DispositionJudgeID = 1
        Assert.True(lOpened.DispositionFieldsAreSet)
    End Sub

    <Fact>
    Public Sub OpenDateChangeIsAnnouncedAndForeclosuresLoadByCase()
        Dim lCase As cCase = NewCase()
        Dim lForeclosure As New cCaseForeclosure(_DL.DataBase) With {.CaseID = lCase.CaseID, .LoanNumber = "L-1", .WrittenBid = 1500D}
        lForeclosure.Save()
        Dim lOpened As New cCase(_DL.DataBase, _DL.Globals)
        lOpened.Load(lCase.CaseID)
        ' FirstCaseForeclosure gives the foreclosure saved for this case when the case loads.
        Assert.Equal("L-1", lOpened.FirstCaseForeclosure.LoanNumber)
        Dim lRaised As Integer = 0
        AddHandler lOpened.CaseOpenDateChanged, Sub(s, e) lRaised += 1
        ' Setting the same open date twice raises CaseOpenDateChanged once, because the second
        ' assignment changes nothing.
        lOpened.CaseOpenDate = New Date(2024, 2, 3)
        lOpened.CaseOpenDate = New Date(2024, 2, 3)
        Assert.Equal(1, lRaised)
        lOpened.Save()
        Dim lStored As New cCase(_DL.DataBase)
        lStored.Load(lCase.CaseID)
        Assert.Equal(New Date(2024, 2, 3), lStored.CaseOpenDate)
    End Sub

    <Fact>
    Public Sub PartySecurityNamesTheRightToSeeTheParty()
        Dim lCase As cCase = NewCase()
        Dim lOpened As New cCase(_DL.DataBase, _DL.Globals)
        lOpened.Load(lCase.CaseID)
        Dim lParty As cCaseParty = lOpened.CaseParties.CreateNew
        lParty.CasePartyType = "DEF"
        ' An ordinary party's right is named after the court type, "CourtTypeCT", which the admin
        ' holds. Marking the party sealed switches the right to AllowViewSealedParty and its
        ' address label to "Confidential"; DEF is described as "Defendant".
        Assert.Equal("CourtTypeCT", lParty.PartySecurityRight)
        Assert.True(_DL.CurrentUser.Rights.CanAccess(lParty.PartySecurityRight))
        lParty.PartySecurity = CourtConstants.CaseSecurity.Sealed
        Assert.Equal("AllowViewSealedParty", lParty.PartySecurityRight)
        Assert.Equal("Confidential", lParty.SecurityConciousCasePartyAddressLabel)
        Assert.Equal("Defendant", lParty.CasePartyTypeDescription)
    End Sub

End Class
