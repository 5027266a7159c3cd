' The Accounting menu's checks, agency checks, payment plans, payoff and bond screens, on the rows
' that 022's Schema/Court.sql seeds (two cases of a defendant with fines of 600 and 300,
' last month's payments of 100 and 50 owed to two agencies, a bond forfeited ten days ago).
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports System.Windows.Forms
Imports Xunit

<Collection("Court")>
Public Class ChecksPlansTests

    ''' <summary>A member of a screen that the tests can't reach by name: a control, or a handler called with pArgs.</summary>
    Private Shared Function Member(ByVal pObject As Object, ByVal pName As String, ParamArray pArgs As Object()) As Object
        Dim lFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim lProperty = pObject.GetType.GetProperty(pName, lFlags)
        If lProperty IsNot Nothing AndAlso pArgs.Length = 0 Then Return lProperty.GetValue(pObject)
        Dim lField = pObject.GetType.GetField(pName, lFlags)
        If lField IsNot Nothing Then Return lField.GetValue(pObject)
        Return pObject.GetType.GetMethods(lFlags).First(Function(m) m.Name = pName AndAlso m.GetParameters.Length = pArgs.Length).Invoke(pObject, pArgs)
    End Function

    Private Shared Function Scalar(ByVal pSql As String) As Object
        Return CourtGlobal.Database.ExecuteScalar(pSql)
    End Function

    ''' <summary>Runs pAction while pAnswer acts on each dialog it opens, until pAnswer has handled it.</summary>
    Private Shared Sub WithDialogs(ByVal pAction As Action, ByVal pAnswer As Func(Of Form, Boolean))
        Dim lDone As New List(Of Form)
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not lDone.Contains(f)).ToList
                                        If pAnswer(lForm) Then lDone.Add(lForm)
                                    Next
                                End Sub
        lTimer.Start()
        Try
            pAction()
        Finally
            lTimer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AgencyChecksForTheMoneyHeldListedWithTheirTotalsAndOneVoided()
        Using lCreate As New frmCreateChecks
            lCreate.Show()
            Dim lUc As Object = CType(Member(lCreate, "pnlBase"), Panel).Controls("ucCreateChecks")
            Member(lUc, "SelectAllRowsInGrid")
            Assert.Equal({"Confirm Create Checks: Create checks for all selected parties?", ": Checks are created!"}, CourtFixture.MessagesOf(Sub() lUc.CreateChecks(), DialogResult.Yes))
        End Using
        Assert.Equal(150D, CDec(Scalar("SELECT SUM(CheckAmount) FROM tblCheck WHERE CheckName IN ('County Sheriff', 'City Police') AND CheckNumber = '0'")))
        ' Last month's GL details are paid (receipts posted today by other tests are this month's).
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM tblGLDetail WHERE CheckDetailID IS NULL AND CreateDate < '" & Date.Today.AddDays(1 - Date.Today.Day).ToString("yyyy-MM-dd") & "'")))

        Using lChecks As New frmChecks
            lChecks.Show()
            Dim lAccounts As ToolStripComboBox = Member(lChecks, "cbCheckAccount")
            lAccounts.SelectedItem = "Agency Disbursement"
            ' Other test projects' pending checks may be listed beside these.
            Dim lItems = CType(Member(lChecks, "pnlCheckItems"), Panel).Controls.OfType(Of ucCheckItem)
            Assert.Equal(150D, lItems.Where(Function(c) c.Check.CheckName = "County Sheriff" OrElse c.Check.CheckName = "City Police").Sum(Function(c) c.Check.CheckAmount))
            Assert.Equal(lItems.Count.ToString, Member(lChecks, "lblCheckTotal").Text)
            Assert.Equal({"Cannot Perform Search: No values to search on."}, CourtFixture.MessagesOf(Sub() Member(lChecks, "btnSearch_Click", Nothing, EventArgs.Empty)))

            Dim lPolice = lItems.Single(Function(c) c.Check.CheckName = "City Police")
            Member(lChecks, "HandleCheckRowSelectionChanged", lPolice, EventArgs.Empty)
            Dim lShown As New List(Of String)
            WithDialogs(Sub() Member(lChecks, "mnuModifyCheck_Click", Nothing, EventArgs.Empty),
                        Function(f)
                            If TypeOf f Is frmVoidCheck AndAlso Application.OpenForms.OfType(Of frmComments).Any Then Return False
                            lShown.Add(f.Text)
                            If TypeOf f Is frmComments Then
                                f.Controls.OfType(Of TextBox).Single.Text = "Agency closed"
                                f.DialogResult = DialogResult.OK
                            ElseIf TypeOf f Is frmVoidCheck Then
                                Member(f, "chkVoid").Checked = True
                                f.BeginInvoke(New Action(Sub() Member(f, "btnOK").PerformClick()))
                            Else
                                f.DialogResult = DialogResult.OK
                            End If
                            Return True
                        End Function)
            Assert.Equal({"Actions Performed", "Modify Reason", "Please Select Option(s)"}, lShown.OrderBy(Function(t) t))
            Assert.NotNull(Scalar("SELECT VoidDate FROM tblCheck WHERE CheckID = " & lPolice.Check.CheckID))
            ' The list shows the voided check's status as VOID.
            Assert.Equal("VOID", lPolice.Check.StatusWithPrintApproval)
            Assert.Equal("Agency closed", Scalar("SELECT ModifyReason FROM tblCheck WHERE CheckID = " & lPolice.Check.CheckID))
        End Using
    End Sub

    ''' <summary>The payee of a case's check: a case party with no address, picked after one with an address, leaves the address boxes empty.</summary>
    <Fact>
    Public Sub ACheckPayeeWithNoAddressKeepsNoneOfThePartyPickedBefore()
        Dim lCaseID As Integer = CaseSearchTests.NewCase().CaseID
        Dim lAddressed As Integer = CourtTestData.NewParty("DEF", "Addressed")
        Dim lUnaddressed As Integer = CourtTestData.NewParty("PLT", "Unaddressed")
        CourtTestData.Exec("INSERT INTO tblPartyAddress (PartyID, Address1, City, State, Zip, Active, CreateDate) VALUES (@p0, '1 Main St', 'Macon', 'GA', '31201', 1, GETDATE())", lAddressed)
        CourtTestData.Exec("INSERT INTO tblCaseParty (CaseID, PartyID, CasePartyType) VALUES (@p0, @p1, 'DEF'), (@p0, @p2, 'PLT')", lCaseID, lAddressed, lUnaddressed)
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lCase.Load(lCaseID)
        Using lForm As New frmSelectCheckParty(lCase)
            lForm.Show()
            lForm.cboCaseParties.SelectedValue = CInt(CourtTestData.Exec("SELECT CasePartyID FROM tblCaseParty WHERE PartyID = @p0", lAddressed))
            Assert.Equal("1 Main St", lForm.Address1)
            lForm.cboCaseParties.SelectedValue = CInt(CourtTestData.Exec("SELECT CasePartyID FROM tblCaseParty WHERE PartyID = @p0", lUnaddressed))
            Assert.Equal({"", "", "", ""}, {lForm.Address1, lForm.City, lForm.State, lForm.Zip})
        End Using
    End Sub

    <Fact>
    Public Sub PayoffIsThePrincipalWithItsInterestAndAnEmptyPrincipalIsRefused()
        Using lCalculator As New frmPayoffCalculator
            lCalculator.Show()
            Dim lPrincipal As TextBox = Member(lCalculator, "txtPrincipal")
            lPrincipal.Text = "1000"
            Member(lCalculator, "txtInterestRate").Text = "10%"
            Member(lCalculator, "cboInterestType").SelectedItem = "eSimple"
            Member(lCalculator, "dtpStartDate").Value = New Date(2025, 1, 1)
            Member(lCalculator, "dtpPayoffDate").Value = New Date(2025, 7, 20)
            Member(lCalculator, "btnCalculate").PerformClick()
            ' Simple interest: 1000 x 10% x 200 / 365 days.
            Assert.Equal("1,054.79", Member(lCalculator, "lblPayoff").Text)

            lPrincipal.Text = ""
            Assert.Equal({"Invalid Amount: Please input a valid decimal for Principal"},
                         CourtFixture.MessagesOf(Sub() Member(lCalculator, "TextBox_Validating", lPrincipal, New System.ComponentModel.CancelEventArgs)))
        End Using
    End Sub

    <Fact>
    Public Sub PaymentPlanWithItsScheduleOnACaseThenTheScheduleEdited()
        Dim lNew As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        lNew.Save()
        Dim lCaseID As Integer = lNew.CaseID
        Call New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCaseID, .FeeID = 1, .Assessed = True, .TotalFee = 600, .AmountOutstanding = 600}.Save()
        Dim lPlanID As Integer
        Dim lManage As frmManagePaymentPlan = Nothing
        Assert.StartsWith("Create Payment Plan?: This case is not in a payment plan.", Assert.Single(CourtFixture.MessagesOf(Sub() lManage = New frmManagePaymentPlan(lCaseID), DialogResult.Yes)))
        Using lManage
            lManage.Show()
            Dim lSave As Button = Member(lManage, "btnSavePaymentPlan")
            Assert.Equal({"Cannot create Payment Plan: Please select fee(s) for this plan."}, CourtFixture.MessagesOf(Sub() lSave.PerformClick()))
            Dim lFees = Member(lManage, "fgCaseFee")
            Dim lFine As Integer = lFees.Rows.Count - 1
            lFees(lFine, 0) = True
            Member(lManage, "fgCaseFee_AfterEdit", lFees, New C1.Win.C1FlexGrid.RowColEventArgs(lFine, 0))
            Member(lManage, "pdbStartDate").Value = New Date(2027, 1, 15)
            Member(lManage, "radNumberMonths").Checked = True
            Member(lManage, "txtMonths").Text = "6"
            Member(lManage, "CalculateAmountsAndPopulatefgPayments")
            ' Six installments of 100 for the fine of 600, a month apart.
            Dim lSchedule = Member(lManage, "fgSchedule")
            Assert.Equal(7, lSchedule.Rows.Count)
            Assert.Equal(100D, CDec(lSchedule(6, "AmountDue")))
            ' The schedule on the screen is the plan's: no warning that it has none.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lSave.PerformClick(), DialogResult.Yes))
            lPlanID = CType(Member(lManage, "PaymentPlan"), cPaymentPlan).PaymentPlanID
        End Using
        Assert.Equal(lPlanID, CInt(Scalar("SELECT PaymentPlanID FROM tblCaseFee WHERE CaseID = " & lCaseID)))
        ' The case finds the plan that holds it, as its plan list and the cashier do.
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lCase.Load(lCaseID)
        Assert.Contains(lCase.PaymentPlans, Function(p) p.PaymentPlanID = lPlanID)
        Assert.Equal(6, CInt(Scalar("SELECT COUNT(*) FROM tblPaymentPlanSchedule WHERE PaymentPlanID = " & lPlanID)))
        Assert.Equal(New Date(2027, 6, 15), CDate(Scalar("SELECT MAX(PaymentDueDate) FROM tblPaymentPlanSchedule WHERE PaymentPlanID = " & lPlanID)).Date)

        ' The case screen's plan details: the schedule rebuilt at 250 a month, the last payment the rest.
        Dim lPlan As New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals)
        lPlan.Load(lPlanID)
        Using lDetails As New ucPlanDetails(lPlan)
            ' No agency yet: the Collections Agency box shows it empty, not "{Loading...}".
            Dim lAgency As Control = Member(lDetails, "pttSendToCollectionAgencyID")
            CType(Member(lDetails, "FenrizaClassAssigner1"), FENRIZA.DradaNo.FENRIZAClassAssigner).Reset(lDetails)
            Assert.Equal("", lAgency.Text)
            WithDialogs(Sub() Member(lDetails, "ChangeAmountDueOnRemaining"),
                        Function(f)
                            If TypeOf f Is frmEditPaymentPlanSchedule Then
                                Member(f, "txtPaymentAmount").Text = "250"
                                Member(f, "EstablishForecast")
                                Member(f, "btnOK").PerformClick()
                            Else
                                f.DialogResult = DialogResult.Yes
                            End If
                            Return True
                        End Function)
        End Using
        ' Edit Due Dates: the administrator holds the right to move due dates, so no override is asked.
        Using lDates As New frmEditDueDates(lPlan)
            lDates.Show()
            Dim lAsked As New List(Of Form)
            WithDialogs(Sub() CType(Member(lDates, "btnOK"), Button).PerformClick(), Function(f)
                                                                                        lAsked.Add(f)
                                                                                        f.DialogResult = DialogResult.Cancel
                                                                                        Return True
                                                                                    End Function)
            Assert.Empty(lAsked)
            Assert.Equal(DialogResult.OK, lDates.DialogResult)
        End Using
        ' The case screen's plan list saves the plan when another is chosen or the case closes.
        lPlan.Save()
        Assert.Equal("250.00,250.00,100.00", String.Join(",", CourtGlobal.Database.GetDataSet("SELECT AmountDue FROM tblPaymentPlanSchedule WHERE PaymentPlanID = " & lPlanID & " ORDER BY PaymentDueDate").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0.00"))))
    End Sub

    <Fact>
    Public Sub ACaseDeclinedForANewPlanIsOfferedAgain()
        Dim lCaseID As Integer = CInt(Scalar("SELECT MIN(CaseID) FROM tblCase"))
        Using lManage As New frmManagePaymentPlan()
            lManage.Show()
            For Each lTry In {1, 2}
                Assert.StartsWith("Create Payment Plan?:", Assert.Single(CourtFixture.MessagesOf(Sub() Member(lManage, "AddCase", lCaseID, False), DialogResult.No)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub APlansInterestRateShowsAsItsPercent()
        Using lManage As New frmManagePaymentPlan(New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals) With {.InterestRate = 0.05D})
            Assert.Equal("%5.00", Member(lManage, "txtInterestRate").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheSplitScreensCaseRowShowsItsAmountOutstandingAndItsStatus()
        Dim lCaseID As Integer = CInt(Scalar("SELECT MIN(CaseID) FROM tblCase"))
        Dim lManage As frmManagePaymentPlan2 = Nothing
        CourtFixture.MessagesOf(Sub() lManage = New frmManagePaymentPlan2(lCaseID), DialogResult.Yes)
        Using lManage
            Dim lCases = Member(lManage, "fgCases")
            Dim lCase As cCase = lCases.Rows(1).UserData
            Assert.Equal(lCase.TotalAmountOutstanding, CDec(lCases(1, 5)))
            Assert.Equal(lCase.CaseStatus, CStr(lCases(1, 6)))
        End Using
    End Sub

    <Fact>
    Public Sub TheScheduleDialogsApplyNoValueTheUserTookBack()
        ' A shift typed and then cleared moves no due date.
        Using lDates As New frmEditDueDates(New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals))
            lDates.Show()
            Dim lWeeks As TextBox = Member(lDates, "txtWeek")
            For Each lText In {"3", ""}
                lWeeks.Text = lText
                Member(lDates, "txtYear_Validating", lWeeks, New System.ComponentModel.CancelEventArgs)
            Next
            Assert.Equal(0, lDates.Weeks)
        End Using
        ' A forecast made in one mode is not applied once the user has switched to another.
        Using lEdit As New frmEditPaymentPlanSchedule(New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals))
            lEdit.Show()
            Member(lEdit, "txtPaymentAmount").Text = "250"
            Member(lEdit, "EstablishForecast")
            Member(lEdit, "radNumberMonths").Checked = True
            Member(lEdit, "btnOK").PerformClick()
            Assert.Equal(DialogResult.Cancel, lEdit.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub BondsIssuedToABondsmanAndForfeitedAreListedAndEmptyChoicesRefused()
        Using lIssued As New frmIssuedBonds
            lIssued.Show()
            Dim lReceipts As ComboBox = Member(lIssued, "cboReceipts")
            Assert.StartsWith("TRANSID: ", Assert.Single(lReceipts.Items.Cast(Of cComboItem)).Display)
            lReceipts.SelectedIndex = -1
            Assert.Equal({"Cannot Add Bonds: Please select a receipt"}, CourtFixture.MessagesOf(Sub() lIssued.AddBond()))
        End Using
        Using lForfeited As New frmForfeitureRealization
            lForfeited.Show()
            Dim lBonds As ListView = Member(lForfeited, "lvBonds")
            Assert.Equal({"2026-CT-900002", "B-2"}, Assert.Single(lBonds.Items.Cast(Of ListViewItem)).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(2).Select(Function(i) i.Text))
            Assert.Equal({"Forfeiture Realization: Please select a bond."}, CourtFixture.MessagesOf(Sub() Member(lForfeited, "btnOpenCase").PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub ANewBondsNumberTypedOnTheCaseLeavesTheBondShownBeforeAsItWas()
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        Dim lOld As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = lCase.CaseNumber, .BondAmount = 250}
        lCase.CaseBonds.Add(lOld)
        lCase.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CType(CourtGlobal.CreateUserControlByName("ucBondManagement", CType(lCase, FENRIZA.SharedRemoting.FENRIZABaseClassItem)), ucBondManagement)
            lTab.Dock = DockStyle.Fill
            lHost.Controls.Add(lTab)
            lHost.Show()
            Dim lBond As ucCaseBond = CType(Member(lTab, "_ucCaseBond"), ucCaseBond)
            ' The bond's panel binds its fields on its own timer; here at once.
            CType(Member(lBond, "FenrizaClassAssigner1"), FENRIZA.DradaNo.FENRIZAClassAssigner).Reset(lBond)
            Member(lTab, "utmMain_ToolClick", lTab.btnStartNewBond.Owner, New ToolStripItemClickedEventArgs(lTab.btnStartNewBond))
            Dim lNumber As TextBox = lBond.txtBondNumber
            lNumber.Text = "B-NEW"
            CourtFixture.MessagesOf(Sub() Member(lNumber, "OnValidating", New System.ComponentModel.CancelEventArgs))
        End Using
        Assert.Equal({lCase.CaseNumber, "B-NEW"}, lCase.CaseBonds.Select(Function(b) b.BondNumber))
    End Sub

    <Fact>
    Public Sub APostedBondIsPostedAndItsReleaseCheckShowsPendingOnTheBond()
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        Dim lBond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = lCase.CaseNumber, .BondAmount = 200, .DepositorName = "Jane Roe",
            .BondTypeID = CourtGlobal.Globals.BondTypes.Single(Function(t) t.BondTypeCode = "CASH").BondTypeID}
        lCase.CaseBonds.Add(lBond)
        lCase.Save()
        Dim lChanged As New List(Of String)
        AddHandler lBond.PropertyChanged, Sub(s, e) lChanged.Add(e.PropertyName)
        lBond.Post(Nothing, Date.Today)
        ' The bond screens follow the status under BondStatus.
        Assert.Equal("POSTED", lBond.BondStatus)
        Assert.Contains("BondStatus", lChanged)
        Assert.Equal("", lBond.Release(Date.Today, {New cCheckRecipient("Jane Roe", 200D)}, False, Nothing, Nothing).ToString)
        Using lScreen As New ucCaseBond(lBond)
            Member(lScreen, "LoadChecks", True)
            Dim lGrid = Member(lScreen, "fgTransactions")
            Dim lLast As Integer = lGrid.Rows.Count - 1
            Assert.Equal({"Check", "PENDING", "Jane Roe"}, {lGrid(lLast, "DisburseType"), lGrid(lLast, "Reference"), lGrid(lLast, "CheckName")})
        End Using
        ' The check is written from the agency account, whose checks the test above counts.
        CourtGlobal.Database.ExecuteNonQuery("DELETE FROM tblCheck WHERE CheckName = 'Jane Roe'")
    End Sub

    <Fact>
    Public Sub AReceiptSavedForLaterIsPendingAndOncePostedItIsOK()
        Dim lReceipt As New cTransaction(CourtGlobal.Database, CourtGlobal.Globals) With {.TransactionName = "Quick Bail"}
        lReceipt.AddPayment(0, 50D, "")
        lReceipt.SaveTransaction(False, eTransactionStatus.Saved, Date.MinValue)
        ' Open Existing and Issued Bonds list pending receipts by PENDINGTRANS, posted ones by OK.
        Assert.Equal("PENDINGTRANS", Scalar("SELECT Status FROM tblTransaction WHERE TransactionID = " & lReceipt.TransactionID))
        lReceipt.Post(Date.MinValue)
        Assert.Equal("OK", Scalar("SELECT Status FROM tblTransaction WHERE TransactionID = " & lReceipt.TransactionID))
    End Sub

End Class

''' <summary>The Accounting menu and a case's money tools.</summary>
<Collection("Court")>
Public Class TransferFeesAndRestitutionTests

    ''' <summary>A left click on the grid at the cell's check box, as a user ticks it.</summary>
    Private Shared Sub ClickCheck(ByVal pGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal pRow As Integer, ByVal pCol As Integer)
        Dim lCell As Drawing.Rectangle = pGrid.GetCellRect(pRow, pCol)
        Dim lClick As New MouseEventArgs(MouseButtons.Left, 1, lCell.Left + lCell.Width \ 2, lCell.Top + lCell.Height \ 2, 0)
        For Each lName As String In {"OnMouseDown", "OnMouseUp"}
            pGrid.GetType.GetMethod(lName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pGrid, {lClick})
        Next
    End Sub

    ''' <summary>Case Tools > Transfer Fees: the fee ticked in the fee list moves to the case picked in the case search; the other fee stays.</summary>
    <Fact>
    Public Sub TransferFeesMovesTheFeeTickedInTheListToTheCasePicked()
        Dim lFrom As cCase = CaseSearchTests.NewCase()
        For Each lCode As String In {"FINE", "COST"}
            lFrom.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode(lCode).FeeID).CreateDisbursements(Nothing)
        Next
        lFrom.Save()
        Dim lTo As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lFrom.CaseID)
        Dim lCost As Integer = lForm.CaseObject.CaseFees.Single(Function(f) f.FeeCode = "COST").CaseFeeID
        CaseTabsTests.OnDialog(Of frmSelectCaseFee)(
            Sub() CaseTabsTests.OnDialog(Of frmSearchCase)(Sub() PartiesEventsTests.ToolClick(lForm, lForm.btnTransferFees, "ToolStrip_ItemClicked"),
                                                            Sub(s)
                                                                s.txtYear.Text = CStr(lTo.CaseOpenYear)
                                                                s.txtSequence.Text = CStr(lTo.CaseSequenceNumber)
                                                                s.btnSearch.PerformClick()
                                                            End Sub),
            Sub(f)
                ClickCheck(f.fg, f.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) r.Index > 0 AndAlso CInt(r("CaseFeeID")) = lCost).Index, 0)
                f.btnOK.PerformClick()
            End Sub)
        ' The ticked fee is on the case picked; the other stays.
        Assert.Equal(lTo.CaseID, CInt(CaseActionsTests.Scalar("SELECT CaseID FROM tblCaseFee WHERE CaseFeeID = @CaseID", lCost)))
        Assert.Equal(1, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseFee WHERE CaseID = @CaseID", lFrom.CaseID)))
    End Sub

    ''' <summary>A charge's Restitution tab: Add Detail lists each victim picked (the case's VICT parties); Create Restitution Fees puts on the case a restitution fee (court type CT's) for each victim's amount.</summary>
    <Fact>
    Public Sub EachVictimAddedToAChargesRestitutionOwesItsAmountAsARestitutionFee()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        lCase.Save()
        For Each lCode As String In {"AGENCY1", "AGENCY2"}
            Dim lVictim As cCaseParty = lCase.CaseParties.CreateNew("VICT")
            lVictim.PartyID = CInt(CaseActionsTests.Scalar("SELECT PartyID FROM tblParty WHERE PartyCode = '" & lCode & "'", 0))
            lVictim.Save()
        Next
        ' The charge details give a charge with no restitution a new one.
        lCharge.Restitution = New cRestitution
        Using lHost As New Form With {.Width = 1200, .Height = 700}
            Dim lTab As New ucCaseRestitution(lCharge) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lTab)
            lHost.Show()
            For lVictim As Integer = 1 To 2
                CaseTabsTests.OnDialog(Of frmRestitutionVictim)(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnAddDetail),
                                                                Sub(f)
                                                                    f.cboVictims.SelectedIndex = lVictim
                                                                    f.btnOk.PerformClick()
                                                                End Sub)
            Next
            Assert.Equal({"County Sheriff", "City Police"}, lTab.fgDetails.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Skip(1).Select(Function(r) CStr(r("Victim"))))
            Dim lAmount As Decimal = 100
            For Each lDetail As cRestitutionDetail In lCharge.Restitution.RestitutionDetails
                lDetail.RestitutionAmount = lAmount
                lDetail.Save()
                lAmount += 50
            Next
            CaseTabsTests.ToolClick(lTab, lTab.btnCreateFees)
            ' The tab's totals: all of it is outstanding.
            Assert.Equal("$250.00", lTab.Controls.Find("lblTotalAmountOutstanding", True).Single.Text)
        End Using
        Const lFees As String = "SELECT SUM(f.TotalFee) FROM tblCaseFee f JOIN tblRestitutionDetail d ON d.RestitutionDetailID = f.RestitutionDetailID JOIN tblCourtType t ON t.RestitutionFeeID = f.FeeID WHERE f.CaseID = @CaseID"
        Assert.Equal(250D, CDec(CaseActionsTests.Scalar(lFees, lCase.CaseID)))
        Assert.Equal(2, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseFee WHERE RestitutionTotalFee > 0 AND CaseID = @CaseID", lCase.CaseID)))
        ' The cashier pays them through their disbursements.
        Assert.Equal(250D, CDec(CaseActionsTests.Scalar("SELECT SUM(d.DisburseAmount) FROM tblCaseFeeDisbursement d JOIN tblCaseFee f ON f.CaseFeeID = d.CaseFeeID WHERE f.CaseID = @CaseID", lCase.CaseID)))
    End Sub

    ''' <summary>The victim dialog opened on a victim that is not among the case's parties: Ok keeps that victim.</summary>
    <Fact>
    Public Sub OkOnTheVictimDialogKeepsAVictimThatIsNotOnTheCase()
        Dim lVictim As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lVictim.Load(CInt(CaseActionsTests.Scalar("SELECT PartyID FROM tblParty WHERE PartyCode = 'AGENCY1'", 0)))
        Using lForm As New frmRestitutionVictim(lVictim, CaseSearchTests.NewCase())
            lForm.Show()
            lForm.btnOk.PerformClick()
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            Assert.Equal(lVictim.PartyID, lForm.Party.PartyID)
        End Using
    End Sub

    ''' <summary>The Fees tab on a case whose fee is linked to its charge: the fee's row names the charge (the case's charges are read by CaseChargeID).</summary>
    <Fact>
    Public Sub AFeeLinkedToTheCasesChargeIsListedOnTheFeesTabWithItsCharge()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        lCase.Save()
        lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("FINE").FeeID, lCharge).CreateDisbursements(Nothing)
        lCase.Save()
        ' An error on the tab is not shown (its dialog would wait for a user) but leaves the row unfilled.
        CourtGlobal.Globals.DontShowError = True
        Try
            Using lHost As New Form With {.Width = 1400, .Height = 900}
                Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
                Assert.Equal(lCharge.CaseChargeID, CInt(lGrid.fgFees(1, 3)))
            End Using
        Finally
            CourtGlobal.Globals.DontShowError = False
        End Try
    End Sub

    ''' <summary>A victim of the case added to a charge's restitution shows its type beside its name.</summary>
    <Fact>
    Public Sub AVictimAddedToARestitutionShowsItsType()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        lCase.Save()
        Dim lVictim As cCaseParty = lCase.CaseParties.CreateNew("VICT")
        lVictim.PartyID = CInt(CaseActionsTests.Scalar("SELECT PartyID FROM tblParty WHERE PartyCode = 'AGENCY1'", 0))
        lVictim.Save()
        lCharge.Restitution = New cRestitution
        Using lHost As New Form With {.Width = 1200, .Height = 700}
            Dim lTab As New ucCaseRestitution(lCharge) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lTab)
            lHost.Show()
            CaseTabsTests.OnDialog(Of frmRestitutionVictim)(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnAddDetail),
                                                            Sub(f)
                                                                f.cboVictims.SelectedIndex = 1
                                                                f.btnOk.PerformClick()
                                                            End Sub)
            Assert.Equal({"County Sheriff", "VICT"}, {lTab.Controls.Find("lblVictimName", True).Single.Text, lTab.Controls.Find("lblVictimType", True).Single.Text})
        End Using
    End Sub

End Class

''' <summary>The Accounting menu: what the cashier's payments do to a victim's restitution.</summary>
<Collection("Court")>
Public Class PaymentsOnDisbursementsTests

    ''' <summary>Accounting > Cashier: a payment on a charge's restitution fee is paid to its victim (the restitution detail's amount paid and outstanding, as its tab lists them) and shows as the fee's restitution paid.</summary>
    <Fact>
    Public Sub APaymentOnARestitutionFeeIsPaidToItsVictim()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        ' A disposed charge: the cashier posts nothing on a case with undisposed charges.
        lCharge.CourtDecisionDate = Date.Today
        lCase.Save()
        Dim lVictim As cCaseParty = lCase.CaseParties.CreateNew("VICT")
        lVictim.PartyID = CInt(CaseActionsTests.Scalar("SELECT PartyID FROM tblParty WHERE PartyCode = 'AGENCY1'", 0))
        lVictim.Save()
        lCharge.Restitution = New cRestitution
        Dim lDetail As cRestitutionDetail
        Using lHost As New Form With {.Width = 1200, .Height = 700}
            Dim lTab As New ucCaseRestitution(lCharge) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lTab)
            lHost.Show()
            CaseTabsTests.OnDialog(Of frmRestitutionVictim)(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnAddDetail),
                                                            Sub(f)
                                                                f.cboVictims.SelectedIndex = 1
                                                                f.btnOk.PerformClick()
                                                            End Sub)
            lDetail = lCharge.Restitution.RestitutionDetails.Single
            lDetail.RestitutionAmount = 100
            lDetail.Save()
            CaseTabsTests.ToolClick(lTab, lTab.btnCreateFees)
        End Using
        Dim lFee As cCaseFee = lCase.CaseFees.Single(Function(f) f.RestitutionDetailID = lDetail.RestitutionDetailID)
        lFee.Assessed = True
        lFee.Save()

        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        CashierTests.Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        CashierTests.Pay(lCashier, "CASH", "100.00", "")
        CashierTests.Post(lCashier)
        Assert.Equal({100D, 0D}, CourtGlobal.Database.GetDataSet("SELECT AmountPaid, AmountOutstanding FROM tblRestitutionDetail WHERE RestitutionDetailID = " & lDetail.RestitutionDetailID, False).Tables(0).Rows(0).ItemArray.Select(Function(v) CDec(v)))
        Assert.Equal(100D, CDec(CaseActionsTests.Scalar("SELECT RestitutionAmountPaid FROM tblCaseFee WHERE CaseFeeID = @CaseID", lFee.CaseFeeID)))
    End Sub

    ''' <summary>Accounting > Cashier: what a receipt pays on a fee is paid on the fee's disbursements (as its Fee Disbursements grid lists them), and taken back from them when the payment is voided.</summary>
    <Fact>
    Public Sub APaymentIsPaidOnTheFeesDisbursementsAndAVoidTakesItBack()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lCashier As frmCashier2 = CashierTests.PostedCash(lCase)
        Const lSql As String = "SELECT SUM(d.AmountPaid) FROM tblCaseFeeDisbursement d JOIN tblCaseFee f ON f.CaseFeeID = d.CaseFeeID WHERE f.CaseID = @CaseID"
        Assert.Equal(150D, CDec(CaseActionsTests.Scalar(lSql, lCase.CaseID)))
        lCashier.CurrentTransaction.TransactionPayments.Single.VoidPayment(Date.MinValue, 1, False)
        Assert.Equal(0D, CDec(CaseActionsTests.Scalar(lSql, lCase.CaseID)))
    End Sub

End Class

''' <summary>Create Agency Checks: what the cashier's receipts owe the agencies of their fees' GL accounts.</summary>
<Collection("Court")>
Public Class AgencyChecksTests

    ''' <summary>The GL details of a receipt's entries: what each disbursement took and the check detail that paid it.</summary>
    Private Shared Function GLOf(ByVal pTransactionID As Integer) As DataRow()
        Return CourtGlobal.Database.GetDataSet("SELECT g.DisburseAmount, g.CheckDetailID, g.CaseFeeDisbursementID FROM tblGLDetail g JOIN tblTransactionDetail d ON d.TransactionDetailID = g.TransactionDetailID WHERE d.TransactionID = " & pTransactionID, False).Tables(0).Rows.Cast(Of DataRow).ToArray
    End Function

    ''' <summary>A receipt posted at the cashier on a case owing 150.</summary>
    Private Shared Function Posted() As cTransaction
        Dim lCashier As frmCashier2 = CashierTests.PostedCash(CashierTests.CaseOwing())
        Return lCashier.CurrentTransaction
    End Function

    ''' <summary>A posted receipt's GL details hold what its fine and cost disbursements took; Create Agency Checks for this month, the County Sheriff (the agency of their GL account) ticked, pays them by its check.</summary>
    <Fact>
    Public Sub AReceiptPostedIsPaidToTheAgencyOfItsGLAccount()
        Dim lID As Integer = Posted().TransactionID
        Assert.Equal({50D, 100D}, GLOf(lID).Select(Function(r) CDec(r(0))).OrderBy(Function(a) a))
        Using lCreate As New frmCreateChecks
            lCreate.Show()
            Dim lUc As ucCreateChecks = CType(lCreate.pnlBase.Controls("ucCreateChecks"), ucCreateChecks)
            lUc.cdbEndDate.Value = Date.Today.AddDays(1)
            lUc.cdbStartDate.Value = Date.Today.AddDays(1 - Date.Today.Day)
            lUc.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) r.Index >= lUc.fg.Rows.Fixed AndAlso CStr(r(2)) = "County Sheriff")(1) = True
            CourtFixture.MessagesOf(Sub() lUc.CreateChecks(), DialogResult.Yes)
        End Using
        Dim lCheckDetailID As Integer = CInt(GLOf(lID)(0)(1))
        Assert.All(GLOf(lID), Sub(r) Assert.Equal(lCheckDetailID, CInt(r(1))))
        Dim lCheckID As Integer = CInt(CourtGlobal.Database.ExecuteScalar("SELECT CheckID FROM tblCheckDetail WHERE CheckDetailID = " & lCheckDetailID))
        Assert.Equal("County Sheriff", CourtGlobal.Database.ExecuteScalar("SELECT CheckName FROM tblCheck WHERE CheckID = " & lCheckID))
        Assert.Equal(CDec(CourtGlobal.Database.ExecuteScalar("SELECT SUM(DisburseAmount) FROM tblGLDetail WHERE CheckDetailID = " & lCheckDetailID)), CDec(CourtGlobal.Database.ExecuteScalar("SELECT CheckAmount FROM tblCheck WHERE CheckID = " & lCheckID)))
        ' The seeded agency checks' test counts the sheriff's pending checks: this one goes.
        CourtGlobal.Database.ExecuteNonQuery("DELETE FROM tblCheck WHERE CheckID = " & lCheckID)
    End Sub

    ''' <summary>A receipt reversed (voided by Edit) takes back what each disbursement took: its GL details net to nothing, so no agency is paid for it.</summary>
    <Fact>
    Public Sub AReversedReceiptsGLDetailsNetToNothing()
        Dim lTransaction As cTransaction = Posted()
        Assert.Equal("", lTransaction.ReverseTransaction(Date.MinValue, 1, True).ToString)
        Dim lRows As DataRow() = GLOf(lTransaction.TransactionID)
        Assert.Equal(4, lRows.Length)
        Assert.All(lRows.GroupBy(Function(r) CInt(r(2))), Sub(g) Assert.Equal(0D, g.Sum(Function(r) CDec(r(0)))))
    End Sub

End Class

''' <summary>The Create Agency Checks window as the Accounting menu opens it.</summary>
<Collection("Court")>
Public Class CreateChecksWindowTests

    ''' <summary>Both grids' last column, Amount, ends inside the window: the screen fills the window, whatever size its controls were scaled to.</summary>
    <Fact>
    Public Sub BothGridsAmountColumnEndsInsideTheWindow()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        GetType(frmMain).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {lMain.mnuAccounting, New ToolStripItemClickedEventArgs(lMain.btnCreateAgencyChecks)})
        Dim lCreate As frmCreateChecks = lMain.MdiChildren.OfType(Of frmCreateChecks).Last
        Try
            Application.DoEvents()
            Dim lUc As ucCreateChecks = CType(lCreate.pnlBase.Controls("ucCreateChecks"), ucCreateChecks)
            For Each lGrid As C1.Win.C1FlexGrid.C1FlexGrid In {lUc.fg, lUc.fgDisburse}
                Dim lAmount As Drawing.Rectangle = lGrid.GetCellRect(0, lGrid.Cols.Count - 1)
                Assert.InRange(lCreate.PointToClient(lGrid.PointToScreen(New Drawing.Point(lAmount.Right, 0))).X, 1, lCreate.ClientSize.Width)
            Next
        Finally
            lCreate.Close()
        End Try
    End Sub

End Class

''' <summary>The Checks screen.</summary>
<Collection("Court")>
Public Class CombineChecksTests

    ''' <summary>Two pending checks of one account, to payees typed apart (as a split's share is typed with no party), highlighted and combined: the check clicked takes the other's amount and the other is void.</summary>
    <Fact>
    Public Sub PendingChecksOfOneAccountCombineIntoTheCheckClicked()
        Dim lAccountID As Integer = CInt(ExportsTests.Scalar("SELECT CheckAccountID FROM tblCheckAccount WHERE AccountName = @Name", "@Name", "Agency Disbursement"))
        Dim lChecks As New List(Of cCheck)
        For Each lShare In {New With {.Name = "Combine Target", .Amount = 60D}, New With {.Name = "Combine Target Share", .Amount = 40D}}
            Dim lCheck As New cCheck(CourtGlobal.Database) With {.CheckAccountID = lAccountID, .Status = eCheckStatus.Pending, .CheckNumber = "0", .CheckDate = Date.Today, .CheckName = lShare.Name}
            lCheck.AddDetail(0, 0, 0, lShare.Amount, "Refund", 0, 0, 0, "")
            lCheck.Save()
            lChecks.Add(lCheck)
        Next
        Try
            Using lScreen As New frmChecks
                lScreen.Show()
                lScreen.cbCheckAccount.SelectedItem = "Agency Disbursement"
                Dim lItems = lScreen.pnlCheckItems.Controls.OfType(Of ucCheckItem).Where(Function(c) lChecks.Any(Function(k) k.CheckID = c.Check.CheckID)).ToList
                Dim lTarget As ucCheckItem = lItems.Single(Function(c) c.Check.CheckID = lChecks(0).CheckID)
                GetType(frmChecks).GetMethod("HandleCheckRowSelectionChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScreen, {lTarget, EventArgs.Empty})
                lItems.ForEach(Sub(c) c.Highlight = True)
                Dim lShown = CourtFixture.MessagesOf(Sub() GetType(frmChecks).GetMethod("mnuCombineChecks_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lScreen, {Nothing, EventArgs.Empty}), DialogResult.Yes)
                Assert.StartsWith("Combine Checks: 2 out of 2 selected checks will be combined", lShown.Single)
            End Using
            Assert.Equal(100D, CDec(ExportsTests.Scalar("SELECT CheckAmount FROM tblCheck WHERE CheckID = @ID", "@ID", lChecks(0).CheckID)))
            Assert.NotNull(ExportsTests.Scalar("SELECT VoidDate FROM tblCheck WHERE CheckID = @ID", "@ID", lChecks(1).CheckID))
        Finally
            ' The seeded agency checks' test counts the agency account's checks: these go.
            For Each lCheck In lChecks
                ExportsTests.Scalar("DELETE FROM tblCheckDetail WHERE CheckID = @ID; DELETE FROM tblCheck WHERE CheckID = @ID", "@ID", lCheck.CheckID)
            Next
        End Try
    End Sub

End Class

''' <summary>The Fees tab's Update Fees dialog.</summary>
<Collection("Court")>
Public Class UpdateFeesTests

    ''' <summary>Update Fees refuses a new total on a waived fee with the message of the Fees grid's Total Fee cell, and stores nothing.</summary>
    <Fact>
    Public Sub AWaivedFeesTotalIsRefusedAsOnTheFeesGrid()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("COST").FeeID).Assessed = True
        lCase.CaseFees.Save()
        lCase.CaseFees.DeterminePreviewWaiveOrder()
        lCase.CaseFees.DeterminePreview(1, 10D, False)
        lCase.CaseFees.CommitNewWaives()
        Dim lShown As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            CaseTabsTests.OnDialog(Of frmUpdateFees)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.UpdateFees),
                                                     Sub(f)
                                                         f.dgvFees.Rows(0).Cells(f.colTotal.Index).Value = "60.00"
                                                         lShown = CourtFixture.MessagesOf(Sub() f.btnOK.PerformClick())
                                                         f.btnCancel.PerformClick()
                                                     End Sub)
        End Using
        Assert.Equal({"Cannot Edit Total Fee: Total fee cannot be changed after a payment has been applied or has been waived."}, lShown)
        Assert.Equal(50D, CDec(ExportsTests.Scalar("SELECT TotalFee FROM tblCaseFee WHERE CaseID = @ID", "@ID", lCase.CaseID)))
    End Sub

End Class

''' <summary>The cashier's Import Payment File through its own file dialog.</summary>
<Collection("Court")>
Public Class PaymentFileDialogTests

    ''' <summary>Import Payment File on a new receipt: AGENCYCSV picked, the file of the cases' lines (case number, amount) chosen in the file dialog.</summary>
    Private Shared Function Imported(ByVal pCases As cCase(), ByVal pAmounts As String()) As frmCashier2
        Dim lPath As String = IO.Path.Combine(IO.Path.GetTempPath, "imported_agency_payments.csv")
        IO.File.WriteAllText(lPath, "CaseNumber,Amount" & vbCrLf & String.Concat(pCases.Select(Function(c, i) c.CaseNumber & "," & pAmounts(i) & vbCrLf)))
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        Using lSelect As New frmSelectImportFile("Imports.Payments")
            lSelect.Show()
            Dim lShown = CashierTests.Through(Sub() lCashier.ImportPaymentFile(lSelect.lookup),
                                              Sub(f)
                                                  Dim lControls As New List(Of Control) From {f}
                                                  For i As Integer = 0 To Integer.MaxValue
                                                      If i >= lControls.Count Then Exit For
                                                      lControls.AddRange(lControls(i).Controls.Cast(Of Control))
                                                  Next
                                                  lControls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = lPath
                                                  f.BeginInvoke(New Action(AddressOf lControls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick))
                                              End Sub)
            Assert.Empty(lShown)
        End Using
        Return lCashier
    End Function

    ''' <summary>An agency's file of two lines, picked in the file dialog: each case is listed with its line and the file's amount; with its payment added the receipt can be posted (Post Receipt enabled), and the post pays each case the amount of its line.</summary>
    <Fact>
    Public Sub AnImportedPaymentFileIsPostedOnItsCasesOnceItsPaymentIsAdded()
        Dim lCases As cCase() = {CashierTests.CaseOwing(), CashierTests.CaseOwing()}
        Dim lCashier As frmCashier2 = Imported(lCases, {"40.00", "25.00"})
        Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lCashier.fgCases2
        Assert.Equal({"2|" & lCases(0).CaseNumber & "|40.00", "3|" & lCases(1).CaseNumber & "|25.00"},
                     Enumerable.Range(lGrid.Rows.Fixed, lGrid.Rows.Count - lGrid.Rows.Fixed).Select(Function(r) lGrid(r, "Line").ToString & "|" & lGrid(r, "CaseNumber").ToString & "|" & lGrid(r, "Amount").ToString))
        CashierTests.Pay(lCashier, "CASH", "65.00", "")
        Assert.True(lCashier.btnPostTransaction.Enabled)
        Assert.Contains(CashierTests.Post(lCashier), Function(m) m.StartsWith("Complete: Receipt Complete."))
        Assert.Equal({40D, 25D}, lCases.Select(Function(c) CDec(ExportsTests.Scalar("SELECT SUM(AmountPaid) FROM tblCaseFee WHERE CaseID = @ID", "@ID", c.CaseID))))
        lCashier.Close()
    End Sub

End Class
