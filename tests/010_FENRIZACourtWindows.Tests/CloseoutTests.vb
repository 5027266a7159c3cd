' Accounting's closeouts (frmCloseout as frmMain's Finance Closeout and Cashier Closeout open it)
' on a day of their own, and the payment plan's Add Case and the issued bonds' Add Bond, on the
' rows that 022's Schema/Court.sql seeds.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Drives the closeout, payment plan and issued bonds screens against the shared Court database,
''' checking both what each screen shows and the rows it leaves behind. DayWithPayments writes a
''' cashier's completed receipt on a randomly drawn day. Closeout then opens frmCloseout, shows it
''' and only afterwards moves its date picker to that day, so each closeout test reads back the
''' payments it wrote. Tests that pick rows in a search dialog pass AdminTesting.WithDialog both the
''' picking and the action that opens the dialog. The Court collection keeps these tests from
''' running in parallel with other tests in that collection.
''' </summary>
<Collection("Court")>
Public Class CloseoutTests

    Private Shared Function Scalar(ByVal pSql As String) As Object
        Return CourtGlobal.Database.ExecuteScalar(pSql)
    End Function


    ''' <summary>A day long past (from pYear on) that no other test uses, with the cashier's completed receipt of 120 cash (20 of it change) and a check of 50.</summary>
    Private Shared Function DayWithPayments(ByVal pCashierID As Integer, ByVal pYear As Integer) As Date
        ' Next(4000) gives 0 to 3999 days, so the day falls within about eleven years of 1 January
        ' of pYear; for example, pYear 2000 and a draw of 366 give 1 January 2001.
        Dim lDay As Date = New Date(pYear, 1, 1).AddDays(New Random().Next(4000))
        CourtGlobal.Database.ExecuteNonQuery(String.Format("INSERT INTO tblTransaction (CashierByUserID, CashierDate, TransactionStatus, Status) VALUES ({0}, '{1:yyyy-MM-dd} 10:00', 2, 'OK')", pCashierID, lDay))
        ' The highest TransactionID for this cashier is taken as the row just inserted, which
        ' holds only while no other receipt for the same cashier is written in between.
        Dim lID As Integer = CInt(Scalar("SELECT MAX(TransactionID) FROM tblTransaction WHERE CashierByUserID = " & pCashierID))
        ' Writes one payment row per CASH and CHECK type: cash of 120 with change '20' keeps 100,
        ' and the check keeps 50. These are the SystemCash of 100 and SystemChecks of 50 that the
        ' finance test expects.
        CourtGlobal.Database.ExecuteNonQuery(String.Format("INSERT INTO tblTransactionPayment (TransactionID, PaymentTypeID, PaymentAmount, Change) SELECT {0}, PaymentTypeID, CASE PaymentType WHEN 'CASH' THEN 120 ELSE 50 END, CASE PaymentType WHEN 'CASH' THEN '20' ELSE '0' END FROM tblPaymentType WHERE PaymentType IN ('CASH', 'CHECK')", lID))
        Return lDay
    End Function

    ''' <summary>The closeout screen as frmMain opens it, on pDay.</summary>
    Private Shared Function Closeout(ByVal pSupervisor As Boolean, ByVal pDay As Date) As frmCloseout
        Dim lForm As New frmCloseout(pSupervisor) With {.Text = If(pSupervisor, "Finance Closeout", "Cashier Closeout")}
        ' Showing the form comes before setting the date, so the date change lands on a loaded
        ' form.
        lForm.Show()
        lForm.pdbCloseoutDate.Value = pDay
        Return lForm
    End Function

    <Fact>
    Public Sub FinanceCloseoutReconcilesACashiersDayAndClosesIt()
        ' A random cashier ID from 100000 to 899999 lets Single below find only this test's
        ' closeout.
        Dim lCashier As Integer = 100000 + New Random().Next(800000)
        Dim lDay As Date = DayWithPayments(lCashier, 2000)
        Using lForm As frmCloseout = Closeout(True, lDay)
            Dim lCloseout As cCloseout = lForm.Closeouts.Items.Single(Function(c) c.CashierByUserID = lCashier)
            Assert.Equal({100D, 50D}, {lCloseout.SystemCash, lCloseout.SystemChecks})
            ' Closing the day is refused while any closeout on it is not yet finance reconciled.
            Assert.Equal({"Close Day Canceled: The accounting date cannot be closed until all closeouts are finance reconciled."}, CourtFixture.MessagesOf(Sub() lForm.btnOpenCloseDay.PerformClick()))
            lForm.txtEndingCashAmount.Text = "100"
            lForm.txtCheckAmount.Text = "50"
            ' With every prompt answered Yes, checking Reconciled asks first to reconcile and then
            ' to close the day; only the text before each message's first colon is compared.
            Assert.Equal({"Reconcile User Closeout?", "Close Day?"}, CourtFixture.MessagesOf(Sub() lForm.chkReconciled.Checked = True, DialogResult.Yes).Select(Function(m) m.Split(":"c)(0)))
            Assert.Equal("CLOSED", lForm.lblAccountingDateStatus.Text)
            ' Reconciling links both payment rows to this closeout.
            Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM tblTransactionPayment WHERE CloseoutID = " & lCloseout.CloseoutID)))
        End Using
        ' Read after the form is disposed: the typed amounts match the system amounts, so the
        ' stored closeout shows zero cash and check over/short.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblCloseout WHERE CashierReconciled = 1 AND SupervisorReconciled = 1 AND TotalCash = 100 AND CashOverShort = 0 AND ChecksOverShort = 0 AND CashierByUserID = " & lCashier)))
    End Sub

    <Fact>
    Public Sub CashierCloseoutTotalCashFollowsTheEndingCashTyped()
        ' The current user serves as cashier for Cashier Closeout, and the test reads the first
        ' closeout listed.
        Using lForm As frmCloseout = Closeout(False, DayWithPayments(CourtGlobal.DataLayer.CurrentUserID, 2012))
            ' The starting cash shows "$0.00"; the ending cash typed makes the total of the screen and of the closeout.
            lForm.txtEndingCashAmount.Text = "90"
            Assert.Equal("$90.00", lForm.lblTotalCash.Text)
            Assert.Equal({90D, 90D}, {lForm.Closeouts.Items(0).EndingCash, lForm.Closeouts.Items(0).TotalCash})
        End Using
    End Sub

    ''' <summary>Finance Closeout moved on to a day without closeouts says so in its status.</summary>
    <Fact>
    Public Sub ADayWithoutCloseoutsShowsThatInTheStatus()
        Using lForm As frmCloseout = Closeout(True, DayWithPayments(100000 + New Random().Next(800000), 2000))
            ' 1 January 1999 is earlier than any day DayWithPayments can return for pYear 2000.
            lForm.pdbCloseoutDate.Value = New Date(1999, 1, 1)
            ' The status caption sits on the toolbar manager's tool named lblCloseoutStatus.
            Assert.Equal("No Closeouts to Reconcile", lForm.utmMain.Tools("lblCloseoutStatus").SharedProps.Caption)
        End Using
    End Sub

    <Fact>
    Public Sub PaymentPlanAddCaseTakesTheCasesPickedInTheCaseSearch()
        Using lPlan As New frmManagePaymentPlan
            lPlan.Show()
            Dim lShown As List(Of String) = Nothing
            Dim lFound As Integer = 0
            ' The dialog is opened by the plan's addcase tool, which is reached by reflection
            ' because utmMain is not public.
            AdminTesting.WithDialog(Of frmSearchCase)(Sub(s)
                                                         s.SearchName("Doe", "John", "")
                                                         s.btnSearch.PerformClick()
                                                         ' A re-enabled btnSearch is taken as the search
                                                         ' being done; events are pumped for at most 20
                                                         ' seconds.
                                                         Dim lUntil As Date = Date.Now.AddSeconds(20)
                                                         Do Until s.btnSearch.Enabled OrElse Date.Now > lUntil
                                                             Application.DoEvents()
                                                         Loop
                                                         lFound = s.ug.Rows.Count
                                                         For Each lRow In s.ug.Rows
                                                             lRow.Selected = True
                                                         Next
                                                         ' Adding the selected rows raises a single prompt,
                                                         ' answered Yes, to create a payment plan.
                                                         lShown = CourtFixture.MessagesOf(Sub() s.btnAddToList.PerformClick(), DialogResult.Yes)
                                                         s.btnDone.PerformClick()
                                                     End Sub, Sub() CType(GetType(frmManagePaymentPlan).GetProperty("utmMain", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(lPlan), Infragistics.Win.UltraWinToolbars.UltraToolbarsManager).Tools("addcase").PerformClick())
            Assert.StartsWith("Create Payment Plan?: ", Assert.Single(lShown))
            Assert.True(lFound >= 2)
            ' The plan's grid, minus its fixed header rows, must hold exactly the cases found, of
            ' which there must be at least two.
            Assert.Equal(lFound, lPlan.fgCases.Rows.Count - lPlan.fgCases.Rows.Fixed)
        End Using
    End Sub

    <Fact>
    Public Sub IssuedBondsAddBondPutsTheBondsPickedOnTheReceipt()
        ' Clearing IssuedBondTransactionID frees the IB- bonds from any earlier issued-bond
        ' receipt, so the search can offer them again.
        CourtGlobal.Database.ExecuteNonQuery("UPDATE tblCaseBond SET IssuedBondTransactionID = NULL WHERE BondNumber LIKE 'IB-%'")
        Using lIssued As New frmIssuedBonds
            lIssued.Show()
            AdminTesting.WithDialog(Of frmSearchCaseBonds)(Sub(s)
                                                              s.chkSelectAll.Checked = True
                                                              s.btnOK.PerformClick()
                                                          End Sub, Sub() lIssued.AddBond())
            ' Grid rows 1 and 2, column 0, hold the bond numbers; row 0 is not checked.
            Assert.Equal({"IB-1", "IB-2"}, Enumerable.Range(1, 2).Select(Function(r) CStr(lIssued.fg(r, 0))))
            Assert.Equal({"$500.00", "$500.00"}, {lIssued.lblBondTotal.Text, lIssued.lblReceiptTotal.Text})
        End Using
    End Sub

    ''' <summary>The bond search given bonds, then a case chosen twice: it lists the case's bond each time and leaves the bonds it was given as they were.</summary>
    <Fact>
    Public Sub ACaseChosenInTheBondSearchLeavesTheBondsItHeldBefore()
        Dim lHeld As New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)
        lHeld.CreateNew()
        Dim lCase As cCase = CashierTests.CaseOwing()
        lCase.CaseBonds.CreateNew()
        Using lSearch As New frmSearchCaseBonds With {.CaseBonds = lHeld}
            ' Assigning the same case twice checks that a second assignment neither adds another
            ' bond nor changes lHeld, which still holds the single bond it was given.
            lSearch.CurrentCase = lCase
            lSearch.CurrentCase = lCase
            Assert.Equal({1, 1}, {lHeld.Count, lSearch.CaseBonds.Count})
        End Using
    End Sub

End Class
