' The cashier (frmCashier2 as frmMain's Accounting > Cashier opens it): a payment taken on two
' cases that owe fees, posted with its receipt, then voided; the closeouts of the cashier's day;
' and the rules they rest on.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class CashierTests

    Private Shared _Main As frmMain

    ''' <summary>A case that owes a fine of 100 and a cost of 50, assessed, each with its disbursement.</summary>
    Friend Shared Function CaseOwing() As cCase
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        lCase.Save()
        For Each lCode As String In {"FINE", "COST"}
            Dim lFee As cCaseFee = lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.First(Function(f) f.FeeCode = lCode).FeeID)
            lFee.Assessed = True
        Next
        lCase.CaseFees.Save()
        Return lCase
    End Function

    ''' <summary>
    ''' Runs pAction: each dialog that it shows goes to pDialog, each message box is answered Yes
    ''' (No when its caption is pNo). Hands back the boxes' "caption: text" and the errors shown.
    ''' </summary>
    Friend Shared Function Through(ByVal pAction As Action, Optional ByVal pDialog As Action(Of Form) = Nothing, Optional ByVal pNo As String = "") As List(Of String)
        Dim lShown As New List(Of String)
        Dim lBusy As Boolean
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.Modal).ToList
                                        Dim lField = lForm.GetType.GetField(If(lForm.GetType.Name = "frmShowError", "_Ex", "msgbox_text"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        If lField IsNot Nothing Then
                                            lShown.Add(lForm.Text & ": " & lField.GetValue(lForm).ToString)
                                            lForm.DialogResult = If(lForm.Text = pNo, DialogResult.No, DialogResult.Yes)
                                        ElseIf pDialog IsNot Nothing AndAlso Not lBusy Then
                                            lBusy = True
                                            pDialog(lForm)
                                            lBusy = False
                                        End If
                                    Next
                                End Sub
        lTimer.Start()
        Try
            pAction()
        Finally
            lTimer.Dispose()
        End Try
        Return lShown
    End Function

    ''' <summary>Clicks a toolbar button as the mouse does: its tool strip raises ItemClicked.</summary>
    Friend Shared Sub Click(ByVal pItem As ToolStripItem)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pItem.Owner, {New ToolStripItemClickedEventArgs(pItem)})
    End Sub

    ''' <summary>The main window, its login answered by the session that the fixture logged in.</summary>
    Private Shared Function Main() As frmMain
        If _Main Is Nothing Then Through(Sub() _Main = New frmMain, Sub(f) f.DialogResult = DialogResult.OK)
        If Not _Main.Visible Then _Main.Show()
        Return _Main
    End Function

    ''' <summary>Accounting > Cashier, then New: the cashier's tab with a new receipt.</summary>
    Friend Shared Function Cashier() As frmCashier2
        Main.btnCashier.PerformClick()
        Dim lCashier As frmCashier2 = Main.MdiChildren.OfType(Of frmCashier2).Last
        Through(Sub() Click(lCashier.btnNew))
        Return lCashier
    End Function

    ''' <summary>The cashier with a receipt of 150.00 cash on the case posted.</summary>
    Friend Shared Function PostedCash(ByVal pCase As cCase) As frmCashier2
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(pCase.CaseID, True))
        Pay(lCashier, "CASH", "150.00", "")
        Post(lCashier)
        Return lCashier
    End Function

    ''' <summary>Add Payment: the payment dialog filled and OK clicked.</summary>
    Friend Shared Function Pay(ByVal pCashier As frmCashier2, ByVal pType As String, ByVal pAmount As String, ByVal pReference As String) As List(Of String)
        Return Through(Sub() Click(pCashier.btnAddPayment),
                       Sub(f)
                           Dim lPay As frmAddPayment = CType(f, frmAddPayment)
                           If lPay.Tag IsNot Nothing Then lPay.DialogResult = DialogResult.Cancel : Return
                           lPay.Tag = pType
                           lPay.cboPaymentType.SelectedIndex = lPay.cboPaymentType.FindStringExact(pType)
                           If pAmount IsNot Nothing Then lPay.txtPaymentAmount.Text = pAmount
                           lPay.txtReferenceNumber.Text = pReference
                           lPay.BeginInvoke(New Action(AddressOf lPay.btnOk.PerformClick))
                       End Sub)
    End Function

    ''' <summary>Posts the receipt (not printed) and hands back the messages shown.</summary>
    Friend Shared Function Post(ByVal pCashier As frmCashier2) As List(Of String)
        pCashier.txtReceiptName.Text = "J. Payer"
        Return Through(Sub() Click(pCashier.btnPostTransaction), pNo:="Print Receipt?")
    End Function

    Private Shared Function Fees(ByVal pCase As cCase) As Decimal()
        Return CourtGlobal.Database.GetDataSet("SELECT AmountPaid FROM tblCaseFee WHERE CaseID = " & pCase.CaseID & " ORDER BY FeeID", False).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) FENRIZALib.Conversion.CDecFromObj(r(0))).ToArray
    End Function

    <Fact>
    Public Sub PaymentOnTwoCasesIsSavedAgainstTheirFeesWithItsReceipt()
        Dim lCases As cCase() = {CaseOwing(), CaseOwing()}
        Dim lCashier As frmCashier2 = Cashier()
        For Each lCase As cCase In lCases
            Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Next
        Pay(lCashier, "CASH", "250.00", "")
        Dim lShown = Post(lCashier)
        Dim lTransaction As cTransaction = lCashier.CurrentTransaction
        ' The receipt number is the transaction's; the payment is stored with it, and the receipt is filed on each case's docket.
        Assert.Equal(lTransaction.TransactionID.ToString, lTransaction.ReceiptNumber)
        Assert.Equal("Complete: Receipt Complete. Receipt Number " & lTransaction.ReceiptNumber, lShown.Last)
        ' Closing the message box (it disabled the window) leaves the posted receipt's number shown.
        Assert.Equal(lTransaction.ReceiptNumber, lCashier.lblReceiptNumber.Text)
        Assert.Equal(250D, CDec(CourtGlobal.Database.GetDataSet("SELECT SUM(PaymentAmount) FROM tblTransactionPayment WHERE TransactionID = " & lTransaction.TransactionID, False).Tables(0).Rows(0)(0)))
        Assert.Equal({100D, 50D}, Fees(lCases(0)))
        Assert.Equal({100D, 0D}, Fees(lCases(1)))
        Assert.Equal(2, CInt(CourtGlobal.Database.GetDataSet("SELECT COUNT(*) FROM tblCaseDocket WHERE DocketText LIKE '%RECEIPT #" & lTransaction.ReceiptNumber & "'", False).Tables(0).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub VoidedPaymentIsTakenBackFromTheFees()
        Dim lCase As cCase = CaseOwing()
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Pay(lCashier, "CASH", "150.00", "")
        Post(lCashier)
        Dim lReceipt As String = lCashier.CurrentTransaction.ReceiptNumber
        Assert.Equal({100D, 50D}, Fees(lCase))
        ' Open Existing finds the receipt by its number; a click on the payment's first cell voids it.
        Through(Sub() Click(lCashier.btnOpenExisting), Sub(f)
                                                           CType(f, frmOpenReceipt).txtReceiptNumber.Text = lReceipt
                                                           CType(f, frmOpenReceipt).btnSearch.PerformClick()
                                                       End Sub)
        Dim lGrid = CType(GetType(frmCashier2).GetProperty("fgPayments", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lCashier), C1.Win.C1FlexGrid.C1FlexGrid)
        lGrid.Row = 1
        Dim lCell As Drawing.Rectangle = lGrid.GetCellRect(1, 0)
        Dim lShown = Through(Sub() GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {New MouseEventArgs(MouseButtons.Left, 1, lCell.X + 2, lCell.Y + 2, 0)}))
        Assert.Equal({"Confirm Void: Are you sure you want to void this payment?" & Environment.NewLine}, lShown)
        Assert.Equal({0D, 0D}, Fees(lCase))
        Assert.NotEqual(DBNull.Value, CourtGlobal.Database.GetDataSet("SELECT VoidDate FROM tblTransactionPayment WHERE TransactionID = " & lReceipt, False).Tables(0).Rows(0)(0))
    End Sub

    ''' <summary>A posted receipt over two cases, the first open in its case window, modified and paid again: both cases are paid as before, with the change due back.</summary>
    <Fact>
    Public Sub AModifiedReceiptPaysEachOfItsCasesAgain()
        Dim lCases As cCase() = {CaseOwing(), CaseOwing()}
        Dim lCashier As frmCashier2 = Cashier()
        CaseSearchTests.OpenCase(lCases(0).CaseID)
        For Each lCase As cCase In lCases
            Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Next
        Pay(lCashier, "CASH", "350.00", "")
        Post(lCashier)
        Through(Sub() Click(lCashier.btnEditTransaction))
        Pay(lCashier, "CASH", "350.00", "")
        Post(lCashier)
        Assert.Equal({100D, 50D}, Fees(lCases(0)))
        Assert.Equal({100D, 50D}, Fees(lCases(1)))
        Assert.Equal(50D, CDec(CourtGlobal.Database.ExecuteScalar("SELECT Change FROM tblTransactionPayment WHERE VoidDate IS NULL AND TransactionID = " & lCashier.CurrentTransaction.TransactionID)))
        ' Each case's amount on the receipt, and on the case's receipts, is what the new posting paid it.
        Assert.Equal({150D, 150D}, CourtGlobal.Database.GetDataSet("SELECT Amount FROM tblTransactionCase WHERE TransactionID = " & lCashier.CurrentTransaction.TransactionID & " ORDER BY CaseID", False).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray)
        Assert.Equal(150D, CDec(lCases(0).GetTransactions(Nothing).Rows(0)("TotalFees")))
        ' Once posted again it is a receipt viewed, also after the refresh of a tab switch.
        lCashier.Refresh()
        Assert.Equal({True, True, False}, {lCashier.btnNew.Enabled, lCashier.btnOpenExisting.Enabled, lCashier.btnPostTransaction.Enabled})
    End Sub

    <Fact>
    Public Sub CashierCloseoutTotalsTheCashiersPayments()
        Assert.Empty(Through(Sub() Main.btnCashierCloseout.PerformClick()))
        Dim lCloseout As frmCloseout = Main.MdiChildren.OfType(Of frmCloseout).Last
        Dim lBefore As Decimal() = {0D, 0D}
        If lCloseout.Closeouts.Count > 0 Then lBefore = {lCloseout.Closeouts.Items(0).SystemCash, lCloseout.Closeouts.Items(0).SystemChecks}
        ' Cash of 120 (20 given back as change) and a check of 50 paid on a case that owes 150.
        Dim lCase As cCase = CaseOwing()
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Pay(lCashier, "CHECK", "50.00", "1001")
        Pay(lCashier, "CASH", "120.00", "")
        Assert.Equal("20.00", lCashier.lblChangeDue.Text)
        Assert.True(lCashier.btnPostTransaction.Enabled)
        Post(lCashier)
        ' The closeout of the day, loaded again, counts them: cash net of the change, and the check.
        lCloseout.pdbCloseoutDate.Value = Date.Today.AddDays(-1)
        Assert.Empty(Through(Sub() lCloseout.pdbCloseoutDate.Value = Date.Today))
        Assert.Equal({lBefore(0) + 100D, lBefore(1) + 50D}, {lCloseout.Closeouts.Items(0).SystemCash, lCloseout.Closeouts.Items(0).SystemChecks})
    End Sub

    <Fact>
    Public Sub PaymentRefusedWithoutItsRequiredFields()
        Dim lCase As cCase = CaseOwing()
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        ' A check needs its number; a receipt needs the payer's name.
        Assert.Equal({"Check Payment Invalid: Check Payments require reference/check number"}, Pay(lCashier, "CHECK", "150.00", ""))
        Pay(lCashier, "CASH", "150.00", "")
        Assert.Equal({"Confirm Action: Ready To Post?", "Receipt Information Missing: Please enter all receipt information before posting the receipt"}, Through(Sub() Click(lCashier.btnPostTransaction)))
        Assert.Equal({0D, 0D}, Fees(lCase))
    End Sub

    <Fact>
    Public Sub ASecondCheckOfTheSameNumberAndAmountIsAskedAboutAsADuplicate()
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(CaseOwing().CaseID, True))
        Pay(lCashier, "CHECK", "50.00", "1001")
        Assert.Equal({"Add Duplicate Payment?: This appears to be a duplicate payment, are you sure you want to add this payment?"}, Pay(lCashier, "CHECK", "50.00", "1001"))
    End Sub

    ''' <summary>A plan's term is split among its cases to the cent, e.g. 5.00 over two is 2.50 each.</summary>
    <Fact>
    Public Sub APlansTermIsSplitAmongItsCasesToTheCent()
        Dim lCashier As frmCashier2 = Cashier()
        Assert.Equal({2.5D, 33.33D}, {lCashier.DivideBy(5D, 2), lCashier.DivideBy(100D, 3)})
    End Sub

    <Fact>
    Public Sub PartialPaymentPostsOnceTheCasesPortionAppliedIsLowered()
        Dim lCase As cCase = CaseOwing()
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Pay(lCashier, "CASH", "60.00", "")
        Assert.False(lCashier.btnPostTransaction.Enabled)
        ' The clerk lowers the case's portion applied to what is paid and presses Enter: Post is enabled.
        Dim lReceiptCase As ucRecieptCase = lCashier.pnlCases.Controls.OfType(Of ucRecieptCase).Single
        lReceiptCase.txtAmountToPay.Text = "60"
        lReceiptCase.UpdateAmountPaid(True, True)
        Application.DoEvents()
        Assert.True(lCashier.btnPostTransaction.Enabled)
        Post(lCashier)
        Assert.Equal(60D, Fees(lCase).Sum)
    End Sub

    ''' <summary>A case's four citations are listed on its receipt panel with nothing more to come ("...." only when there are more than four).</summary>
    <Fact>
    Public Sub ACasesFourCitationsAreListedOnItsReceiptPanel()
        Dim lCase As cCase = CaseOwing()
        For Each lNumber As String In {"A1", "A2", "A3", "A4"}
            lCase.Citations.CreateNew().CitationNumber = lNumber
        Next
        lCase.Citations.Save()
        Dim lCashier As frmCashier2 = Cashier()
        Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Assert.Equal("Citation #  A1, A2, A3, A4", lCashier.pnlCases.Controls.OfType(Of ucRecieptCase).Single.CaseChargeInfoLabel.Text)
    End Sub

    <Fact>
    Public Sub OverpaymentIsChangeUpToTheCashAndOverageBeyondIt()
        ' A case owes 150: 200 by check leaves 50 of overage and no change; 100 cash with it gives the cash back as change.
        Dim lReceipt As New cMasterFinancial(CourtGlobal.Globals)
        lReceipt.AddCase(CaseOwing())
        lReceipt.AddPayment(New cPayment(New cTransactionPayment(CourtGlobal.Database) With {.PaymentTypeID = CourtGlobal.Globals.PaymentTypes.GetByPaymentType("CHECK").PaymentTypeID, .PaymentAmount = 200D}, False))
        Assert.Equal({150D, 0D, 50D}, {lReceipt.TotalCaseApplied, lReceipt.TotalChange, lReceipt.TotalOverage})
        lReceipt.AddPayment(New cPayment(New cTransactionPayment(CourtGlobal.Database) With {.PaymentTypeID = CourtGlobal.Globals.PaymentTypes.GetByPaymentType("CASH").PaymentTypeID, .PaymentAmount = 100D}, False))
        Assert.Equal({150D, 100D, 50D}, {lReceipt.TotalCaseApplied, lReceipt.TotalChange, lReceipt.TotalOverage})
    End Sub

    <Fact>
    Public Sub PlansInstallmentsPaidAtTheCashierArePaidOnThePlanAndItsFees()
        ' A case owes 150, its fees on a plan of three installments of 50 made on the plan screen.
        Dim lCase As cCase = CaseOwing()
        Dim lPlanID As Integer = PlanReceiptTests.NewPlan(lCase)
        Dim lCashier As frmCashier2 = Cashier()
        For lPaid As Integer = 1 To 2
            ' Open Existing by the plan's number; Add Payment offers the installment due.
            Through(Sub() Click(lCashier.btnOpenExisting), Sub(f)
                                                               CType(f, frmOpenReceipt).txtPaymentPlanID.Text = lPlanID.ToString
                                                               CType(f, frmOpenReceipt).btnSearch.PerformClick()
                                                           End Sub)
            ' The case's portion applied is the installment, so the payment posts with no change.
            Pay(lCashier, "CASH", Nothing, "")
            Application.DoEvents()
            Assert.Equal("50.00", lCashier.pnlCases.Controls.OfType(Of ucRecieptCase).Single.txtAmountToPay.Text)
            Assert.True(lCashier.btnPostTransaction.Enabled)
            Assert.Equal("0.00", lCashier.lblChangeDue.Text)
            Post(lCashier)
            Assert.Equal(50D * lPaid, Fees(lCase).Sum)
            Assert.Equal(50D * lPaid, CDec(CourtGlobal.Database.ExecuteScalar("SELECT AmountPaid FROM tblPaymentPlan WHERE PaymentPlanID = " & lPlanID)))
            Assert.Equal(lPaid, CInt(CourtGlobal.Database.ExecuteScalar("SELECT COUNT(*) FROM tblPaymentPlanSchedule WHERE PaidAmount = 50 AND PaymentPlanID = " & lPlanID)))
        Next
    End Sub

End Class

<Collection("Court")>
Public Class CashierReceiptsAndCloseoutsTests

    ''' <summary>
    ''' The setting ExcludeZeroBalanceFeesFromCashierThreshold is a count of fees: a case with fewer
    ''' fees shows its paid ones on the receipt too (before, it was read as a yes/no and hid them always).
    ''' </summary>
    <Fact>
    Public Sub ACaseWithFewerFeesThanTheThresholdShowsItsPaidFeesOnTheReceipt()
        Dim lCase As cCase = CashierTests.CaseOwing()
        CourtGlobal.Database.ExecuteScalar("UPDATE tblCaseFee SET AmountPaid = TotalFee, AmountOutstanding = 0 WHERE CaseID = " & lCase.CaseID & " AND FeeID = " & CourtGlobal.Globals.Fees.First(Function(f) f.FeeCode = "COST").FeeID)
        CourtGlobal.Database.ExecuteScalar("INSERT INTO tblSetting (SettingKey, SettingValue, SettingDataType) VALUES ('ExcludeZeroBalanceFeesFromCashierThreshold', '10', 'Integer')")
        CourtGlobal.Globals.ClearGlobals("tblSetting")
        Try
            Dim lCashier As frmCashier2 = CashierTests.Cashier()
            CashierTests.Through(Sub() lCashier.AddCase(lCase.CaseID, True))
            Assert.Equal(2, lCashier.pnlCases.Controls.OfType(Of ucRecieptCase).Single.pnlItems.Controls.OfType(Of ucCaseReceiptItem).Count)
        Finally
            CourtGlobal.Database.ExecuteScalar("DELETE FROM tblSetting WHERE SettingKey = 'ExcludeZeroBalanceFeesFromCashierThreshold'")
            CourtGlobal.Globals.ClearGlobals("tblSetting")
        End Try
    End Sub

    <Fact>
    Public Sub APlansInstallmentSavedForLaterKeepsItsPlan()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lManage As frmManagePaymentPlan = Nothing
        CourtFixture.MessagesOf(Sub() lManage = New frmManagePaymentPlan(lCase.CaseID), DialogResult.Yes)
        Dim lPlanID As Integer
        Using lManage
            lManage.Show()
            lManage.fgCaseFee(lManage.fgCaseFee.Rows.Fixed, 0) = True
            GetType(frmManagePaymentPlan).GetMethod("fgCaseFee_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lManage, {lManage.fgCaseFee, New C1.Win.C1FlexGrid.RowColEventArgs(lManage.fgCaseFee.Rows.Fixed, 0)})
            lManage.radNumberMonths.Checked = True
            lManage.txtMonths.Text = "2"
            GetType(frmManagePaymentPlan).GetMethod("CalculateAmountsAndPopulatefgPayments", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lManage, {})
            CourtFixture.MessagesOf(Sub() lManage.btnSavePaymentPlan.PerformClick(), DialogResult.Yes)
            lPlanID = lManage.PaymentPlan.PaymentPlanID
        End Using
        ' Open Existing by the plan's number, its installment paid, then Save Transaction.
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnOpenExisting), Sub(f)
                                                                                     CType(f, frmOpenReceipt).txtPaymentPlanID.Text = lPlanID.ToString
                                                                                     CType(f, frmOpenReceipt).btnSearch.PerformClick()
                                                                                 End Sub)
        CashierTests.Pay(lCashier, "CASH", Nothing, "")
        lCashier.txtReceiptName.Text = "J. Payer"
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnSaveTransaction))
        Assert.Equal(lPlanID, CInt(CourtGlobal.Database.ExecuteScalar("SELECT MAX(t.PaymentPlanID) FROM tblTransaction t JOIN tblTransactionDetail d ON d.TransactionID = t.TransactionID WHERE t.Status = 'PENDINGTRANS' AND d.CaseID = " & lCase.CaseID)))
    End Sub
    <Fact>
    Public Sub CloseoutsListTheCashierByLogin()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lCashier As frmCashier2 = CashierTests.PostedCash(lCase)
        ' Cashier Closeout as frmMain opens it (its own window here, so the menu's tab stays free for the other tests).
        Using lCloseout As New frmCloseout(False)
            lCloseout.Show()
            Assert.Equal("admin", lCloseout.fgCloseouts.GetDataDisplay(lCloseout.fgCloseouts.Rows.Fixed, lCloseout.fgCloseouts.Cols("CashierByUserID").Index))
        End Using
    End Sub
    ''' <summary>A posted receipt opened with Open Existing is viewed: its escrow account box is empty, New is enabled and leaving it asks nothing (before, its mode read as Pending, a transaction in progress), and the cashier closes without refusing the escrow box.</summary>
    <Fact>
    Public Sub APostedReceiptOpenedOffersNewAndLeavesWithoutAsking()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lCashier As frmCashier2 = CashierTests.PostedCash(lCase)
        Dim lReceipt As String = lCashier.CurrentTransaction.ReceiptNumber
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnOpenExisting), Sub(f)
                                                                                     CType(f, frmOpenReceipt).txtReceiptNumber.Text = lReceipt
                                                                                     CType(f, frmOpenReceipt).btnSearch.PerformClick()
                                                                                 End Sub)
        Assert.Equal("", lCashier.pittEscrowAccount.Text.Trim("0"c))
        Assert.True(lCashier.btnNew.Enabled)
        Assert.DoesNotContain(CashierTests.Through(AddressOf lCashier.Close), Function(m) m.Contains("Transaction in progress") OrElse m.Contains("Invalid Value"))
    End Sub
    ''' <summary>Enter on a found NSF check row that names a case accepts the row, as a double-click does.</summary>
    <Fact>
    Public Sub EnterOnAnNSFCheckSearchRowOfACaseAcceptsIt()
        Using lForm As New frmSeacrhNSFCheck
            lForm.Show()
            lForm.Search("SELECT TOP 1 0 AS TransactionID, 0 AS ReceiptNumber, NULL AS CashierDate, CaseID FROM tblCase ORDER BY CaseID")
            lForm.ugTransactions.Focus()
            GetType(frmSeacrhNSFCheck).GetMethod("frmOpenReceipt_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm, New KeyEventArgs(Keys.Enter)})
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
        End Using
    End Sub
    ''' <summary>Import Payment File with no file chosen in its file dialog, then a receipt taken and posted: it posts as it would without the import begun.</summary>
    <Fact>
    Public Sub AReceiptPostsAfterAPaymentFileImportWithNoFileChosen()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        Using lSelect As New frmSelectImportFile("Imports.Payments")
            Assert.Equal({"No File Chosen: No file was specified."}, CashierTests.Through(Sub() lCashier.ImportPaymentFile(lSelect.lookup), Sub(f) f.DialogResult = DialogResult.Cancel))
        End Using
        CashierTests.Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        CashierTests.Pay(lCashier, "CASH", "150.00", "")
        Dim lShown = CashierTests.Post(lCashier)
        Assert.Equal("Complete: Receipt Complete. Receipt Number " & lCashier.CurrentTransaction?.ReceiptNumber, lShown.LastOrDefault)
    End Sub
    ''' <summary>Add Holding Account Payment opened on a receipt that has a holding-account payment, then cancelled: the payment stays on the receipt.</summary>
    <Fact>
    Public Sub AHoldingAccountPaymentStaysWhenItsDialogIsCancelled()
        Dim lMF As New cMasterFinancial(CourtGlobal.Globals)
        Dim lPayment As New cPayment(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseHoldingAccountID = 1, .PaymentAmount = 25D}
        lMF.GlobalPayments.Add(lPayment)
        Using lAdd As New frmAddHoldingAccountPayment(lMF, 25D)
            lAdd.Show()
            lAdd.btnCancel.PerformClick()
        End Using
        Assert.Equal({lPayment}, lMF.GlobalPayments.ToArray)
    End Sub
End Class

<Collection("Court")>
Public Class PlanReceiptTests

    ''' <summary>A three-month plan on all of the case's fees, saved in Payment Plans; its ID.</summary>
    Friend Shared Function NewPlan(ByVal pCase As cCase) As Integer
        Dim lManage As frmManagePaymentPlan = Nothing
        CourtFixture.MessagesOf(Sub() lManage = New frmManagePaymentPlan(pCase.CaseID), DialogResult.Yes)
        Using lManage
            lManage.Show()
            For i As Integer = lManage.fgCaseFee.Rows.Fixed To lManage.fgCaseFee.Rows.Count - 1
                lManage.fgCaseFee(i, 0) = True
                GetType(frmManagePaymentPlan).GetMethod("fgCaseFee_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lManage, {lManage.fgCaseFee, New C1.Win.C1FlexGrid.RowColEventArgs(i, 0)})
            Next
            lManage.radNumberMonths.Checked = True
            lManage.txtMonths.Text = "3"
            GetType(frmManagePaymentPlan).GetMethod("CalculateAmountsAndPopulatefgPayments", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lManage, {})
            CourtFixture.MessagesOf(Sub() lManage.btnSavePaymentPlan.PerformClick(), DialogResult.Yes)
            Return lManage.PaymentPlan.PaymentPlanID
        End Using
    End Function

    ''' <summary>A plan's installment saved for later, opened again with Open Existing, asks for the installment, not the case's whole balance, and posts on the plan.</summary>
    <Fact>
    Public Sub APlansReceiptSavedForLaterOpensAgainOnItsInstallment()
        Dim lPlanID As Integer = NewPlan(CashierTests.CaseOwing())
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        Dim lOpen = Sub(pBox As Func(Of frmOpenReceipt, TextBox), pValue As String) CashierTests.Through(Sub() CashierTests.Click(lCashier.btnOpenExisting), Sub(f)
                                                                                                                                                        pBox(CType(f, frmOpenReceipt)).Text = pValue
                                                                                                                                                        CType(f, frmOpenReceipt).btnSearch.PerformClick()
                                                                                                                                                    End Sub)
        lOpen(Function(f) f.txtPaymentPlanID, lPlanID.ToString)
        CashierTests.Pay(lCashier, "CASH", Nothing, "")
        lCashier.txtReceiptName.Text = "J. Payer"
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnSaveTransaction))
        Dim lTransactionID As Integer = CInt(CourtGlobal.Database.ExecuteScalar("SELECT MAX(TransactionID) FROM tblTransaction WHERE Status = 'PENDINGTRANS' AND PaymentPlanID = " & lPlanID))
        lOpen(Function(f) f.txtTransactionID, lTransactionID.ToString)
        Application.DoEvents()
        Assert.Equal("50.00", lCashier.pnlCases.Controls.OfType(Of ucRecieptCase).Single.txtAmountToPay.Text)
        Assert.Equal("0.00", lCashier.lblChangeDue.Text)
        CashierTests.Post(lCashier)
        Assert.Equal(50D, CDec(CourtGlobal.Database.ExecuteScalar("SELECT AmountPaid FROM tblPaymentPlan WHERE PaymentPlanID = " & lPlanID)))
    End Sub
    ''' <summary>Edit on a posted receipt (right ChangeTransaction) reverses it; paid again, it posts anew on its fees once.</summary>
    <Fact>
    Public Sub APostedReceiptEditedIsReversedAndPostsAgain()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lCashier As frmCashier2 = CashierTests.PostedCash(lCase)
        Assert.Contains("Transaction Edit Warning: All accounting entries for this transaction will be reversed.", CashierTests.Through(Sub() CashierTests.Click(lCashier.btnEditTransaction)).Last)
        Dim lFees = Function() CourtGlobal.Database.GetDataSet("SELECT AmountPaid FROM tblCaseFee WHERE CaseID = " & lCase.CaseID & " ORDER BY FeeID", False).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray
        Assert.Equal({0D, 0D}, lFees())
        ' The reversed receipt waits for its new post: New is off, Post comes on once it is paid.
        Assert.False(lCashier.btnNew.Enabled)
        CashierTests.Pay(lCashier, "CASH", "150.00", "")
        Assert.True(lCashier.btnPostTransaction.Enabled)
        CashierTests.Post(lCashier)
        Assert.Equal({100D, 50D}, lFees())
    End Sub
End Class

<Collection("Court")>
Public Class InterestLiensAndPaymentFileTests

    ''' <summary>A fee's Interest > Add Interest Source offers the seeded sources; Judgment Interest takes the day's statutory rate and is listed in the interest grid's columns.</summary>
    <Fact>
    Public Sub AnInterestSourceChosenIsAddedToTheFeeAtTheStatutoryRate()
        Dim lFee As cCaseFee = CashierTests.CaseOwing().CaseFees.Items(0)
        Using lManage As New frmManageInterest(lFee)
            lManage.Show()
            Dim lInterest As ucCaseFeeInterest = lManage.InterestControl
            CashierTests.Through(Sub() CashierTests.Click(lInterest.btnAdd), Sub(f)
                                                                                 Dim lAdd As frmAddInterest = CType(f, frmAddInterest)
                                                                                 If lAdd.Tag IsNot Nothing Then lAdd.DialogResult = DialogResult.Cancel : Return
                                                                                 lAdd.Tag = True
                                                                                 lAdd.cboInterestType.SelectedIndex = lAdd.cboInterestType.FindStringExact("Judgment Interest")
                                                                                 lAdd.BeginInvoke(New Action(AddressOf lAdd.btnOK.PerformClick))
                                                                             End Sub)
            Assert.Equal(0.05D, lFee.CaseFeeInterests.Single.PercentageRate)
            Assert.Equal("Judgment Interest", lInterest.fgCFI(lInterest.fgCFI.Rows.Fixed, "InterestTypeID"))
        End Using
    End Sub

    ''' <summary>Add Judgment on a seeded case: its fine is ticked in the Select column and taken (its disbursement has its GL).</summary>
    <Fact>
    Public Sub ALienOnTheSeededCasesFineIsTakenOnceTheFeeIsTicked()
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CInt(CourtGlobal.Database.ExecuteScalar("SELECT CaseID FROM tblCase WHERE CaseNumber = '2026-CT-900002'")))
        Using lAdd As New frmAddLien(lCase, CourtGlobal.Globals)
            lAdd.Show()
            lAdd.fg(lAdd.fg.Rows.Fixed, "Select") = True
            Assert.Empty(CashierTests.Through(AddressOf lAdd.btnOK.PerformClick))
            Assert.Equal(DialogResult.OK, lAdd.DialogResult)
        End Using
    End Sub

    ''' <summary>Import Payment File offers the seeded agency file type; an agency's file is read into each case's amount.</summary>
    <Fact>
    Public Sub AnAgencysPaymentFileIsReadIntoItsCasesAmounts()
        Dim lCases As cCase() = {CashierTests.CaseOwing(), CashierTests.CaseOwing()}
        Dim lPath As String = IO.Path.Combine(IO.Path.GetTempPath, "cashier_agency_payments.csv")
        IO.File.WriteAllText(lPath, "CaseNumber,Amount" & vbCrLf & lCases(0).CaseNumber & ",100.00" & vbCrLf & lCases(1).CaseNumber & ",50.00" & vbCrLf)
        Using lSelect As New frmSelectImportFile("Imports.Payments")
            Dim lFile As New cImportPaymentFile(lSelect.lookup) With {.FilePath = lPath}
            Assert.Equal("", lFile.ValidateFile(Nothing).ToString)
            Assert.Equal({100D, 50D}, lFile.ImportPaymentRecords.Select(Function(r) r.TotalPaymentAmount).ToArray)
        End Using
    End Sub

    ''' <summary>A fixed-width file without fee types: a case's two lines, one amount with a decimal point and one in cents, add up.</summary>
    <Fact>
    Public Sub AFixedWidthFilesLinesForOneCaseAddUp()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lPath As String = IO.Path.Combine(IO.Path.GetTempPath, "cashier_fixed_payments.txt")
        IO.File.WriteAllText(lPath, lCase.CaseNumber.PadRight(20) & "   12.50" & vbCrLf & lCase.CaseNumber.PadRight(20) & "00001000" & vbCrLf)
        Dim lLookup As New cLookup(CourtGlobal.Database, CourtGlobal.Globals) With {.Code = "FIXED", .Description = "Delimeter=fixed|CaseNumber:1,20|Amount:21,8"}
        Using lFile As New cImportPaymentFile(lLookup) With {.FilePath = lPath}
            lFile.ValidateFile(Nothing)
            Dim lRecord As cImportPaymentRecord = lFile.ImportPaymentRecords.Single
            Assert.Equal(22.5D, lRecord.TotalPaymentAmount)
            Assert.Equal({22.5D}, lRecord.ImportPayments.Select(Function(p) p.PaymentAmount).ToArray)
        End Using
    End Sub
    ''' <summary>Bond Management's disbursement grid: a right click on a printed check of the bond (its number is the reference) offers Attach Image to Bond Check.</summary>
    <Fact>
    Public Sub APrintedBondCheckOffersToAttachAnImage()
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        Dim lBond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = lCase.CaseNumber, .BondAmount = 200, .DepositorName = "Jane Roe",
            .BondTypeID = CourtGlobal.Globals.BondTypes.Single(Function(t) t.BondTypeCode = "CASH").BondTypeID}
        lCase.CaseBonds.Add(lBond)
        lCase.Save()
        lBond.Post(Nothing, Date.Today)
        lBond.Release(Date.Today, {New cCheckRecipient(lCase.CaseNumber, 200D)}, False, Nothing, Nothing)
        CourtGlobal.Database.ExecuteNonQuery("UPDATE tblCheck SET CheckNumber = 1001 WHERE CheckName = '" & lCase.CaseNumber & "'")
        Dim lFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using lHost As New Form, lScreen As New ucCaseBond(lBond)
            lHost.Controls.Add(lScreen)
            lHost.Show()
            GetType(ucCaseBond).GetMethod("LoadChecks", lFlags).Invoke(lScreen, {True})
            lScreen.fgTransactions.Row = lScreen.fgTransactions.Rows.Count - 1
            GetType(ucCaseBond).GetMethod("fgTransactions_MouseClick", lFlags).Invoke(lScreen, {lScreen.fgTransactions, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
            Dim lMenu = CType(GetType(ucCaseBond).GetProperty("_cmsBondCheck", lFlags).GetValue(lScreen), ContextMenuStrip)
            Assert.Equal("Attach Image to Bond Check", lMenu.Items(0).Text)
            lMenu.Close()
        End Using
        CourtGlobal.Database.ExecuteNonQuery("DELETE FROM tblCheck WHERE CheckName = '" & lCase.CaseNumber & "'")
    End Sub

    ''' <summary>An importer made from a setting reads the file by the setting's layout and names the setting by its key.</summary>
    <Fact>
    Public Sub AnImporterMadeFromASettingReadsItsLayout()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lPath As String = IO.Path.Combine(IO.Path.GetTempPath, "cashier_setting_payments.txt")
        IO.File.WriteAllText(lPath, lCase.CaseNumber.PadRight(20) & "   12.50" & vbCrLf)
        Dim lSetting As New cSetting(CourtGlobal.Database, CourtGlobal.Globals) With {.SettingKey = "ImportPayment.FIXED", .SettingValue = "Delimeter=fixed|CaseNumber:1,20|Amount:21,8"}
        Using lFile As New cImportPaymentFile(lSetting) With {.FilePath = lPath}
            lFile.ValidateFile(Nothing)
            Assert.Equal(12.5D, lFile.ImportPaymentRecords.Single.TotalPaymentAmount)
            Assert.Equal("ImportPayment.FIXED", lFile.SettingKey)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class NewReceiptAndPlanPrintTests

    ''' <summary>A payment on two cases posted, then New: the posted receipt is no transaction in progress, so New starts a receipt without asking.</summary>
    <Fact>
    Public Sub NewAfterAPostStartsAReceiptWithoutAsking()
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        For Each lCase As cCase In {CashierTests.CaseOwing(), CashierTests.CaseOwing()}
            CashierTests.Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Next
        CashierTests.Pay(lCashier, "CASH", "300.00", "")
        CashierTests.Post(lCashier)
        Assert.Empty(CashierTests.Through(Sub() CashierTests.Click(lCashier.btnNew)))
        Assert.Equal("PENDING", lCashier.lblReceiptNumber.Text)
    End Sub

    ''' <summary>A plan saved on the plan screen: its Print menu offers the plan's agreement (the reports of ProgramControl ManagePaymentPlan).</summary>
    <Fact>
    Public Sub ASavedPlansPrintMenuOffersItsAgreement()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lManage As frmManagePaymentPlan = Nothing
        CourtFixture.MessagesOf(Sub() lManage = New frmManagePaymentPlan(lCase.CaseID), DialogResult.Yes)
        Using lManage
            lManage.Show()
            Dim lFees = lManage.fgCaseFee
            lFees(lFees.Rows.Fixed, 0) = True
            GetType(frmManagePaymentPlan).GetMethod("fgCaseFee_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lManage, {lFees, New C1.Win.C1FlexGrid.RowColEventArgs(lFees.Rows.Fixed, 0)})
            CourtFixture.MessagesOf(Sub() lManage.btnSavePaymentPlan.PerformClick(), DialogResult.Yes)
            Dim lTools = CType(GetType(frmManagePaymentPlan).GetProperty("utmMain", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lManage), Infragistics.Win.UltraWinToolbars.UltraToolbarsManager)
            Dim lPrint = CType(lTools.Tools("print"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
            Assert.Contains("Payment Plan Agreement", lPrint.Tools.Cast(Of Infragistics.Win.UltraWinToolbars.ToolBase).Select(Function(t) t.SharedProps.Caption))
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class BondReceiptGLTests

    ''' <summary>A cash bond posted on its case writes its receipt's GL detail naming the bond, so Open Existing on that receipt lists the bond's case; its post undone takes the GL detail back.</summary>
    <Fact>
    Public Sub APostedBondsReceiptOpenedListsItsCaseAndItsUndoTakesTheGLBack()
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        Dim lBond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = lCase.CaseNumber, .BondAmount = 200, .DepositorName = "Jane Roe",
            .BondTypeID = CourtGlobal.Globals.BondTypes.Single(Function(t) t.BondTypeCode = "CASH").BondTypeID}
        lCase.CaseBonds.Add(lBond)
        lCase.Save()
        lBond.Post(Nothing, Date.Today)
        Dim lReceipt As String = lBond.PostTransaction.ReceiptNumber
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnOpenExisting), Sub(f)
                                                                                     CType(f, frmOpenReceipt).txtReceiptNumber.Text = lReceipt
                                                                                     CType(f, frmOpenReceipt).btnSearch.PerformClick()
                                                                                 End Sub)
        Application.DoEvents()
        Assert.Contains(lCashier.pnlCases.Controls.OfType(Of ucRecieptCase), Function(c) c.CaseObject IsNot Nothing AndAlso c.CaseObject.CaseID = lCase.CaseID)
        CashierTests.Through(AddressOf lCashier.Close)
        lBond.UndoPost(False)
        Dim lGL = Function(pSql As String) CDec(CourtGlobal.Database.ExecuteScalar(pSql & " FROM tblGLDetail WHERE CaseBondID = " & lBond.CaseBondID))
        Assert.Equal({2D, 0D}, {lGL("SELECT COUNT(*)"), lGL("SELECT SUM(DisburseAmount)")})
    End Sub
End Class

<Collection("Court")>
Public Class NonCaseAndAllCasesFeeTests

    ''' <summary>Add Non-Case Fee lists the seeded non-case fee (court type NONCASE had none); ticked, paid and posted, the receipt holds it.</summary>
    <Fact>
    Public Sub ANonCaseFeeIsListedAndPostedOnTheReceipt()
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnAddFee), Sub(f)
                                                                               Dim lAdd As frmAddFees = CType(f, frmAddFees)
                                                                               lAdd.fg(lAdd.fg.FindRow("COPIES", lAdd.fg.Rows.Fixed, 1, False, True, False), 0) = True
                                                                               lAdd.btnOK.PerformClick()
                                                                           End Sub)
        CashierTests.Pay(lCashier, "CASH", "5.00", "")
        CashierTests.Post(lCashier)
        Assert.Equal(5D, CDec(ExportsTests.Scalar("SELECT SUM(d.AmountPaid) FROM tblTransactionDetail d JOIN tblFee f ON f.FeeID = d.FeeID WHERE f.FeeCode = 'COPIES' AND d.TransactionID = @Code", "@Code", lCashier.CurrentTransaction.TransactionID)))
    End Sub

    ''' <summary>Add Fee To All Cases on a receipt of two cases: each case owes the fee on the receipt, and posting stores it on both (paid or not).</summary>
    <Fact>
    Public Sub AFeeAddedToAllCasesIsOwedOnEachAndStoredWhenPosted()
        Dim lCases As cCase() = {CashierTests.CaseOwing(), CashierTests.CaseOwing()}
        Dim lCashier As frmCashier2 = CashierTests.Cashier()
        For Each lCase As cCase In lCases
            CashierTests.Through(Sub() lCashier.AddCase(lCase.CaseID, True))
        Next
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnAddFeeToAllCases), Sub(f)
                                                                                         Dim lAdd As frmAddFees = CType(f, frmAddFees)
                                                                                         lAdd.fg(lAdd.fg.FindRow("FINE", lAdd.fg.Rows.Fixed, 1, False, True, False), 0) = True
                                                                                         lAdd.btnOK.PerformClick()
                                                                                     End Sub)
        Application.DoEvents()
        Assert.Equal("500.00", lCashier.lblTotalFees.Text)
        CashierTests.Pay(lCashier, "CASH", "300.00", "")
        CashierTests.Post(lCashier)
        For Each lCase As cCase In lCases
            Assert.Equal(3, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseFee WHERE Assessed = 1 AND CaseID = @Code", "@Code", lCase.CaseID)))
        Next
    End Sub
End Class

<Collection("Court")>
Public Class EditedReceiptVoidUndoTests

    ''' <summary>A posted receipt edited (its payments voided), then a payment's void undone with a click on its first cell: the payment stands again and the receipt posts on the fees with it.</summary>
    <Fact>
    Public Sub AVoidUndoneOnAnEditedReceiptPostsWithThePayment()
        Dim lCase As cCase = CashierTests.CaseOwing()
        Dim lCashier As frmCashier2 = CashierTests.PostedCash(lCase)
        CashierTests.Through(Sub() CashierTests.Click(lCashier.btnEditTransaction))
        Dim lGrid = CType(GetType(frmCashier2).GetProperty("fgPayments", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lCashier), C1.Win.C1FlexGrid.C1FlexGrid)
        lGrid.Row = 1
        Dim lCell As Drawing.Rectangle = lGrid.GetCellRect(1, 0)
        ' The payment was taken on today's open accounting date, so its void may be undone.
        Assert.Equal({"Confirm Undo Void: Are you sure you wish to undo this void?"}, CashierTests.Through(Sub() GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {New MouseEventArgs(MouseButtons.Left, 1, lCell.X + 2, lCell.Y + 2, 0)})))
        Assert.Equal(DBNull.Value, ExportsTests.Scalar("SELECT VoidDate FROM tblTransactionPayment WHERE TransactionID = @Code", "@Code", lCashier.CurrentTransaction.TransactionID))
        CashierTests.Post(lCashier)
        Assert.Equal(150D, CDec(ExportsTests.Scalar("SELECT SUM(AmountPaid) FROM tblCaseFee WHERE CaseID = @Code", "@Code", lCase.CaseID)))
        Assert.Empty(CashierTests.Through(Sub() CashierTests.Click(lCashier.btnNew)))
        Assert.Equal("PENDING", lCashier.lblReceiptNumber.Text)
    End Sub
End Class
<Collection("Court")>
Public Class PlanScheduleOrderTests

    ''' <summary>A plan read again after its first installment is paid keeps its installments in the order stored, in which the plan details list them.</summary>
    <Fact>
    Public Sub APlansInstallmentsStayInTheirOrderAfterOneIsPaid()
        Dim lPlanID As Integer = PlanReceiptTests.NewPlan(CashierTests.CaseOwing())
        Dim lCmd = CourtGlobal.Database.GetCommand("UPDATE tblPaymentPlanSchedule SET PaidAmount = 1 WHERE PaymentPlanScheduleID = (SELECT MIN(PaymentPlanScheduleID) FROM tblPaymentPlanSchedule WHERE PaymentPlanID = @ID)")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@ID", lPlanID))
        CourtGlobal.Database.ExecuteNonQuery(lCmd)
        Using lPlan As New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals)
            lPlan.Load(lPlanID)
            Dim lDue As List(Of Date) = lPlan.PaymentPlanSchedules.Cast(Of cPaymentPlanSchedule).Select(Function(s) s.PaymentDueDate).ToList
            Assert.Equal(lDue.OrderBy(Function(d) d), lDue)
        End Using
    End Sub

End Class
