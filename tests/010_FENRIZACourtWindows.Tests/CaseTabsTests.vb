' The case screen's tabs as frmCaseInformation builds them (CourtGlobal.CreateUserControlByName on
' the case): fees added, assessed and waived, an appeal's record; and the rules they rest on.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' The Court collection is shared by every class here, so xUnit runs these tests one after another
''' rather than in parallel. They share one database and one set of cached globals through
''' CourtGlobal, and some tests change that shared state for a while.
''' </summary>
<Collection("Court")>
Public Class CaseTabsTests

    ''' <summary>
    ''' Other classes call this as CaseTabsTests.NewCase. It builds the case on the shared database
    ''' and globals, fixes the court type ID at 1, and gives it a number that is unique on each run.
    ''' </summary>
    Friend Shared Function NewCase() As cCase
        ' The "N" format gives 32 hex digits with no hyphens, and Substring keeps the first 10.
        ' The number is then "CT-" plus 10 hex digits, 13 characters in all, so cases left from
        ' earlier runs don't clash.
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        ' The case is saved at once so that it has a CaseID. Tests load it back by that ID, and
        ' some insert rows keyed by it straight into the database.
        lCase.Save()
        Return lCase
    End Function

    ''' <summary>Runs pAction on the first dialog of type T that shows while pOpen runs.</summary>
    Friend Shared Sub OnDialog(Of T As Form)(ByVal pOpen As Action, ByVal pAction As Action(Of T))
        ' This is the Windows Forms timer, so it ticks on the UI thread. pOpen usually shows a
        ' modal dialog, and the tick then runs inside that dialog's own message loop. That is how
        ' pAction reaches a form while pOpen is still blocked waiting for it.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    ' Application.OpenForms can list a form before it becomes
                                    ' visible, so ticks are skipped until it shows. If several
                                    ' forms of type T are open, the one opened first is used.
                                    Dim lForm As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                    If lForm Is Nothing OrElse Not lForm.Visible Then Exit Sub
                                    ' The timer stops before pAction runs, so the action runs once
                                    ' even if it pumps messages or takes longer than the 100 ms
                                    ' interval.
                                    lTimer.Stop()
                                    pAction(lForm)
                                End Sub
        ' The timer starts before pOpen runs, because a modal pOpen returns only after the dialog
        ' is gone.
        lTimer.Start()
        Try
            ' pOpen returns once the dialog closes. If pAction neither closes it nor sets its
            ' DialogResult, pOpen stays blocked.
            pOpen()
        Finally
            ' The timer is disposed in Finally, even when pOpen throws or no dialog of type T ever
            ' showed. This stops it ticking into a later test. If no dialog shows, pAction never
            ' runs and only the caller's assertions reveal it.
            lTimer.Dispose()
        End Try
    End Sub

    ''' <summary>A tool of the control's tool strip clicked: Mono's PerformClick raises no ItemClicked.</summary>
    Friend Shared Sub ToolClick(ByVal pControl As Control, ByVal pItem As ToolStripItem, Optional ByVal pHandler As String = "utmMain_ToolClick")
        ' The handler is looked up by name among the non-public instance methods of the control's
        ' runtime type. It is called with the item's owning tool strip as sender and an event
        ' argument wrapping the item. If no method has that name, GetMethod returns Nothing and
        ' the call throws NullReferenceException. An exception inside the handler comes back
        ' wrapped in TargetInvocationException.
        pControl.GetType.GetMethod(pHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pControl, {pItem.Owner, New ToolStripItemClickedEventArgs(pItem)})
    End Sub

    ''' <summary>
    ''' Tab builds a case tab the way the case screen does, through CreateUserControlByName keyed by
    ''' the control's class name. The case is passed as the base item type that the factory takes.
    ''' The final CType throws InvalidCastException if the key yields a control other than T.
    ''' </summary>
    Friend Shared Function Tab(Of T As Control)(ByVal pCase As cCase, ByVal pKey As String, ByVal pHost As Form) As T
        Dim lControl As T = CType(CourtGlobal.CreateUserControlByName(pKey, CType(pCase, FENRIZA.SharedRemoting.FENRIZABaseClassItem)), T)
        ' Docked to fill a 1400 by 900 host, the control lays out with room like a maximized case
        ' screen, so cells and rectangles the tests read have real sizes.
        lControl.Dock = DockStyle.Fill
        pHost.Controls.Add(lControl)
        ' The host is shown so the control gets its handle and runs its load before the test reads
        ' grids or clicks tools. Each test disposes the host through its Using block.
        pHost.Show()
        Return lControl
    End Function

    ''' <summary>
    ''' This test walks one flow: add two fees, assess them, waive part of them, then reload. The
    ''' steps share the case object, so their order matters: the waive dialog needs assessed fees to
    ''' spread over.
    ''' </summary>
    <Fact>
    Public Sub FeesAddedAssessedAndWaivedAreStoredAndShown()
        Dim lCase As cCase = NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            ' PerformClick on the drop-down item raises its Click event, which opens the Add Fees
            ' dialog modally. OnDialog then fills the dialog while it is open.
            OnDialog(Of frmAddFees)(Sub() lGrid.mnuAddFees.DropDownItems("AddFee").PerformClick(),
                                    Sub(f)
                                        ' Row 0 is the grid's header, so the loop starts at 1.
                                        For r As Integer = 1 To f.fg.Rows.Count - 1
                                            ' Column 1 holds each row's fee code. Column 0 gets
                                            ' True only for the FINE and COST rows, which ticks
                                            ' exactly those two fees.
                                            f.fg.Rows(r).Item(0) = {"FINE", "COST"}.Contains(CStr(f.fg.Rows(r).Item(1)))
                                        Next
                                        f.btnOK.PerformClick()
                                    End Sub)
            ' Assessing opens a due date calculator. Setting the DialogResult of a modal form
            ' closes it and returns OK, as if the user accepted the date shown.
            OnDialog(Of FENRIZA.Court.CourtControls.frmDueDateCalculator)(Sub() ToolClick(lGrid, lGrid.AssessFees), Sub(f) f.DialogResult = DialogResult.OK)
            ' Both fees are assessed, and together they come to 150: FINE at 100 and COST at 50,
            ' the same amounts the totals test below relies on.
            Assert.Equal({150D, 2}, {lCase.CaseFees.Where(Function(cf) cf.Assessed).Sum(Function(cf) cf.TotalFee), lCase.CaseFees.Count})

            ' A waive of several fees needs its reason; with it, 120 is spread in payment order.
            Dim lShown As New List(Of String)
            ' Manage Waives is opened through the tool strip's click handler, not PerformClick,
            ' because the item sits on the control's own tool strip.
            OnDialog(Of frmManageWaives)(Sub() ToolClick(lGrid, lGrid.managewaives),
                                         Sub(f)
                                             ' Multiple spreads one amount over several fees,
                                             ' which is the case the missing-reason rule is
                                             ' checked on.
                                             f.radMultiple.Checked = True
                                             f.txtWaiveAmount.Text = "120"
                                             ' Setting Text by code raises no Validating event, so
                                             ' the handler is called through reflection with the
                                             ' text box as sender. This lets the form take in the
                                             ' 120 before OK is pressed.
                                             GetType(frmManageWaives).GetMethod("txtWaiveAmount_Validating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtWaiveAmount, New System.ComponentModel.CancelEventArgs})
                                             ' The first OK is pressed with no reason chosen. Its
                                             ' message is captured, and the dialog stays open for
                                             ' the second try.
                                             lShown = CourtFixture.MessagesOf(Sub() f.btnOK.PerformClick())
                                             ' Index 1 picks the first reason past index 0 in the
                                             ' list. The second OK then saves the waive.
                                             f.cboMultipleWaiveReason.SelectedIndex = 1
                                             f.btnOK.PerformClick()
                                         End Sub)
            ' The captured text is the message title, ": ", then the form's problem list, whose
            ' lines are joined by a line feed and closed by Environment.NewLine.
            Assert.Equal({"Cannot Save Changes: The following problem(s) must be corrected before saving these changes:" & ChrW(10) & "Please choose a waive reason." & Environment.NewLine}, lShown)
        End Using

        ' A new case object is loaded by ID so that the assertions read what was stored, not the
        ' objects held in memory.
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' Worked example: 120 waived out of the 150 assessed leaves 150 - 120 = 30 outstanding
        ' across the two fees.
        Assert.Equal({120D, 30D}, {lStored.CaseFees.Sum(Function(cf) cf.WaivedAmount), lStored.CaseFees.Sum(Function(cf) cf.AmountOutstanding)})
        ' Each fee added carries its fee's disbursements (one each, of its whole amount).
        Assert.Equal({150D, 2}, {lStored.CaseFees.Sum(Function(cf) cf.CaseFeeDisbursements.Sum(Function(d) d.DisburseAmount)), lStored.CaseFees.Sum(Function(cf) cf.CaseFeeDisbursements.Count)})
        ' A second host shows the grid for the reloaded case. This checks that the stored fees are
        ' listed, not just kept in memory.
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = Tab(Of ucCaseFeesGrid)(lStored, "ucCaseFeesGrid", lHost)
            ' Enumerable.Range starts at the first non-fixed row and covers every data row. Only
            ' rows whose UserData is a cCaseFee are counted, so rows carrying anything else don't
            ' change the count of 2.
            Assert.Equal(2, Enumerable.Range(lGrid.fgFees.Rows.Fixed, lGrid.fgFees.Rows.Count - lGrid.fgFees.Rows.Fixed).Count(Function(r) TypeOf lGrid.fgFees.Rows(r).UserData Is cCaseFee))
        End Using
    End Sub

    ''' <summary>A fee's disbursement rows show the codes of the fee's own disbursements, each found by its ID.</summary>
    <Fact>
    Public Sub FeeDisbursementsShowTheirFeesDisbursementCodes()
        ' The fee is added to a new, unsaved case. CreateDisbursements(Nothing) builds the fee's
        ' disbursements in memory, so nothing here needs the database to have the fee.
        Dim lFee As cCaseFee = New cCase(CourtGlobal.Database, CourtGlobal.Globals).CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("COST").FeeID)
        lFee.CreateDisbursements(Nothing)
        ' The grid is built from the fee alone, without a host form. BindData fills it straight
        ' from the fee's disbursements.
        Using lGrid As New ucCaseFeeDisbursementsGrid(lFee)
            lGrid.BindData()
            ' Cell (1, 2) is the first row under the header, in the column that holds the
            ' disbursement's code.
            Assert.Equal("COST", CStr(lGrid.fgFeeDisbursements(1, 2)))
        End Using
    End Sub

    ''' <summary>Delete on a waived line's reason in a read-only disbursement grid (a user without UpdateCaseFees) leaves the stored waive.</summary>
    <Fact>
    Public Sub DeleteInAReadOnlyDisbursementGridLeavesTheWaive()
        ' Unlike the previous test, this fee is added to a saved case, so the waive set below can
        ' be stored and read back.
        Dim lFee As cCaseFee = NewCase().CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("COST").FeeID)
        lFee.CreateDisbursements(Nothing)
        ' Giving the first disbursement a waived reason makes it a waived line. The save then
        ' stores that reason, which the Delete below must not remove.
        lFee.CaseFeeDisbursements.Items(0).WaivedReason = "IND"
        lFee.Save()
        Using lGrid As New ucCaseFeeDisbursementsGrid(lFee)
            ' ReadOnly is set before BindData, so the grid is bound as it would be for a user
            ' without the right to update case fees.
            lGrid.ReadOnly = True
            lGrid.BindData()
            ' Selecting (1, 1) makes the waived line's reason cell current, so the key goes to
            ' that cell.
            lGrid.fgFeeDisbursements.Select(1, 1)
            ' The protected OnKeyDown is called through reflection on the grid itself. It raises
            ' KeyDown just as a real Delete key press would.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid.fgFeeDisbursements, {New KeyEventArgs(Keys.Delete)})
        End Using
        ' The test itself never saves. Any change to the stored waive would have to come from the
        ' grid's own key handling, so the fee is reloaded by its ID to check.
        Dim lStored As New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lFee.CaseFeeID)
        Assert.Equal("IND", lStored.CaseFeeDisbursements.Items(0).WaivedReason)
    End Sub

    ''' <summary>
    ''' A direct cell assignment raises no AfterEdit event. This helper stores the value, then calls
    ''' the control's handler named after the grid ("&lt;grid name&gt;_AfterEdit") with the cell's
    ''' row and column, as a finished user edit would. It works only for controls whose handlers
    ''' follow that naming.
    ''' </summary>
    Private Shared Sub Edit(ByVal pControl As Control, ByVal pGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal pRow As Integer, ByVal pCol As Integer, ByVal pValue As Object)
        pGrid(pRow, pCol) = pValue
        pControl.GetType.GetMethod(pGrid.Name & "_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pControl, {pGrid, New C1.Win.C1FlexGrid.RowColEventArgs(pRow, pCol)})
    End Sub

    ''' <summary>
    ''' An appeal is added and filled in on the tab, saved with its case, then read back both from
    ''' the database and through a new tab.
    ''' </summary>
    <Fact>
    Public Sub AppealAddedWithItsRecordIsStoredAndShown()
        Dim lCase As cCase = NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = Tab(Of ucAppeal)(lCase, "ucAppeal", lHost)
            ' NewAppeal adds the appeal as grid row 1, the first row under the header.
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            ' The values go through Edit so that the tab's AfterEdit handler copies them into the
            ' appeal object. A bare cell assignment would leave the appeal unchanged.
            Edit(lTab, lTab.fgAppeal, 1, ucAppeal.enumfgCols.Type, "Civil")
            Edit(lTab, lTab.fgAppeal, 1, ucAppeal.enumfgCols.CaseNumber, "A-" & lCase.CaseNumber)
            ' Record builds the record control inside the tab.
            lTab.utmAppeal.Tools("Record").PerformClick()
            ' Find with searchAllChildren True searches nested containers. Single throws unless
            ' Record created exactly one record control.
            Dim lRecord As ucAppealRecord = lTab.Controls.Find("ucAppealRecord", True).OfType(Of ucAppealRecord).Single
            ' Saving the case stores its appeals with it. Without this step the reload below would
            ' find none.
            lCase.Save()
        End Using
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' Single also checks that exactly one appeal was stored.
        Assert.Equal("A-" & lCase.CaseNumber, lStored.Appeals.Single.AppealCaseNumber)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = Tab(Of ucAppeal)(lStored, "ucAppeal", lHost)
            ' Row 1's Type column shows the stored type again when a new tab is built on the
            ' reloaded case.
            Assert.Equal("Civil", lTab.fgAppeal(1, ucAppeal.enumfgCols.Type))
        End Using
    End Sub

    ''' <summary>Moving from an appeal with a disposition to one without shows none and leaves each as it was.</summary>
    <Fact>
    Public Sub MovingToAnAppealWithoutDispositionShowsNone()
        ' Both appeals stay unsaved. The test checks only how the tab moves between them in
        ' memory.
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = Tab(Of ucAppeal)(NewCase(), "ucAppeal", lHost)
            ' Two clicks give two appeal rows, 1 and 2. The second click leaves a row current when
            ' the disposition is set.
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            ' Index 1 is the first entry past index 0. The asserted "Reversed" is that entry's
            ' text, and the appeal that receives it is row 1's.
            lTab.cboDisposition.SelectedIndex = 1
            ' Moving the grid's current row runs the tab's row-change code. ErrorsOf closes and
            ' records any error window that code shows, and the assertion requires none.
            Assert.Empty(ErrorsOf(Sub() lTab.fgAppeal.Row = 2))
            ' Each row's UserData holds its cAppeal. The first keeps the disposition picked, and
            ' the second still has an empty one.
            Assert.Equal({"Reversed", ""}, {CType(lTab.fgAppeal.Rows(1).UserData, cAppeal).AppealDisposition, CType(lTab.fgAppeal.Rows(2).UserData, cAppeal).AppealDisposition})
        End Using
    End Sub

    ''' <summary>Only a header's include and number boxes, date and text are edited, never in a read-only record, and an edit is written to its entry.</summary>
    <Fact>
    Public Sub AppealRecordEditsOnlyTheHeadersFieldsAndWritesThemToTheEntry()
        ' The appeal is saved on a new case before the record control is built on it.
        Dim lAppeal As New cAppeal(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = NewCase().CaseID}
        lAppeal.Save()
        Using lHost As New Form, lRecord As New ucAppealRecord(lAppeal)
            lHost.Controls.Add(lRecord)
            lHost.Show()
            ' A header entry is added, then a docket entry. Both exist only in the record object
            ' until the grid rows below are tied to them.
            lRecord.TheRecord.AddEntry(-1, Nothing, cIndexEntry.enumRecordEntryType.Header, False)
            lRecord.TheRecord.AddEntry(0, Nothing, cIndexEntry.enumRecordEntryType.DocketEntry, False)
            ' Three rows are the header row plus one row per entry. The grid is sized and linked
            ' by hand here instead of being filled by the control.
            lRecord.fgEntry.Rows.Count = 3
            For i As Integer = 0 To 1
                ' Row i + 1 gets entry i as its UserData, so row 1 is the header entry and row 2
                ' the docket entry.
                lRecord.fgEntry.Rows(i + 1).UserData = lRecord.TheRecord.IndexEntries(i)
            Next
            ' lCancelled calls the control's non-public BeforeEdit handler for one cell and
            ' returns whether the handler set Cancel, meaning the edit was refused.
            Dim lCancelled = Function(pRow As Integer, pCol As Integer) As Boolean
                                 Dim lArgs As New C1.Win.C1FlexGrid.RowColEventArgs(pRow, pCol)
                                 GetType(ucAppealRecord).GetMethod("fgEntry_BeforeEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lRecord, {lRecord.fgEntry, lArgs})
                                 Return lArgs.Cancel
                             End Function
            ' The checks map as follows: on the header row, columns 5 and 1 may be edited while
            ' columns 6 and 0 may not; on the docket entry row, column 5 may not.
            Assert.Equal({False, False, True, True, True}, {lCancelled(1, 5), lCancelled(1, 1), lCancelled(1, 6), lCancelled(1, 0), lCancelled(2, 5)})
            Edit(lRecord, lRecord.fgEntry, 1, 5, "Notice of appeal")
            ' Clearing the box in column 1 sets the entry's Hide to True, which the next assertion
            ' reads back as the string "True".
            Edit(lRecord, lRecord.fgEntry, 1, 1, False)
            Assert.Equal({"Notice of appeal", "True"}, {lRecord.TheRecord.IndexEntries(0).Text, lRecord.TheRecord.IndexEntries(0).Hide.ToString})
            ' After ReadOnly is set, the same cell that was editable a moment ago is refused. The
            ' read-only check comes before the per-cell rules.
            lRecord.ReadOnly = True
            Assert.True(lCancelled(1, 5))
        End Using
    End Sub

    ''' <summary>
    ''' A bond is started on the tab, given an amount, stored with the case and read back, and the
    ''' tab built again shows it.
    ''' </summary>
    <Fact>
    Public Sub BondStartedOnTheCaseIsStoredAndShown()
        Dim lCase As cCase = NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = Tab(Of ucBondManagement)(lCase, "ucBondManagement", lHost)
            ' Start New Bond goes through the tab's tool click handler, which creates the bond and
            ' its detail control.
            ToolClick(lTab, lTab.btnStartNewBond)
            ' The detail control is reached through a non-public property named "_ucCaseBond",
            ' read by reflection.
            Dim lBond As ucCaseBond = CType(GetType(ucBondManagement).GetProperty("_ucCaseBond", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lTab), ucCaseBond)
            lBond.txtBondAmount.Text = "500"
            ' WriteValue pushes the typed text into the bound bond object at once. Otherwise the
            ' binding would wait for the text box to lose focus or be validated.
            lBond.txtBondAmount.DataBindings(0).WriteValue()
            ' Saving the case is what stores the new bond. The tab itself isn't asked to save.
            lCase.Save()
        End Using
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' BondTypes is indexed by the stored type ID to get its code, so a new bond's default type
        ' must come out as CASH. Formatting with "0" drops any decimals, so an amount of 500.00
        ' reads as "500".
        Assert.Equal({"CASH", "500"}, {CourtGlobal.Globals.BondTypes(lStored.CaseBonds.Single.BondTypeID).BondTypeCode, lStored.CaseBonds.Single.BondAmount.ToString("0")})
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = Tab(Of ucBondManagement)(lStored, "ucBondManagement", lHost)
            ' Column 5 of the last row holds the bond object itself. Assert.Same checks by
            ' reference, so the grid must show the very object in the reloaded case's collection.
            Assert.Same(lStored.CaseBonds.Single, lTab.fgCaseBonds(lTab.fgCaseBonds.Rows.Count - 1, 5))
        End Using
    End Sub

    ''' <summary>
    ''' Adding a warrant from the process action grid is first refused without a type, then accepted
    ''' with one, and stored with the case.
    ''' </summary>
    <Fact>
    Public Sub ProcessActionAddedNeedsItsTypeAndIsStoredAndShown()
        Dim lCase As cCase = NewCase()
        ' Single throws unless exactly one process action type has code WAR, so the test also
        ' fails if the seed data lacks it or repeats it.
        Dim lType As cProcessActionType = CourtGlobal.Globals.ProcessActionTypes.Cast(Of cProcessActionType).Single(Function(t) t.ProcessActionTypeCode = "WAR")
        Dim lShown As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            ' The grid is built on the case's own process action collection. What the dialog adds
            ' there is what the later reload checks.
            Dim lGrid As New ucProcessActionGrid(lCase.CaseProcessActions) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lGrid)
            lHost.Show()
            ' The grid's tool click handler is named "toolClick", so that name is passed in place
            ' of the default.
            OnDialog(Of frmAddEditWarrant)(Sub() ToolClick(lGrid, lGrid.Add, "toolClick"),
                                           Sub(f)
                                               Dim lTypeBox = CType(f.ucCaseProcessAction, ucCaseProcessAction).ttbProcessActionTypeID
                                               ' The control binds its fields on its own timer.
                                               For i As Integer = 1 To 100
                                                   If lTypeBox.DataBindings.Count > 0 Then Exit For
                                                   Threading.Thread.Sleep(20)
                                                   Application.DoEvents()
                                               Next
                                               ' The first OK is pressed with no type set. Its
                                               ' message is captured, and the dialog stays open.
                                               lShown = CourtFixture.MessagesOf(Sub() f.btnOk.PerformClick())
                                               lTypeBox.Value = lType.ProcessActionTypeID
                                               ' WriteValue copies the new type ID into the bound
                                               ' process action at once, before OK reads it.
                                               lTypeBox.DataBindings(0).WriteValue()
                                               f.btnOk.PerformClick()
                                           End Sub)
            Assert.Equal({"Type not Entered!: Please enter a ""Type"" before saving the active process."}, lShown)
            ' The first data row's type column holds the type's description, "Warrant", not its
            ' ID.
            Assert.Equal("Warrant", lGrid.fgProcessAction(lGrid.fgProcessAction.Rows.Fixed, "ProcessActionTypeID"))
        End Using
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' The reload shows that the warrant was stored by the dialog's OK alone. No case save is
        ' called in this test.
        Assert.Equal(lType.ProcessActionTypeID, lStored.CaseProcessActions.Single.ProcessActionTypeID)
    End Sub

    ''' <summary>The fee tab's assessed totals: what is outstanding is each assessed fee less its payments and waives; an unassessed fee counts only in the overall totals.</summary>
    <Fact>
    Public Sub FeeTotalsAreTheAssessedFeesLessPaymentsAndWaives()
        ' The case is left unsaved, and each step below works on the same in-memory fee collection
        ' before the tab reads it.
        Dim lCase As cCase = NewCase()
        ' FINE appears twice, so the case ends with two FINE fees and one COST fee.
        For Each lCode As String In {"FINE", "COST", "FINE"}
            ' The left side runs first, so Count is read after each fee is added: 1, 2 and then 3.
            ' That makes the first FINE and the COST fee assessed and leaves the second FINE
            ' unassessed, as the totals below require.
            lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.Cast(Of cFee).First(Function(f) f.FeeCode = lCode).FeeID).Assessed = lCase.CaseFees.Count < 3
        Next
        ' The payment of 40 goes on the first fee, the assessed FINE.
        lCase.CaseFees(0).ApplyPayment(40D)
        ' The fees are saved before the waive steps, so the waive works on stored fees.
        lCase.CaseFees.Save()
        ' The waive order is set first, then a preview of a 90 waive, then the commit. This
        ' follows the steps Manage Waives takes before the tab reads the amounts.
        lCase.CaseFees.DeterminePreviewWaiveOrder()
        lCase.CaseFees.DeterminePreview(1, 90D, False)
        lCase.CaseFees.CommitNewWaives()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            ' Worked example of the assessed totals. FINE 100 plus COST 50 gives $150. The payment
            ' on the first fee gives $40 paid, and the waive gives $90 waived. The outstanding
            ' amount is 150 - 40 - 90 = $20.
            Assert.Equal({"$150.00", "$40.00", "$90.00", "$20.00"}, {lGrid.lblTotalAssessedFee.Text, lGrid.lblTotalAssessedAmountPaid.Text, lGrid.lblTotalAssessedWaivedAmount.Text, lGrid.lblTotalAssessedAmountOutstanding.Text})
            ' The overall totals also count the unassessed FINE of 100. The total fee becomes 150
            ' + 100 = $250, and the outstanding amount becomes 20 + 100 = $120.
            Assert.Equal({"$250.00", "$120.00"}, {lGrid.lblTotalFee.Text, lGrid.lblTotalAmountOutstanding.Text})
        End Using
    End Sub

    ''' <summary>An unassessed fee's Fine and a new Total Fee typed on the fees tab are stored, and the new total is what the fee and its disbursement owe.</summary>
    <Fact>
    Public Sub AFeesFineAndNewTotalTypedOnTheFeesTabAreStoredAndOwed()
        Dim lCase As cCase = NewCase()
        ' A single unassessed COST fee is added and saved, so the edits below act on a stored fee
        ' that has a CaseFeeID.
        Dim lFee As cCaseFee = lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("COST").FeeID)
        lCase.CaseFees.Save()
        ' An error is not shown (its dialog would wait for a user).
        CourtGlobal.Globals.DontShowError = True
        Try
            Using lHost As New Form With {.Width = 1400, .Height = 900}
                Dim lGrid As ucCaseFeesGrid = Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
                ' Column 5 is edited to 75 and column 6 to 80, both through the grid's AfterEdit
                ' handler. The assertion below finds them stored as BaseFineAmount and TotalFee.
                Edit(lGrid, lGrid.fgFees, 1, 5, 75D)
                Edit(lGrid, lGrid.fgFees, 1, 6, 80D)
            End Using
        Finally
            CourtGlobal.Globals.DontShowError = False
        End Try
        Dim lStored As New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lFee.CaseFeeID)
        ' Worked example: the typed total of 80 replaces COST's total. The fee's outstanding
        ' amount becomes 80, and so does its one disbursement's. Single fails unless the fee has
        ' exactly one disbursement.
        Assert.Equal({75D, 80D, 80D, 80D}, {lStored.BaseFineAmount, lStored.TotalFee, lStored.AmountOutstanding, lStored.CaseFeeDisbursements.Single.AmountOutstanding})
    End Sub

    ''' <summary>The mouse moved onto a posted transaction's Receipt cell shows the hand that ucCaseFeesGrid sets there.</summary>
    <Fact>
    Public Sub TheHandShowsOverATransactionsReceiptCell()
        ' CashierTests supplies a case that owes money and posts a cash payment on it. This gives
        ' the fees tab a transaction row to hover over.
        Dim lCase As cCase = CashierTests.CaseOwing()
        CashierTests.PostedCash(lCase)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTransactions As C1.Win.C1FlexGrid.C1FlexGrid = Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost).fgTransactions
            ' Cell (1, 9) is the first transaction's Receipt cell. GetCellRect gives its rectangle
            ' in the grid's client coordinates.
            Dim lCell As Drawing.Rectangle = lTransactions.GetCellRect(1, 9)
            ' The protected OnMouseMove is called through reflection with the cell's centre point;
            ' integer division keeps it in whole pixels. The grid reacts exactly as it would to a
            ' real mouse move there.
            GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTransactions, {New MouseEventArgs(MouseButtons.None, 0, lCell.X + lCell.Width \ 2, lCell.Y + lCell.Height \ 2, 0)})
            ' Cursors.Hand is one shared Cursor instance, so equality here means the grid was
            ' handed that very cursor.
            Assert.Equal(Cursors.Hand, lTransactions.Cursor)
        End Using
    End Sub

    ''' <summary>The sentencing panel that the charge details show, bound once its timer has run.</summary>
    Private Shared Function Sentencing(ByVal pCharge As cCaseCharge, ByVal pHost As Form) As ucCriminalSentencing
        ' The panel comes from the same factory the charge details use. It is given an empty
        ' string as the first argument and the charge as the second.
        Dim lPanel As ucCriminalSentencing = CType(ControlService.GetSentencingControl("", pCharge), ucCriminalSentencing)
        pHost.Controls.Add(lPanel)
        pHost.Show()
        ' This is the same wait as in the warrant test: about 2 seconds in 20 ms steps, pumping
        ' messages until the panel's own timer binds the years box. The panel is returned either
        ' way, and an unbound box makes DataBindings(0) throw in the caller.
        For i As Integer = 1 To 100
            If lPanel.txtMaxConfinementYears.DataBindings.Count > 0 Then Exit For
            Threading.Thread.Sleep(20)
            Application.DoEvents()
        Next
        Return lPanel
    End Function

    <Fact>
    Public Sub SentenceEnteredOnAChargeIsStoredAndShown()
        ' The charge needs a count and a stored case before the sentencing panel can bind to it
        ' and save through it.
        Dim lCase As cCase = NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        lCase.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lPanel As ucCriminalSentencing = Sentencing(lCharge, lHost)
            lPanel.txtMaxConfinementYears.Text = "2"
            ' As with the bond amount, WriteValue moves the typed 2 into the charge now instead of
            ' waiting for focus to leave.
            lPanel.txtMaxConfinementYears.DataBindings(0).WriteValue()
            ' Leaving a term writes it also as reported to OBTS.
            GetType(ucCriminalSentencing).GetMethod("TextBoxYears_Validating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lPanel, {lPanel.txtMaxConfinementYears, New System.ComponentModel.CancelEventArgs})
            ' An empty text is typed into the community service hours box, a value that must be
            ' refused.
            lPanel.txtCommunityServiceHours.Text = ""
            ' lArgs is kept in a variable so that its Cancel can be read once the handler has run.
            Dim lArgs As New System.ComponentModel.CancelEventArgs
            ' The handler is called through reflection inside MessagesOf, which answers and
            ' records the message box it shows. The message lines end in vbLf.
            Assert.Equal({"Incorrect Value: The value you have entered for CommunityServiceHours is not a money value." & vbLf & "Please correct this value." & vbLf},
                         CourtFixture.MessagesOf(Sub() GetType(ucCriminalSentencing).GetMethod("txtCommunityServiceHours_Validating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lPanel, {lPanel.txtCommunityServiceHours, lArgs})))
            ' Cancel set to True is what would hold the focus on the box in a real form.
            Assert.True(lArgs.Cancel)
            ' Save goes through ErrorsOf, so an error window raised during the save would fail the
            ' test instead of waiting for a user.
            Assert.Empty(ErrorsOf(AddressOf lCase.Save))
        End Using
        Dim lStored As New cCaseCharge(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCharge.CaseChargeID)
        ' Both the term itself and its copy, read by field name as an object and converted with
        ' CInt, were stored as 2.
        Assert.Equal({2, 2}, {lStored.MaxConfinementYears, CInt(lStored.FieldByName("OBTSMaxConfinementYears"))})
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            ' A new panel built on the reloaded charge binds it and shows the stored 2 as text.
            Assert.Equal("2", Sentencing(lStored, lHost).txtMaxConfinementYears.Text)
        End Using
    End Sub

    ''' <summary>A fractional length typed into a sentence's judgement term is refused with the dialog's message, which is left open.</summary>
    <Fact>
    Public Sub AJudgementTermRefusesAFractionalLength()
        ' The term form is opened for a probation term with Nothing as its second argument and
        ' shown modeless, so the test keeps control while it runs.
        Using lTerm As New frmJudgementTerm(cInCourtJudgementTerm.eTermType.Probation, Nothing)
            lTerm.Show()
            ' Controls.Find searches nested containers and returns an array, so (0) takes the
            ' first control named "Years".
            lTerm.Controls.Find("Years", True)(0).Text = "1.5"
            ' The OK click shows the message modally. OnDialog closes that message, which lets the
            ' click return.
            OnDialog(Of FENRIZA.Court.CourtControls.frmExceptionMessage)(Sub() CType(lTerm.Controls.Find("btnOk", True)(0), Button).PerformClick(), Sub(d) d.Close())
            ' The term form is still visible after the refusal, so the OK did not close it.
            Assert.True(lTerm.Visible)
        End Using
    End Sub

    ''' <summary>The licence suspension dates shown on a traffic sentence push the Terms fields below them down, all still inside the grown group.</summary>
    <Fact>
    Public Sub SuspensionDatesShownPushTheTermsBelowThemDownInsideTheirGroup()
        ' The charge only needs to exist on a stored case for the traffic panel to be built on it.
        Dim lCase As cCase = NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCase.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lPanel As New ucTrafficSentencing(lCharge)
            lHost.Controls.Add(lPanel)
            lHost.Show()
            ' The suspension date controls are inserted into the length group box. The second
            ' argument is Nothing.
            lPanel.DLSusepnsionDates.InsertControls(lPanel.GroupBoxLength, Nothing)
            Dim lBox As GroupBox = lPanel.GroupBoxLength
            ' Max throws if no label's trimmed text starts with "DL M", so this also checks that
            ' the inserted labels are present. The checkbox's top must sit at or below the lowest
            ' of their bottoms.
            Assert.True(lPanel.chkVictimImpactPanel.Top >= lBox.Controls.OfType(Of Label).Where(Function(l) l.Text.Trim.StartsWith("DL M")).Max(Function(l) l.Bottom))
            ' Each child is compared with the group's height in the group's own coordinates. The
            ' control's name is passed as the message, so a failure names the child that sticks
            ' out.
            Assert.All(lBox.Controls.Cast(Of Control), Sub(c) Assert.True(c.Bottom <= lBox.Height, c.Name))
        End Using
    End Sub

    ''' <summary>A traffic sentence told to hide its court costs and fines says so when asked.</summary>
    <Fact>
    Public Sub ATrafficSentenceToldToHideItsCostsSaysTheyAreHidden()
        Dim lCase As cCase = NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCase.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lPanel As New ucTrafficSentencing(lCharge)
            lHost.Controls.Add(lPanel)
            lHost.Show()
            ' The panel is set up and shown before the property is set, so the setter runs on a
            ' fully built panel.
            lPanel.HideCourtCostAndFees = True
            Assert.True(lPanel.HideCourtCostAndFees)
        End Using
    End Sub

    ''' <summary>The case window, closing, lets go of each appeal's record; the record saved stays.</summary>
    <Fact>
    Public Sub AnAppealsRecordStaysStoredWhenTheCaseWindowLetsItGo()
        ' The appeal isn't saved on its own; SaveRecord alone has to store the record that the
        ' reload below finds under the appeal's ID.
        Dim lAppeal As New cAppeal(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = NewCase().CaseID}
        lAppeal.TheRecord.AddEntry(-1, Nothing, cIndexEntry.enumRecordEntryType.Header, False)
        lAppeal.TheRecord.IndexEntries(0).Text = "Notice of appeal"
        lAppeal.SaveRecord()
        ' ClearRecord drops the record held in memory, as the case window does when it closes.
        lAppeal.ClearRecord()
        ' A new appeal object loaded by ID reads the record back from storage, not from the
        ' cleared object.
        Dim lStored As New cAppeal(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lAppeal.AppealID)
        Assert.Equal("Notice of appeal", lStored.TheRecord.IndexEntries(0).Text)
    End Sub

    ''' <summary>Runs pAction, closing each error window that it shows; hands back their titles.</summary>
    Private Shared Function ErrorsOf(ByVal pAction As Action) As List(Of String)
        ' The titles collected are those of the error windows shown while pAction runs. The list
        ' comes back empty if none appeared.
        Dim lErrors As New List(Of String)
        ' The 50 ms timer runs on the UI thread. While a modal error window is open, its ticks run
        ' inside that window's message loop. The Using block stops and disposes the timer once
        ' pAction returns.
        Using lTimer As New Timer With {.Interval = 50}
            AddHandler lTimer.Tick, Sub()
                                        ' ToList copies the open error windows first, because
                                        ' closing a form changes Application.OpenForms while it is
                                        ' being looped over.
                                        For Each f In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                            lErrors.Add(f.Text)
                                            f.Close()
                                        Next
                                    End Sub
            lTimer.Start()
            pAction()
        End Using
        Return lErrors
    End Function

    ''' <summary>A charge's Court phase shows its stored disposition name, found by the name's ID.</summary>
    <Fact>
    Public Sub AChargesStoredDispositionNameIsShown()
        ' A defendant party is made with one name and saved, so that the name gets a PartyNameID
        ' the charge can point to.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "ROE"
        lParty.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The party is attached to the case as its defendant. This lets the charge's disposition
        ' name list offer that party's names.
        lCase.CaseParties.CreateNew("DEF").Party = lParty
        With lCase.CaseCharges.CreateNew()
            .ChargeCount = 1
            ' Items(0) is the name added above. Its ID exists only because the party was saved
            ' first.
            .DispositionPartyNameID = lParty.PartyNames.Items(0).PartyNameID
        End With
        lCase.Save()
        Dim lForm As frmCaseInformation = Nothing
        ' Opening the case and showing the Charges tab runs inside ErrorsOf, so any error window
        ' raised while the tab builds fails the test.
        Assert.Empty(ErrorsOf(Sub()
                                  lForm = CaseSearchTests.OpenCase(lCase.CaseID)
                                  lForm.utcCase.Tabs("ucCharges").Selected = True
                                  ' DoEvents lets the tab build its controls after being selected,
                                  ' before Find looks for the charge details.
                                  Application.DoEvents()
                              End Sub))
        ' The disposition name box shows ROE, found from the stored name ID.
        Assert.Equal("ROE", lForm.Controls.Find("ucChargeDetails", True).OfType(Of ucChargeDetails).Single.cboDispositionPartyName.Text)
    End Sub

    ''' <summary>The lookup of a charge's disposition judge (Court phase) lists each judge (the seeded JUDGE1 among them) with the values of the columns its definition names.</summary>
    <Fact>
    Public Sub TheDispositionJudgesLookupShowsTheJudgesCodeAndName()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.CaseCharges.CreateNew().ChargeCount = 1
        lCase.Save()
        ' The case screen is opened and the Charges tab shown, so the charge details control with
        ' its judge box exists.
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCharges").Selected = True
        Application.DoEvents()
        ' The session has listed the agencies (as New Case's Agency box does) before the judges.
        CourtGlobal.Globals.ClearGlobals("tblParty")
        Assert.NotEmpty(CourtGlobal.Globals.PartyAgencies)
        Dim lShown As String() = Nothing
        ' AdminTesting.WithDialog takes the action on the dialog first and the code that opens it
        ' second.
        AdminTesting.WithDialog(Of FENRIZA.DradaNo.frmLookup)(Sub(l)
                                                                  ' The lookup's grid is reached through its
                                                                  ' LookupControl.
                                                                  Dim lGrid As Infragistics.Win.UltraWinGrid.UltraGrid = l.LookupControl.GridObject
                                                                  ' First throws if no row has party code JUDGE1, so
                                                                  ' the seeded judge must be listed.
                                                                  Dim lJudge As Infragistics.Win.UltraWinGrid.UltraGridRow = lGrid.Rows.First(Function(r) CStr(r.Cells("PartyCode").Value) = "JUDGE1")
                                                                  ' The values are read from the JUDGE1 row for each
                                                                  ' column that isn't hidden, in band column order.
                                                                  ' The array therefore holds exactly what a user sees
                                                                  ' on that row.
                                                                  lShown = lGrid.DisplayLayout.Bands(0).Columns.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridColumn).Where(Function(c) Not c.Hidden).Select(Function(c) CStr(lJudge.Cells(c.Key).Value)).ToArray
                                                                  l.Close()
                                                              End Sub, Sub() lForm.Controls.Find("ucChargeDetails", True).OfType(Of ucChargeDetails).Single.pttbDispositionJudgeID.HandleLookupClick(Nothing, EventArgs.Empty))
        ' Two values are shown, the judge's code and display name, so every other column the
        ' lookup's definition names is hidden.
        Assert.Equal({"JUDGE1", "Baker, Ann"}, lShown)
    End Sub

    ''' <summary>A party's phone saved names the user who changed it, as the Parties tab's detail shows it ("Modified ... By").</summary>
    <Fact>
    Public Sub APartysPhoneSavedNamesTheUserWhoChangedIt()
        ' The phone belongs to the current user's own party, so the modified-by user and the owner
        ' are the same login.
        Dim lPhone As New cPartyPhone(CourtGlobal.Database, CourtGlobal.Globals) With {.PartyID = CourtGlobal.Database.CurrentUser.PartyID, .PhoneNumber = "5550100"}
        lPhone.Save()
        Dim lStored As New cPartyPhone(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lPhone.PartyPhoneID)
        ' ModifiedByDisplayName is read from the reloaded phone, so it comes from what the save
        ' stored. "Administrator" is the test session user's display name.
        Assert.Equal("Administrator", lStored.ModifiedByDisplayName)
    End Sub

    ''' <summary>A date cleared from the case header's date box, as a user tabs on, is empty and not marked invalid.</summary>
    <Fact>
    Public Sub ADateClearedFromTheCaseHeaderIsEmptyNotInvalid()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' Selecting the General tab builds its header, which holds the date box.
        lForm.utcCase.Tabs("General").Selected = True
        ' CaseDocumentsTests.Every walks the form's controls, and the first General header's
        ' probation start date box is used.
        Dim lBox As FENRIZA.GalsaLix.CourtDateBox = CaseDocumentsTests.Every(lForm).OfType(Of ucCaseGeneralHeader).First.pdbProbationStartDate
        lBox.Value = New Date(2026, 1, 5)
        ' A value is set first so that clearing the text is a real change from a date to nothing.
        lBox.TextBox.Text = ""
        ' ValidateChildren raises Validating on the child controls, as tabbing away from the box
        ' would.
        lForm.ValidateChildren()
        ' The box's error text is empty, and its value is Date.MinValue, the box's empty date.
        ' Both are compared as strings in one array.
        Assert.Equal({"", Date.MinValue.ToString}, {CType(lBox.TextBox, FENRIZA.DradaNo.FENRIZATextBox).ErrorTxt, lBox.Value.ToString})
    End Sub

    ''' <summary>In Court's Print Forms lists the forms of the case's court type.</summary>
    <Fact>
    Public Sub PrintFormsListsTheFormsOfTheCasesCourtType()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The page is built for the Print Reports panel with key "CourtForms", True, and the
        ' case's court type's queries as its list.
        Using lPage As New FENRIZA.Court.CourtControls.Touch.LookPanelPage("Print Reports", "CourtForms", True, CType(lCase.CourtType, cCourtType).CourtTypeQueries)
            ' The lookup codes of all the page's buttons are collected and sorted, so the
            ' assertion doesn't depend on the order the buttons are laid out in.
            Assert.Equal({"CaseEvents", "NoticeToAppear"}, CaseDocumentsTests.Every(lPage).OfType(Of FENRIZA.Court.CourtControls.Touch.LookupButton).Select(Function(b) b.Lookup.Code).OrderBy(Function(c) c))
        End Using
    End Sub

    ''' <summary>Create/View Record on a new appeal: each docket with documents is an index header of the record, shown with its date and text.</summary>
    <Fact>
    Public Sub ANewRecordShowsEachDocketsDateAndText()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' A docket is saved with a date and text, so the new record has something to show in its
        ' date and text columns.
        Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = New Date(2026, 3, 4), .DocketText = "MOTION FILED"}
        lDocket.Save()
        ' The document row links to the docket through SourceTableName and SourceTableID. This
        ' makes the docket one "with documents", which the record turns into a header.
        ExportsTests.Scalar("INSERT INTO tblDocument (SourceTableName, SourceTableID, DocumentExtension, DocumentSequence, PageSequence, CreateDate) VALUES ('tblCaseDocket', @ID, '.png', 1, 1, GETDATE())", "@ID", lDocket.CaseDocketID)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = Tab(Of ucAppeal)(lCase, "ucAppeal", lHost)
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            ' Record builds the record for the new appeal from the case's dockets.
            lTab.utmAppeal.Tools("Record").PerformClick()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lTab.Controls.Find("ucAppealRecord", True).OfType(Of ucAppealRecord).Single.fgEntry
            ' Row 1 is the docket's header entry, with its date in column 4 (as a short date
            ' string) and its text in column 5.
            Assert.Equal({New Date(2026, 3, 4).ToShortDateString, "MOTION FILED"}, {CStr(lGrid(1, 4)), CStr(lGrid(1, 5))})
        End Using
    End Sub

    ''' <summary>The General tab of a case of court type CT shows its process actions (warrants), where Add opens the warrant screen.</summary>
    <Fact>
    Public Sub TheGeneralTabShowsTheCasesProcessActions()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.utcCase.Tabs("General").Selected = True
        ' Single fails on zero or on more than one process action grid anywhere on the screen.
        Assert.Single(CaseDocumentsTests.Every(lForm).OfType(Of ucProcessActionGrid))
    End Sub

End Class

''' <summary>The Bond Management and Fees tabs.</summary>
<Collection("Court")>
Public Class BondsAndFeesTabsTests

    ''' <summary>A bond started on the case, posted and forfeited lists both actions, with the clerk, in its history.</summary>
    <Fact>
    Public Sub ABondsPostAndForfeitAreInItsHistory()
        ' The bond is started, given 300, posted and forfeited in order, all through tool click
        ' handlers on one tab.
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CaseTabsTests.Tab(Of ucBondManagement)(CaseTabsTests.NewCase(), "ucBondManagement", lHost)
            CaseTabsTests.ToolClick(lTab, lTab.btnStartNewBond)
            Dim lBond As ucCaseBond = CType(GetType(ucBondManagement).GetProperty("_ucCaseBond", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lTab), ucCaseBond)
            lBond.txtBondAmount.Text = "300"
            ' The amount is written before Post, so Post works on a bond of 300.
            lBond.txtBondAmount.DataBindings(0).WriteValue()
            CaseTabsTests.ToolClick(lTab, lTab.btnPost)
            CaseTabsTests.ToolClick(lTab, lTab.btnForfeit)
            ' The history form is built on the same CaseBond object the tab holds, so it lists
            ' what Post and Forfeit recorded on it.
            Using lHistory As New frmBondHistory(lBond.CaseBond)
                Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lHistory.ucBondHistory.fg
                ' Rows 1 and 2 are Post then Forfeit, in the order done. Column 0 holds the action
                ' and column 2 the user login, "admin".
                Assert.Equal({"Post", "admin", "Forfeit", "admin"}, {CStr(lGrid(1, 0)), CStr(lGrid(1, 2)), CStr(lGrid(2, 0)), CStr(lGrid(2, 2))})
            End Using
        End Using
    End Sub

    ''' <summary>The bond's charge search: a double-click on the first charge, just below the header, returns that charge.</summary>
    <Fact>
    Public Sub ADoubleClickOnTheFirstChargeOfTheChargeSearchReturnsIt()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        lCase.Save()
        ' In Single selection mode, one double-click should choose a charge and close with OK.
        Using lForm As New frmSearchCaseCharges(lCase) With {.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single}
            lForm.Show()
            ' Row 1 is the first charge, just under the header row.
            lForm.fgCharges.Row = 1
            ' The double-click handler is called directly with a left double-click at point (0,
            ' 0). The charge returned is the one on the current row set above.
            GetType(frmSearchCaseCharges).GetMethod("fgCharges_MouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.fgCharges, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            ' Assert.Single also returns the one charge selected, which is compared by its ID.
            Assert.Equal(lCharge.CaseChargeID, Assert.Single(lForm.SelectedCharges).CaseChargeID)
        End Using
    End Sub

    ''' <summary>Undo Release Amount Paid, like the other undo actions, asks for a supervisor override first.</summary>
    <Fact>
    Public Sub UndoReleasePaidAmountAsksForAnOverride()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CaseTabsTests.Tab(Of ucBondManagement)(CaseTabsTests.NewCase(), "ucBondManagement", lHost)
            CaseTabsTests.ToolClick(lTab, lTab.btnStartNewBond)
            Dim lAsked As Boolean = False
            ' MessagesOf answers any message box that the undo click raises. Inside it, OnDialog
            ' watches for the override form.
            CourtFixture.MessagesOf(Sub() CaseTabsTests.OnDialog(Of frmOverride)(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnUndoReleasePaidAmount),
                                                                                 Sub(f)
                                                                                     ' The flag is set only if the override form became
                                                                                     ' visible. Closing it cancels the override, so no
                                                                                     ' undo is carried out.
                                                                                     lAsked = True
                                                                                     f.Close()
                                                                                 End Sub))
            Assert.True(lAsked)
        End Using
    End Sub

    ''' <summary>Add Statute Fees lists the case's charges and, for the one chosen, its statute's fees; a fee ticked is added on the charge.</summary>
    <Fact>
    Public Sub AStatuteFeeTickedIsAddedOnItsCharge()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.ChargeCount = 1
        ' The charge's statute is the one coded THEFT, looked up by SQL. CInt fails if no such
        ' statute exists.
        lCharge.InitialStatuteID = CInt(ExportsTests.Scalar("SELECT StatuteID FROM tblStatute WHERE UserDefinedCode = @Code", "@Code", "THEFT"))
        lCase.Save()
        Dim lListed As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            CaseTabsTests.OnDialog(Of frmAddStatuteFees)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.mnuAddFees.DropDownItems("AddStatuteFees")),
                                                        Sub(f)
                                                            ' Selecting row 1, column 0 of the charges grid
                                                            ' picks the first charge. This fills the fee grid
                                                            ' with that charge's statute fees.
                                                            f.fgCharges.Select(1, 0)
                                                            ' Every listed fee code is collected from row 1 on
                                                            ' before any fee is ticked.
                                                            For r As Integer = 1 To f.fg.Rows.Count - 1
                                                                lListed.Add(CStr(f.fg(r, "Code")))
                                                            Next
                                                            ' The Add box of the first fee row is ticked, then
                                                            ' the form's AfterEdit handler is called, since a
                                                            ' set cell raises no event.
                                                            f.fg(1, "Add") = True
                                                            GetType(frmAddStatuteFees).GetMethod("fg_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.fg, New C1.Win.C1FlexGrid.RowColEventArgs(1, 0)})
                                                            f.btnOK.PerformClick()
                                                        End Sub)
        End Using
        ' OrderByDescending gives FINE before COST, whatever order the dialog listed them in.
        Assert.Equal({"FINE", "COST"}, lListed.OrderByDescending(Function(c) c))
        ' Single fails unless exactly one fee was added. That fee carries the charge's ID.
        Assert.Equal(lCharge.CaseChargeID, lCase.CaseFees.Single.CaseChargeID)
    End Sub

    ''' <summary>The case toolbar's Next Case and Previous Case move to the case of the next and previous number of the year and court type.</summary>
    <Fact>
    Public Sub NextAndPreviousCaseMoveByCaseNumber()
        ' The two cases are made one after the other, so the second gets the next sequence number
        ' in the same year and court type.
        Dim lFirst As cCase = CaseSearchTests.NewCase()
        Dim lSecond As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lFirst.CaseID)
        Dim lShown As New List(Of String)
        ' At either end the toolbar says "End of Case set", answered here so the test goes on.
        For Each lItem As ToolStripItem In {lForm.btnNextCase, lForm.btnPreviousCase}
            lShown.AddRange(CourtFixture.MessagesOf(Sub() CaseTabsTests.ToolClick(lForm, lItem, "ToolStrip_ItemClicked")))
            ' After each click, the form's CaseObject is the case now shown, and its number is
            ' recorded.
            lShown.Add(lForm.CaseObject.CaseNumber)
        Next
        lForm.Close()
        ' The expected list holds only the two numbers, so neither click may show a message.
        Assert.Equal({lSecond.CaseNumber, lFirst.CaseNumber}, lShown)
    End Sub

    ''' <summary>A bond started in the session, posted and released lists the case's fee that it paid in its disbursement grid at once, and the open case owes that fee no more.</summary>
    <Fact>
    Public Sub AReleasedBondsPaidFeeIsListedAtOnce()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The fee is saved straight onto the case as assessed, with 100 total and 100 outstanding,
        ' for the released bond to pay. `Call New ...` calls Save on the new object without
        ' keeping a variable.
        Call New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID, .FeeID = 1, .Assessed = True, .TotalFee = 100, .AmountOutstanding = 100}.Save()
        Dim lListed As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CaseTabsTests.Tab(Of ucBondManagement)(lCase, "ucBondManagement", lHost)
            CaseTabsTests.ToolClick(lTab, lTab.btnStartNewBond)
            Dim lBond As ucCaseBond = CType(GetType(ucBondManagement).GetProperty("_ucCaseBond", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lTab), ucCaseBond)
            lBond.txtBondAmount.Text = "300"
            lBond.txtBondAmount.DataBindings(0).WriteValue()
            CaseTabsTests.ToolClick(lTab, lTab.btnPost)
            ' MessagesOf answers No to any question Release asks. OnDialog then presses OK on the
            ' Release Bond form that follows.
            CaseTabsTests.OnDialog(Of frmReleaseBond)(Sub() CourtFixture.MessagesOf(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnRelease), DialogResult.No), Sub(f) f.btnOK.PerformClick())
            ' Each transaction row is recorded as its disburse type and its amount with two
            ' decimals, e.g. "Paid Fee 100.00".
            For r As Integer = 1 To lBond.fgTransactions.Rows.Count - 1
                lListed.Add(CStr(lBond.fgTransactions(r, "DisburseType")) & " " & CDec(lBond.fgTransactions(r, "DisburseAmount")).ToString("0.00"))
            Next
            ' the fee paid is owed no more when another bond is released
            Assert.Empty(lBond.CaseBond.GetFeesToPay())
        End Using
        ' The test needs only some row reading "Paid Fee 100.00". Other transactions of the
        ' release may be listed beside it.
        Assert.Contains("Paid Fee 100.00", lListed)
    End Sub

    ''' <summary>A bond started on the case and posted shows its whole amount available at once, and so does it read again.</summary>
    <Fact>
    Public Sub APostedBondShowsItsAmountAvailable()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucBondManagement = CaseTabsTests.Tab(Of ucBondManagement)(CaseTabsTests.NewCase(), "ucBondManagement", lHost)
            CaseTabsTests.ToolClick(lTab, lTab.btnStartNewBond)
            Dim lBond As ucCaseBond = CType(GetType(ucBondManagement).GetProperty("_ucCaseBond", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lTab), ucCaseBond)
            lBond.txtBondAmount.Text = "300"
            lBond.txtBondAmount.DataBindings(0).WriteValue()
            ' Post is the last step before the checks. Nothing else changes the available amount.
            CaseTabsTests.ToolClick(lTab, lTab.btnPost)
            ' The bond is reloaded by its ID so that the stored available amount can be compared
            ' with the label.
            Dim lStored As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
            lStored.Load(lBond.CaseBond.CaseBondID)
            ' Both must read "300.00": the whole amount posted, with nothing yet used.
            Assert.Equal({"300.00", "300.00"}, {lBond.lblBondAmountAvailable.Text, lStored.BondAmountAvailable.ToString("0.00")})
        End Using
    End Sub

End Class

''' <summary>The case tabs, and the party merge.</summary>
<Collection("Court")>
Public Class PartyMergeChargeAndWarrantTests

    ''' <summary>A party merged in the merge window hands its names to the party kept as aliases and is no longer active, so the party search drops it.</summary>
    <Fact>
    Public Sub AMergedPartysNamesGoToThePartyKeptAsAliasesAndItIsNoLongerActive()
        ' Two defendant parties are made, each with one name and saved. KEEP is the one kept, and
        ' MERGE is merged into it.
        Dim lParties = {"KEEP", "MERGE"}.Select(Function(n)
                                                    Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
                                                    lParty.PartyNames.Add().LastOrBusinessName = n
                                                    lParty.Save()
                                                    Return lParty
                                                End Function).ToList
        ' The merge window is opened on the kept party.
        Using lForm As New frmMergeParty(lParties(0))
            ' AddFromParty takes the merged party's ID, and its second argument is False.
            lForm.AddFromParty(lParties(1).PartyID, False)
            ' DoMerge is called directly instead of through a button.
            lForm.DoMerge()
        End Using
        Dim lKept As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        ' Both parties are reloaded, so the checks read what the merge stored.
        lKept.Load(lParties(0).PartyID)
        Dim lMerged As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lMerged.Load(lParties(1).PartyID)
        ' The names are sorted before comparing, so the order the merge added them doesn't matter.
        Assert.Equal({"KEEP", "MERGE"}, lKept.PartyNames.Select(Function(n) n.LastOrBusinessName).OrderBy(Function(n) n))
        ' The kept party's display name is still its own name, not the merged one.
        Assert.Equal("KEEP", lKept.DisplayName)
        Assert.False(lMerged.Active)
    End Sub

    ''' <summary>A charge's statute cleared on the Charges tab is refused as required (its field default), with the charge's own message.</summary>
    <Fact>
    Public Sub AChargesStatuteClearedOnTheChargesTabIsRefusedAsRequired()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        With lCase.CaseCharges.CreateNew()
            .ChargeCount = 1
            ' The statute set is the one coded THEFT, so the charge starts with a valid statute.
            .InitialStatuteID = CInt(ExportsTests.Scalar("SELECT StatuteID FROM tblStatute WHERE UserDefinedCode = @Code", "@Code", "THEFT"))
        End With
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCharges").Selected = True
        Application.DoEvents()
        ' Setting the statute ID to 0 on the loaded charge is itself enough to show the message.
        ' MessagesOf records it without a save or a click.
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() lForm.CaseObject.CaseCharges.Items(0).InitialStatuteID = 0)
        Assert.Equal({"Charge Validation Error: Statute is required."}, lShown)
    End Sub

    ''' <summary>The warrant screen's Status box lists the warrant statuses (lookup group ExecuteStatus); the one picked is stored with the warrant.</summary>
    <Fact>
    Public Sub AWarrantsStatusIsPickedFromItsListAndStored()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Dim lListed As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As New ucProcessActionGrid(lCase.CaseProcessActions) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lGrid)
            lHost.Show()
            ' As in the warrant type test, Add goes through the grid's "toolClick" handler and
            ' opens the warrant form modally.
            CaseTabsTests.OnDialog(Of frmAddEditWarrant)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.Add, "toolClick"),
                                                         Sub(f)
                                                             Dim lAction As ucCaseProcessAction = CType(f.ucCaseProcessAction, ucCaseProcessAction)
                                                             ' The control binds its fields on its own timer.
                                                             For i As Integer = 1 To 100
                                                                 If lAction.luExecuteStatusCode.DataBindings.Count > 0 Then Exit For
                                                                 Threading.Thread.Sleep(20)
                                                                 Application.DoEvents()
                                                             Next
                                                             ' The type is set to the WAR type and written, so
                                                             ' that OK passes the type check, which would refuse
                                                             ' the warrant otherwise.
                                                             lAction.ttbProcessActionTypeID.Value = CourtGlobal.Globals.ProcessActionTypes.Cast(Of cProcessActionType).Single(Function(t) t.ProcessActionTypeCode = "WAR").ProcessActionTypeID
                                                             lAction.ttbProcessActionTypeID.DataBindings(0).WriteValue()
                                                             ' The blank item's empty code is left out, so only
                                                             ' real statuses are listed.
                                                             lListed.AddRange(lAction.luExecuteStatusCode.Items.Cast(Of cLookup).Select(Function(l) l.Code).Where(Function(c) c <> ""))
                                                             lAction.luExecuteStatusCode.SelectedValue = "SERVED"
                                                             ' WriteValue stores SERVED in the process action
                                                             ' before OK reads it.
                                                             lAction.luExecuteStatusCode.DataBindings(0).WriteValue()
                                                             f.btnOk.PerformClick()
                                                         End Sub)
        End Using
        ' The listed codes are sorted before comparing, whatever order the box shows them in.
        Assert.Equal({"ISSUED", "RECALLED", "SERVED"}, lListed.OrderBy(Function(c) c))
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        Assert.Equal("SERVED", lStored.CaseProcessActions.Single.ExecuteStatusCode)
    End Sub

    ''' <summary>A warrant number cleared in the Active Process grid is stored blank.</summary>
    <Fact>
    Public Sub AWarrantNumberClearedInTheActiveProcessGridIsStoredBlank()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The warrant is created and saved directly on the case's collection with a number, so
        ' there is a stored number to clear.
        Dim lAction As cCaseProcessAction = lCase.CaseProcessActions.CreateNew
        lAction.ProcessActionTypeID = CourtGlobal.Globals.ProcessActionTypes.Cast(Of cProcessActionType).Single(Function(t) t.ProcessActionTypeCode = "WAR").ProcessActionTypeID
        lAction.WarrantNumber = "W-1"
        lAction.Save()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As New ucProcessActionGrid(lCase.CaseProcessActions) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lGrid)
            lHost.Show()
            ' The column index is found by name, so a change in column order would not break the
            ' test.
            Dim lCol As Integer = lGrid.fgProcessAction.Cols("WarrantNumber").Index
            ' Setting the cell to Nothing is what a cleared cell holds. The AfterEdit handler
            ' named "fg_AfterEdit" is then called, as a user edit would call it.
            lGrid.fgProcessAction(1, lCol) = Nothing
            GetType(ucProcessActionGrid).GetMethod("fg_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {lGrid.fgProcessAction, New C1.Win.C1FlexGrid.RowColEventArgs(1, lCol)})
        End Using
        ' ISNULL maps a NULL column to '', so both a NULL and an empty WarrantNumber pass as
        ' stored blank.
        Assert.Equal("", CStr(ExportsTests.Scalar("SELECT ISNULL(WarrantNumber, '') FROM tblCaseProcessAction WHERE CaseID = @Code", "@Code", lCase.CaseID)))
    End Sub

End Class

''' <summary>The case screen's other tabs and dialogs.</summary>
<Collection("Court")>
Public Class CaseScreenTabsAndDialogsTests

    ''' <summary>
    ''' This is a depth-first search. Each child is checked before its own children, so the first
    ''' match in control order is returned. The result is Nothing if no control of type T is inside.
    ''' </summary>
    Private Shared Function Inside(Of T As Control)(ByVal pControl As Control) As T
        For Each lChild As Control In pControl.Controls
            If TypeOf lChild Is T Then Return CType(lChild, T)
            Dim lFound As T = Inside(Of T)(lChild)
            If lFound IsNot Nothing Then Return lFound
        Next
        Return Nothing
    End Function

    ''' <summary>The Evidences tab opens with its columns; an exhibit added gets a new evidence record (its images are an empty list) of a type picked from the list.</summary>
    <Fact>
    Public Sub AnExhibitAddedOnTheEvidencesTabGetsAnEvidenceRecordOfItsType()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucCaseEvidences = CaseTabsTests.Tab(Of ucCaseEvidences)(lCase, "ucCaseEvidences", lHost)
            ' The grid's EvidenceType column is captioned "Type".
            Assert.Equal("Type", lTab.fg.Cols("EvidenceType").Caption)
            ' The evidences tab's click handler is named "utmCaseEvidence_ToolClick".
            CaseTabsTests.ToolClick(lTab, lTab.btnAddExhibit, "utmCaseEvidence_ToolClick")
            ' The exhibit's detail control appears inside the tab after Add Exhibit.
            Dim lDetail As ucCaseEvidence = Inside(Of ucCaseEvidence)(lTab)
            ' New creates the evidence record for the exhibit. DoEvents lets the detail control
            ' take it in before the type is set.
            lDetail.utmEvidence.Tools("New").PerformClick()
            Application.DoEvents()
            ' The type is picked by the ID of code WEAPON from the cached evidence types.
            lDetail.cboEvidenceTypeID.SelectedValue = CourtGlobal.Globals.EvidenceTypes.GetByCode("WEAPON").ID
            ' The next exhibit added stores the one before.
            CaseTabsTests.ToolClick(lTab, lTab.btnAddExhibit, "utmCaseEvidence_ToolClick")
        End Using
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' Exhibits are ordered by ID. The first one has the WEAPON evidence, and the second, added
        ' last, has none, so it maps to "".
        Assert.Equal({"WEAPON", ""}, lStored.CaseEvidences.Cast(Of cCaseEvidence).OrderBy(Function(e) e.CaseEvidenceID).Select(Function(e) If(e.Evidence Is Nothing, "", e.Evidence.EvidenceType_Code)))
    End Sub

    ''' <summary>A user whose role may not add evidence adds an exhibit once a supervisor's override is given with its reason.</summary>
    <Fact>
    Public Sub AnExhibitIsAddedWithoutTheRightOnceASupervisorOverridesIt()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The right object is held by the current user for the whole session. Its permission is
        ' changed here and restored below.
        Dim lRight As FENRIZALib.FENRIZARight = CourtGlobal.CurrentUser.Rights("Evidence")
        Dim lPermission = lRight.RightPermission
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucCaseEvidences = CaseTabsTests.Tab(Of ucCaseEvidences)(lCase, "ucCaseEvidences", lHost)
            ' Update still isn't enough to add evidence, so adding the exhibit needs an override.
            lRight.RightPermission = FENRIZALib.FENRIZARight.PermissionEnum.Update
            Try
                ' WithDialog fills in the override's reason and presses OK. It then runs the Add
                ' Exhibit click that opens the dialog.
                AdminTesting.WithDialog(Of frmOverrideRights)(Sub(d)
                                                                  d.txtOverrideReason.Text = "Clerk's exhibit"
                                                                  d.btnOK.PerformClick()
                                                              End Sub, Sub() CaseTabsTests.ToolClick(lTab, lTab.btnAddExhibit, "utmCaseEvidence_ToolClick"))
            Finally
                ' The permission is restored in Finally, so later tests keep the right even if
                ' this one fails.
                lRight.RightPermission = lPermission
            End Try
            ' One data row means the exhibit was added once the override was given.
            Assert.Equal(1, lTab.fg.Rows.Count - lTab.fg.Rows.Fixed)
        End Using
        ' The stored override is found by its type, 'Add Evidence', and by the case ID as its
        ' source. Its reason is the text typed.
        Assert.Equal("Clerk's exhibit", CStr(Scalar("SELECT OverrideReason FROM tblOverride WHERE OverrideType = 'Add Evidence' AND SourceTableID = " & lCase.CaseID)))
    End Sub

    ''' <summary>A task added on the Tasks tab takes its type from the task types, which its grid shows under Type.</summary>
    <Fact>
    Public Sub ATaskAddedOnTheTasksTabTakesItsTypeFromTheList()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucCaseTasks = CaseTabsTests.Tab(Of ucCaseTasks)(lCase, "ucCaseTasks", lHost)
            ' Add puts a task row on the grid and shows its detail control inside the tab.
            CaseTabsTests.ToolClick(lTab, lTab.btnAdd)
            Dim lTask As ucCaseTask = Inside(Of ucCaseTask)(lTab)
            lTask.cboTaskType.SelectedValue = CourtGlobal.Globals.TaskTypes.Cast(Of cTaskType).Single(Function(t) t.TaskTypeCode = "CALL").TaskTypeID
            ' Setting SelectedValue by code raises no change event the control listens to.
            ' FieldChanged is therefore called with the type box as sender, as a user's pick would
            ' call it.
            GetType(ucCaseTask).GetMethod("FieldChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTask, {lTask.cboTaskType, EventArgs.Empty})
            ' The header reads "Type", and row 1 shows the description of code CALL, not its ID.
            Assert.Equal({"Type", "Call party"}, {lTab.fg(0, "TaskTypeID"), lTab.fg(1, "TaskTypeID")})
            ' No save is called in this test. The task read back below is stored by the time this
            ' second Add returns, so the stored row carries CALL.
            CaseTabsTests.ToolClick(lTab, lTab.btnAdd)
        End Using
        Assert.Equal("CALL", ExportsTests.Scalar("SELECT t.TaskTypeCode FROM tblCaseTask c JOIN tblTaskType t ON t.TaskTypeID = c.TaskTypeID WHERE c.CaseID = @Code", "@Code", lCase.CaseID))
    End Sub

    ''' <summary>Add Case Alert lists the alert types (lookup group CaseAlertTypes); the one picked is stored as an active alert of the case.</summary>
    <Fact>
    Public Sub AnAlertAddedOnTheCaseScreenIsOfATypeFromItsList()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        Dim lListed As New List(Of String)
        ' Add Case Alert goes through the form's "ToolStrip_ItemClicked" handler and opens the
        ' dialog modally.
        CaseTabsTests.OnDialog(Of frmAddCaseAlert)(Sub() CaseTabsTests.ToolClick(lForm, lForm.btnAddCaseAlert, "ToolStrip_ItemClicked"),
                                                   Sub(f)
                                                       ' The blank item's empty code is left out of the
                                                       ' listed types.
                                                       lListed.AddRange(f.luCaseAlertType.Items.Cast(Of cLookup).Select(Function(l) l.Code).Where(Function(c) c <> ""))
                                                       f.luCaseAlertType.SelectedValue = "SAFETY"
                                                       f.btnOk.PerformClick()
                                                   End Sub)
        ' The listed types are sorted before comparing, so display order doesn't matter.
        Assert.Equal({"FTA", "SAFETY"}, lListed.OrderBy(Function(c) c))
        ' The alert is read from the database by case, among active alerts only.
        Assert.Equal("SAFETY", ExportsTests.Scalar("SELECT CaseAlertType FROM tblCaseAlert WHERE Active = 1 AND CaseID = @Code", "@Code", lForm.CaseID))
        ' The case's alert list shows it under Alert Type.
        Using lHost As New Form
            ' The alert list is built on the form's CaseObject, which holds the new alert.
            Dim lList As New ucCaseAlerts(lForm.CaseObject) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lList)
            lHost.Show()
            ' Column 0 is the type column: the header is in row 0, and the first alert's
            ' description is in row 1.
            Assert.Equal({"Alert Type", "Officer safety"}, {CStr(lList.fgAlerts(0, 0)), CStr(lList.fgAlerts(1, 0))})
        End Using
    End Sub

    ''' <summary>A click on the close cell of an open alert stores it closed: deactivated and no longer active.</summary>
    <Fact>
    Public Sub AnAlertClosedFromItsCloseCellIsStoredInactive()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' An active SAFETY alert is inserted by SQL, so the list has one open alert to close.
        ExportsTests.Scalar("INSERT INTO tblCaseAlert (Active, CaseAlertType, ActivationDate, CaseID) VALUES (1, 'SAFETY', GETDATE(), @Code)", "@Code", lCase.CaseID)
        Using lHost As New Form
            Dim lList As New ucCaseAlerts(lCase) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lList)
            lHost.Show()
            ' Column 3 of row 1 is the alert's close cell.
            lList.fgAlerts.Select(1, 3)
            ' The click handler reads the selected cell, so it is called directly with a single
            ' left click and the point doesn't matter.
            GetType(ucCaseAlerts).GetMethod("fgAlerts_MouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lList, {lList.fgAlerts, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        End Using
        ' No alert may be left active while carrying a deactivation date.
        Assert.Equal(0, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseAlert WHERE Active = 1 AND DeactivationDate IS NOT NULL AND CaseID = @Code", "@Code", lCase.CaseID)))
        ' Exactly one alert is stored with both Active 0 and a deactivation date.
        Assert.Equal(1, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseAlert WHERE Active = 0 AND DeactivationDate IS NOT NULL AND CaseID = @Code", "@Code", lCase.CaseID)))
    End Sub

    ''' <summary>Each petition added on the Petitions tab is the one shown for editing, so each keeps the type picked for it (lookup group PetitionType).</summary>
    <Fact>
    Public Sub EachPetitionAddedKeepsTheTypePickedForIt()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucPetitions = CaseTabsTests.Tab(Of ucPetitions)(lCase, "ucPetitions", lHost)
            ' Two petitions are added in turn. Each gets its type right after Add, while it is the
            ' one shown for editing.
            For Each lType As String In {"INJ", "MOD"}
                lTab.btnAdd.PerformClick()
                lTab.cboPetitionType.SelectedValue = lType
                ' DetailChanged is called with the type box as sender, because setting
                ' SelectedValue by code raises no event the tab handles.
                GetType(ucPetitions).GetMethod("DetailChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTab, {lTab.cboPetitionType, EventArgs.Empty})
            Next
        End Using
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' The stored types are sorted before comparing.
        Assert.Equal({"INJ", "MOD"}, lStored.CasePetitions.Cast(Of cCasePetition).Select(Function(p) p.PetitionType).OrderBy(Function(t) t))
    End Sub

    ''' <summary>Manage Liens' judgments control: Add Judgment lists the fees with a Select box and the interest types (its lien type by default); a judgment on the ticked fee is stored and lists that fee, and none ticked is refused.</summary>
    <Fact>
    Public Sub ALienJudgmentIsAddedOnTheTickedFeeAtItsInterestType()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The fee gets its disbursements and is assessed before the case is saved, so the lien can
        ' be put on a stored, assessed fee.
        With lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("FINE").FeeID)
            .CreateDisbursements(Nothing)
            .Assessed = True
        End With
        lCase.Save()
        Dim lShown As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            ' The judgments control that Manage Liens (frmLienJudgement) shows.
            Dim lLiens As New ucCaseLien(lCase, CourtGlobal.Globals) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lLiens)
            lHost.Show()
            CaseTabsTests.OnDialog(Of frmAddLien)(Sub() CaseTabsTests.ToolClick(lLiens, lLiens.btnAdd),
                                                  Sub(f)
                                                      ' The first OK is pressed with no fee ticked. Its
                                                      ' message is kept, and the dialog stays open.
                                                      lShown = CourtFixture.MessagesOf(Sub() f.btnOK.PerformClick())
                                                      ' Column 0 of the first data row is the fee's Select
                                                      ' box.
                                                      f.fg(f.fg.Rows.Fixed, 0) = True
                                                      ' The second OK's messages are added to the list.
                                                      ' The single message expected below means this OK
                                                      ' showed none.
                                                      lShown.AddRange(CourtFixture.MessagesOf(Sub() f.btnOK.PerformClick()))
                                                  End Sub)
            ' Row 0 is the lien grid's header, and its column 1 reads "Lien Amount".
            Assert.Equal("Lien Amount", CStr(lLiens.fg(0, 1)))
            ' The new lien lists its fee, found by its CaseFeeID.
            Assert.Contains(lCase.CaseFees.Items(0).ToString, Enumerable.Range(lLiens.fgFee.Rows.Fixed, lLiens.fgFee.Rows.Count - lLiens.fgFee.Rows.Fixed).Select(Function(r) CStr(lLiens.fgFee(r, 1))))
        End Using
        Assert.Equal({"Invalid Data: Please correct the following problems." & ChrW(10) & "Please choose at least one fee." & Environment.NewLine}, lShown)
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        ' The lien's interest type, found by its stored ID, is the default "Lien interest".
        Assert.Equal("Lien interest", CourtGlobal.Globals.InterestTypes.GetByID(lStored.CaseLiens.Cast(Of cCaseLien).Single.InterestTypeID).Description)
    End Sub

    ''' <summary>A case closed from the General tab's status box is stored CLOS (so Manage Reopens opens), and reopened from it with a reason it is REOP with a reopen record.</summary>
    <Fact>
    Public Sub ACaseClosedAndReopenedFromItsStatusBoxKeepsThatStatus()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("General").Selected = True
        ' DoEvents lets the General tab build its header, which holds the status box.
        Application.DoEvents()
        ' The header is searched for within the General tab's page only.
        Dim lHeader As ucCaseGeneralHeader = Inside(Of ucCaseGeneralHeader)(lForm.utcCase.Tabs("General").TabPage)
        ' Choosing CLOS asks for confirmation, and MessagesOf answers Yes.
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() lHeader.luCaseStatus.SelectedValue = "CLOS", DialogResult.Yes)
        Assert.Equal({"Confirm Case Close (" & lForm.CaseObject.ToString & "): Are you sure you wish to close this case?"}, lShown)
        ' The status is read by SQL, so it must have been stored when the box changed. The test
        ' calls no save.
        Assert.Equal("CLOS", ExportsTests.Scalar("SELECT CaseStatus FROM tblCase WHERE CaseID = @Code", "@Code", lCase.CaseID))
        ' The reopen reason is set on the header's case first, so choosing REOP has a reason to
        ' store.
        lHeader.CaseObject.ReOpenReason = "NEWEV"
        lHeader.luCaseStatus.SelectedValue = "REOP"
        Assert.Equal("REOP", ExportsTests.Scalar("SELECT CaseStatus FROM tblCase WHERE CaseID = @Code", "@Code", lCase.CaseID))
        ' Reopening stores one reopen record for the case.
        Assert.Equal(1, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseReopen WHERE CaseID = @Code", "@Code", lCase.CaseID)))
    End Sub

    ''' <summary>Add Reopen with Rearrest ticked and no rearrest reason asks for the reason and stores no reopen.</summary>
    <Fact>
    Public Sub AReopenWithARearrestButNoReasonAsksForItAndStoresNothing()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lShown As List(Of String)
        Using lReopen As New frmAddReopen(lCase)
            lReopen.Show()
            ' A reopen reason is chosen, so the only missing field is the rearrest reason.
            lReopen.luReopenReason.SelectedValue = "NEWEV"
            lReopen.chkRearrest.Checked = True
            ' The OK's message is kept. The form is then disposed by its Using block without a
            ' save.
            lShown = CourtFixture.MessagesOf(Sub() lReopen.btnOK.PerformClick())
        End Using
        Assert.Equal({"Cannot Create Reopen: Please select a rearrest reason." & Environment.NewLine}, lShown)
        ' No reopen row is stored for the case.
        Assert.Equal(0, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseReopen WHERE CaseID = @Code", "@Code", lCase.CaseID)))
    End Sub

    ''' <summary>The judge history dialog lists each assignment with the judge's name in its Judge column, not in the row header.</summary>
    <Fact>
    Public Sub TheJudgeHistoryListsEachJudgeInItsJudgeColumn()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The history row is saved with a judge display name and today's date.
        Dim lHistory As New cCaseJudgeAssignmentHistory(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID, .JudgeDisplayName = "Judge One", .AssignedDate = Today}
        lHistory.Save()
        Using lDialog As New frmCaseJudgeHistoryDialog(lCase)
            lDialog.Show()
            ' Column 0 is a data column: its header reads "Judge", and row 1 holds the name.
            Assert.Equal({"Judge", "Judge One"}, {CStr(lDialog.ucHistory.fg(0, 0)), CStr(lDialog.ucHistory.fg(1, 0))})
            ' With no fixed columns, the grid has no row header column to put the name in.
            Assert.Equal(0, lDialog.ucHistory.fg.Cols.Fixed)
        End Using
    End Sub

End Class
''' <summary>
''' Codefendants, additional fields, compliances, citation views and case searches of new cases.
''' </summary>
<Collection("Court")>
Public Class CodefendantsFieldsAndSearchTests

    ''' <summary>
    ''' This works like Inside in the class above. TryCast returns the child itself if it is a T;
    ''' otherwise the child's own children are searched. The first match in control order wins, and
    ''' the result is Nothing if none is found.
    ''' </summary>
    Private Shared Function Inside(Of T As Control)(ByVal pControl As Control) As T
        For Each lChild As Control In pControl.Controls
            Dim lFound As T = If(TryCast(lChild, T), Inside(Of T)(lChild))
            If lFound IsNot Nothing Then Return lFound
        Next
        Return Nothing
    End Function

    ''' <summary>Court type CT allows codefendants: Add Codefendants is on, and its dialog lists the case's codefendant case.</summary>
    <Fact>
    Public Sub AddCodefendantsListsTheCasesCodefendantCase()
        Dim lBase As cCase = CaseSearchTests.NewCase()
        Dim lCodefendant As cCase = CaseSearchTests.NewCase()
        ' This relates the second case to the first as a codefendant case.
        lCodefendant.CreateRelatedCaseRecordsForCodefendantCases(lBase.CaseID)
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lBase.CaseID)
        ' The button is enabled for this case's court type.
        Assert.True(lForm.btnAddCodefendants.Enabled)
        Dim lListed As New List(Of String)
        CaseTabsTests.OnDialog(Of frmAddCodefendant)(Sub() CaseTabsTests.ToolClick(lForm, lForm.btnAddCodefendants, "ToolStrip_ItemClicked"),
                                                     Sub(f)
                                                         ' Rows from 1 on are the dialog's existing cases,
                                                         ' with the case number in column 1.
                                                         lListed.AddRange(Enumerable.Range(1, f.TheCodefendants.fgExistingCases.Rows.Count - 1).Select(Function(r) CStr(f.TheCodefendants.fgExistingCases(r, 1))))
                                                         f.Close()
                                                     End Sub)
        ' The only case listed is the codefendant case.
        Assert.Equal({lCodefendant.CaseNumber}, lListed)
    End Sub

    ''' <summary>A case of CT shows View Additional Fields, whose dialog asks the questions of template CaseAdditionalFields.</summary>
    <Fact>
    Public Sub AdditionalFieldsAskTheTemplatesQuestions()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' View Additional Fields is visible for this court type.
        Assert.True(lForm.btnViewAdditionalFields.Visible)
        Using lDialog As New frmAdditionalFields(lForm.CaseObject)
            lDialog.Show()
            Dim lGrid As FENRIZA.Court.CourtControls.PTGQAGrid = Inside(Of ucCaseAdditionalFields)(lDialog).qaGrid
            ' Column 0 of each row from 1 holds the template's question text.
            Assert.Equal({"Claim Amount", "Remark"}, Enumerable.Range(1, lGrid.Rows.Count - 1).Select(Function(r) CStr(lGrid(r, 0))))
        End Using
    End Sub

    ''' <summary>A case of CT shows its Foreclosure tab, and its General tab lists compliances in the columns of their field defaults.</summary>
    <Fact>
    Public Sub ACaseShowsItsForeclosureTabAndCompliances()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' The tab is visible without being selected.
        Assert.True(lForm.utcCase.Tabs("ucForeclosure").Visible)
        lForm.utcCase.Tabs("General").Selected = True
        ' DoEvents lets the General tab build its compliances grid.
        Application.DoEvents()
        Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = Inside(Of ucCompliances)(lForm.utcCase.Tabs("General").TabPage).fgCompliances
        ' Captions are read from column 1 on.
        Assert.Equal({"Type", "Required By", "Complete", "Completed", "Action", "Comment"}, Enumerable.Range(1, lGrid.Cols.Count - 1).Select(Function(c) lGrid.Cols(c).Caption))
    End Sub

    ''' <summary>Cancel on Edit Compliance puts back the charge that the edit picked.</summary>
    <Fact>
    Public Sub CancelOnEditComplianceKeepsItsCharge()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The compliance starts with no charge. The charge is added afterwards, so the stored
        ' compliance keeps CaseChargeID 0.
        Dim lCompliance As cCaseCompliance = lCase.CaseCompliances.CreateNew()
        lCompliance.ComplianceType = "CS"
        lCase.CaseCharges.CreateNew().ChargeCount = 1
        lCase.Save()
        Using lDialog As New frmAddEditCompliance(lCompliance, lCase)
            lDialog.Show()
            ' DoEvents lets the dialog fill its charge list before a charge is picked.
            Application.DoEvents()
            ' The last item in the list is picked, which changes the compliance's charge while the
            ' dialog is open.
            lDialog.ucEdit.cboCharges.SelectedIndex = lDialog.ucEdit.cboCharges.Items.Count - 1
            ' Close is used instead of OK, as a cancel.
            lDialog.Close()
        End Using
        Dim lSaved As New cCaseCompliance(CourtGlobal.Database, CourtGlobal.Globals)
        lSaved.Load(lCompliance.CaseComplianceID)
        ' The compliance is reloaded and still has no charge, so the pick was not stored.
        Assert.Equal(0, lSaved.CaseChargeID)
    End Sub

    ''' <summary>Edit Template on a citation of template UTC lists the template's fields.</summary>
    <Fact>
    Public Sub EditTemplateListsTheUniformTrafficCitationsFields()
        ' The template is found by key UTC. The citation is left unsaved.
        Dim lCitation As New cCitation(CourtGlobal.Database, CourtGlobal.Globals) With {.TemplateID = CourtGlobal.Globals.Templates.GetByTemplateKey("UTC").TemplateID}
        Using lEdit As New FENRIZA.Court.CivilTraffic.frmEditTemplate(lCitation)
            lEdit.Show()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = CType(lEdit.Controls.Find("fgTemplate", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
            ' Rows from 0 are read, so the grid has no header row. Column 0 holds the field names
            ' in order.
            Assert.Equal({"Citation Number", "Check Digit", "Violation Date", "Location", "Tag Number", "Officer"}, Enumerable.Range(0, lGrid.Rows.Count).Select(Function(r) CStr(lGrid(r, 0))))
        End Using
    End Sub

    ''' <summary>Case Search by file date lists the cases filed that day (by query CaseNumberSearch).</summary>
    <Fact>
    Public Sub CaseSearchByFileDateListsTheCasesFiledThatDay()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            ' The case's open date, as a short date string, is the only search value set.
            lSearch.txtCaseOpenDate.Text = lCase.CaseOpenDate.ToShortDateString
            lSearch.btnSearch.PerformClick()
            ' The search runs in the background with its button disabled. The loop pumps messages
            ' until the button is enabled again, giving up after 20 seconds.
            Dim lUntil As Date = Date.Now.AddSeconds(20)
            Do Until lSearch.btnSearch.Enabled OrElse Date.Now > lUntil
                Application.DoEvents()
            Loop
            ' Other cases filed the same day may be listed too. The test needs only its own case
            ' among them.
            Assert.Contains(lCase.CaseID, lSearch.ug.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) CInt(r.Cells("CaseID").Value)))
        End Using
    End Sub

    ''' <summary>A lone case found by bond # opens at once in the workspace (its query lists ActiveProcess, which the result grid hides).</summary>
    <Fact>
    Public Sub ALoneCaseFoundByBondNumberOpensAtOnce()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The bond number includes the case ID, so only this case matches. The bond is added to
        ' the case's bonds and saved with the case.
        lCase.CaseBonds.Add(New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals) With {.BondNumber = "BO-" & lCase.CaseID, .BondAmount = 100})
        lCase.Save()
        Dim lOpened As New List(Of Integer)
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            ' The OpenCases event reports the IDs of cases opened from the search.
            AddHandler lSearch.OpenCases, Sub(s, e) lOpened.AddRange(e.CaseIDs)
            lSearch.Show()
            lSearch.txtBondNumber.Text = "BO-" & lCase.CaseID
            lSearch.btnSearch.PerformClick()
            Dim lUntil As Date = Date.Now.AddSeconds(20)
            Do Until lSearch.btnSearch.Enabled OrElse Date.Now > lUntil
                Application.DoEvents()
            Loop
        End Using
        ' Exactly this one case was opened, without the user picking it.
        Assert.Equal({lCase.CaseID}, lOpened)
    End Sub

    ''' <summary>Select Parties on a codefendant's new case copies the base case's ticked party (found by its CasePartyID).</summary>
    <Fact>
    Public Sub SelectPartiesCopiesTheBaseCasesPartyToTheCodefendantCase()
        Dim lBase As cCase = CaseSearchTests.NewCase()
        ' Global party 2 is made the base case's defendant, so Select Parties has a party to
        ' offer.
        lBase.CaseParties.CreateNew("DEF").Party = CourtGlobal.Globals.OpenGlobalParty(2)
        lBase.Save()
        ' The new case form is a codefendant's, with the base case's ID set.
        Using lForm As New frmNewCase(False) With {.CodefendentBaseCaseID = lBase.CaseID}
            ' Showing the form may raise messages, which MessagesOf answers so that loading
            ' carries on.
            CourtFixture.MessagesOf(Sub()
                                        lForm.Show()
                                        Application.DoEvents()
                                    End Sub)
            CaseTabsTests.OnDialog(Of frmGeneric)(Sub() lForm.btnSelectParties.PerformClick(),
                                                  Sub(f)
                                                      Dim lPick As ucGenericSelection = Inside(Of ucGenericSelection)(f)
                                                      ' The first data row's Select box is ticked.
                                                      lPick.fg(lPick.fg.Rows.Fixed, "Select") = True
                                                      f.btnOK.PerformClick()
                                                  End Sub)
            ' The form's parties include party 2 as a defendant, the same type it has in the base
            ' case.
            Assert.Contains(lForm.CaseParties.Cast(Of cCaseParty), Function(p) p.PartyID = 2 AndAlso p.CasePartyType = "DEF")
        End Using
    End Sub

    ''' <summary>A party type picked in Select Parties' list is the type of the party copied to the codefendant case.</summary>
    <Fact>
    Public Sub APartyTypePickedInSelectPartiesIsTheCopiedPartysType()
        Dim lBase As cCase = CaseSearchTests.NewCase()
        ' The setup is the same as the test above: party 2 as the base case's defendant.
        lBase.CaseParties.CreateNew("DEF").Party = CourtGlobal.Globals.OpenGlobalParty(2)
        lBase.Save()
        Dim lType As String = Nothing
        Dim lError As Exception = Nothing
        Using lForm As New frmNewCase(False) With {.CodefendentBaseCaseID = lBase.CaseID}
            CourtFixture.MessagesOf(Sub()
                                        lForm.Show()
                                        Application.DoEvents()
                                    End Sub)
            CaseTabsTests.OnDialog(Of frmGeneric)(Sub() lForm.btnSelectParties.PerformClick(),
                                                  Sub(f)
                                                      Dim lPick As ucGenericSelection = Inside(Of ucGenericSelection)(f)
                                                      Dim lRow As Integer = lPick.fg.Rows.Fixed
                                                      lPick.fg(lRow, "Select") = True
                                                      Try
                                                          ' Editing the type column opens its combo editor,
                                                          ' found by the column's caption-named key.
                                                          lPick.fg.StartEditing(lRow, lPick.fg.Cols("Party Type In New Case").Index)
                                                          Dim lList = CType(lPick.fg.Editor, ComboBox)
                                                          ' The first type offered other than DEF is picked,
                                                          ' so a changed type can be seen.
                                                          lType = lList.Items.Cast(Of Object).Select(Function(i) i.ToString).First(Function(i) i <> "DEF")
                                                          lList.SelectedItem = lType
                                                          lPick.fg.FinishEditing()
                                                      Catch ex As Exception
                                                          lError = ex
                                                      End Try
                                                      f.btnOK.PerformClick()
                                                  End Sub)
            Assert.Null(lError)
            ' The copied party has the type that was picked.
            Assert.Contains(lForm.CaseParties.Cast(Of cCaseParty), Function(p) p.PartyID = 2 AndAlso p.CasePartyType = lType)
        End Using
    End Sub

    ''' <summary>Citation verification refuses to edit the base fine of a fee row with no fee chosen.</summary>
    <Fact>
    Public Sub CitationVerificationRefusesTheBaseFineOfAFeeWithNoFeeChosen()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The fee is created with no fee chosen.
        lCase.CaseFees.CreateNew()
        Using lVerify As New ucCitationVerfication()
            ' Setting CaseObject fills the verification grid from the case.
            lVerify.CaseObject = lCase
            Dim lRow As Integer = lVerify.fg.Rows.Fixed
            ' Column 1 of the first data row shows "(not selected)" for the missing fee.
            Assert.Equal("(not selected)", lVerify.fg(lRow, 1))
            ' StartEditing returns False when the edit is refused. Column 3 here is the base fine.
            Assert.False(lVerify.fg.StartEditing(lRow, 3))
        End Using
    End Sub

    ''' <summary>The citation viewer of a charge with no statute yet says so and shows the citation in the standard grid.</summary>
    <Fact>
    Public Sub TheCitationViewerOfAChargeWithNoStatuteShowsTheStandardGrid()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lViewer As ucCitationViewer = Nothing
        ' The viewer is built inside MessagesOf, so its message is answered and recorded. It is
        ' assigned inside the lambda, and the Dispose below frees it.
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() lViewer = New ucCitationViewer(lCase.Citations.CreateNew(), lCase, lCase.CaseCharges.CreateNew()))
        ' Distinct lets the check pass even if the same message was shown more than once.
        Assert.Equal({"Cannot Display Citation: This citation does not yet have a statue assigned"}, lShown.Distinct)
        Assert.IsType(Of FENRIZA.Court.CivilTraffic.ucCitationGrid)(lViewer.CitationControl)
        lViewer.Dispose()
    End Sub

    ''' <summary>The citation viewer's question grid, shown again for the same citation on its other charge, reads that charge alone.</summary>
    <Fact>
    Public Sub TheCitationViewersQuestionGridReadsTheChargeItIsShownFor()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lTemplate As cTemplate = CourtGlobal.Globals.Templates.CreateNew()
        ' The key is "QA" plus the tick count Mod 100000, since & binds looser than Mod. A tick
        ' count of 123456789 gives "QA56789", so runs create differently keyed templates.
        lTemplate.TemplateKey = "QA" & Environment.TickCount Mod 100000
        lTemplate.Save()
        Dim lCitation As cCitation = lCase.Citations.CreateNew()
        lCitation.TemplateID = lTemplate.TemplateID
        Dim lCharges As cCaseCharge() = {lCase.CaseCharges.CreateNew(), lCase.CaseCharges.CreateNew()}
        For Each lCharge As cCaseCharge In lCharges
            ' Each charge gets the first statute with no template, so the citation's own template
            ' decides which grid is used.
            lCharge.InitialStatuteID = CourtGlobal.Globals.Statutes.First(Function(s) s.TemplateID = 0).StatuteID
        Next
        Using lViewer As New ucCitationViewer(lCitation, lCase, lCharges(0))
            ' The charge is changed first. Reassigning the same citation then rebuilds the
            ' question grid for that charge.
            lViewer.CaseCharge = lCharges(1)
            lViewer.CurrentCitation = lCitation
            ' The grid's SourceObjects hold one charge, the second, by reference.
            Assert.Same(lCharges(1), CType(lViewer.CitationControl, ucCitationQAGrid).SourceObjects.OfType(Of cCaseCharge).Single)
        End Using
    End Sub

    ''' <summary>Citation verification of a case whose citation no charge uses holds no citation, not the one of the case verified before.</summary>
    <Fact>
    Public Sub CitationVerificationOfACaseWithAnUnusedCitationHoldsNoCitation()
        Dim lFirst As cCase = CaseSearchTests.NewCase()
        Dim lCitation As cCitation = lFirst.Citations.CreateNew()
        ' The first case's citation is saved and then linked to a charge, so verification of that
        ' case holds it.
        lCitation.Save()
        lFirst.CaseCharges.CreateNew().CitationID = lCitation.CitationID
        Dim lSecond As cCase = CaseSearchTests.NewCase()
        ' The second case has a citation of its own that no charge uses.
        lSecond.Citations.CreateNew().Save()
        Using lVerify As New ucCitationVerfication()
            lVerify.CaseObject = lFirst
            ' The held citation is the non-public field "_citation", read by reflection.
            Dim lHeld As Reflection.FieldInfo = GetType(ucCitationVerfication).GetField("_citation", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Same(lCitation, lHeld.GetValue(lVerify))
            lVerify.CaseObject = lSecond
            ' After switching to the second case, nothing is held. The first case's citation did
            ' not carry over.
            Assert.Null(lHeld.GetValue(lVerify))
        End Using
    End Sub

    ''' <summary>The citation viewer's standard grid, shown again for another citation, takes that citation's highlight.</summary>
    <Fact>
    Public Sub TheCitationViewerTakesTheHighlightOfTheCitationItShows()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lTemplate As cTemplate = CourtGlobal.Globals.Templates.CreateNew()
        lTemplate.TemplateKey = "HL" & Environment.TickCount Mod 100000
        ' The template's control name selects the standard grid.
        lTemplate.ControlName = "ucCitationGrid"
        lTemplate.Save()
        Dim lHighlights As cTemplateHighlight() = {lTemplate.TemplateHighlights.CreateNew(), lTemplate.TemplateHighlights.CreateNew()}
        Dim lCitations As cCitation() = {lCase.Citations.CreateNew(), lCase.Citations.CreateNew()}
        ' Each of the two highlights is saved and given to its own citation by ID.
        For i As Integer = 0 To 1
            lHighlights(i).HighlightDescription = "Highlight " & i
            lHighlights(i).Save()
            lCitations(i).TemplateID = lTemplate.TemplateID
            lCitations(i).TemplateHighlightID = lHighlights(i).TemplateHighlightID
        Next
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        ' The charge uses a statute with no template, so the citation's template is what the
        ' viewer shows.
        lCharge.InitialStatuteID = CourtGlobal.Globals.Statutes.First(Function(s) s.TemplateID = 0).StatuteID
        Using lViewer As New ucCitationViewer(lCitations(0), lCase, lCharge)
            ' Switching the citation should also switch the highlight taken from it.
            lViewer.CurrentCitation = lCitations(1)
            Assert.Equal(lHighlights(1).TemplateHighlightID, lViewer.TemplateHighlightID)
        End Using
    End Sub

    ''' <summary>Citation verification with a charge chosen, of a case with no citation, shows the question grid of the charge's template.</summary>
    <Fact>
    Public Sub CitationVerificationOfAChargeWithNoCitationShowsItsQuestionGrid()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lTemplate As cTemplate = CourtGlobal.Globals.Templates.CreateNew()
        lTemplate.TemplateKey = "QA" & Environment.TickCount Mod 100000
        lTemplate.Save()
        ' The statute is a cached global object. Its TemplateID is changed here and restored to 0
        ' in Finally, so later tests that pick a statute with no template find it again.
        Dim lStatute As cStatute = CourtGlobal.Globals.Statutes.First(Function(s) s.TemplateID = 0)
        Dim lCharge As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCharge.InitialStatuteID = lStatute.StatuteID
        ' The statute gets its template after the charge takes it. The charge's template is then
        ' this one.
        lStatute.TemplateID = lTemplate.TemplateID
        Try
            Using lVerify As New ucCitationVerfication()
                ' The charge is set before the case, so setting the case uses that charge.
                lVerify.CaseCharge = lCharge
                lVerify.CaseObject = lCase
                ' Single fails unless the grid panel holds exactly one question grid.
                Assert.True(lVerify.pnlCitationGrid.Controls.OfType(Of ucCitationQAGrid).Single.Visible)
            End Using
        Finally
            lStatute.TemplateID = 0
        End Try
    End Sub

End Class

''' <summary>
''' The Parties History tab's lists and paging, and the Motions tab.
''' </summary>
<Collection("Court")>
Public Class PartiesHistoryAndMotionsTests

    ''' <summary>The Parties History tab lists the case's defendant (a party type that allows party history) and the defendant's other cases.</summary>
    <Fact>
    Public Sub PartiesHistoryListsTheDefendantsOtherCases()
        Dim lCases As New List(Of cCase)
        For i As Integer = 0 To 1
            lCases.Add(CaseSearchTests.NewCase())
            ' Global party 2 is the defendant on both cases, so each is the other's case of the
            ' same defendant.
            lCases(i).CaseParties.CreateNew("DEF").Party = CourtGlobal.Globals.OpenGlobalParty(2)
            lCases(i).Save()
        Next
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCases(1).CaseID)
        lForm.utcCase.Tabs("ucCasePartiesHistory").Selected = True
        Application.DoEvents()
        ' The parties grid is found by name anywhere on the form.
        Dim lParties = CType(lForm.Controls.Find("PartiesC1FlexGrid", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
        ' The current row's PartyName is read, showing that the defendant is listed.
        Assert.Equal("Doe, John (2)", CStr(lParties(lParties.Row, "PartyName")))
        Dim lOther = CType(lForm.Controls.Find("PartyCasesC1FlexGrid", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
        ' The other-cases grid, read from row 1 on, includes the first case's number.
        Assert.Contains(lCases(0).CaseNumber, Enumerable.Range(1, lOther.Rows.Count - 1).Select(Function(r) CStr(lOther(r, "CaseNumber"))))
    End Sub

    ''' <summary>On the second page of ten of the defendant's other cases, a page size of 300 shows them all on one page, not an empty grid.</summary>
    <Fact>
    Public Sub ALargerPageSizeOnTheSecondPageShowsTheDefendantsCases()
        Dim lCases As New List(Of cCase)
        ' Twelve cases share party 2. Earlier tests also gave party 2 cases, so the real total is
        ' larger. The check covers only the first case made here.
        For i As Integer = 0 To 11
            lCases.Add(CaseSearchTests.NewCase())
            lCases(i).CaseParties.CreateNew("DEF").Party = CourtGlobal.Globals.OpenGlobalParty(2)
            lCases(i).Save()
        Next
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCases(11).CaseID)
        lForm.utcCase.Tabs("ucCasePartiesHistory").Selected = True
        Application.DoEvents()
        Dim lPager = lForm.Controls.Find("MainGridPagingTrackerControl", True).Single
        Dim lSizes = CType(lPager.Controls.Find("PageDisplayComboBox", True).Single, ComboBox)
        ' With a page size of 10, Next moves to the second page.
        lSizes.SelectedItem = "10"
        CType(lPager.Controls.Find("NextButton", True).Single, Button).PerformClick()
        ' Changing to 300 while on page 2 must show a page with rows, not an empty page past the
        ' end.
        lSizes.SelectedItem = "300"
        Dim lOther = CType(lForm.Controls.Find("PartyCasesC1FlexGrid", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
        Assert.Contains(lCases(0).CaseNumber, Enumerable.Range(1, lOther.Rows.Count - 1).Select(Function(r) CStr(lOther(r, "CaseNumber"))))
    End Sub

    ''' <summary>The case screen's Motions tab shows its columns; of two motions added, the one whose type is picked from its column's list stays when the other is deleted.</summary>
    <Fact>
    Public Sub AMotionsTypeIsPickedInItsColumnAndTheOtherMotionDeleted()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.utcCase.Tabs("ucCaseMotions").Selected = True
        Application.DoEvents()
        Dim lTab As ucCaseMotions = CaseDocumentsTests.Every(lForm).OfType(Of ucCaseMotions).Single
        Dim lGrid = CType(lTab.Controls.Find("fg", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
        ' Column captions are read from column 1 on.
        Assert.Equal({"Motion Type", "Motion By", "Result", "Hearing", "Conditions", "Comment"}, Enumerable.Range(1, lGrid.Cols.Count - 1).Select(Function(c) lGrid.Cols(c).Caption))
        ' Two motions are added through the tab's tool click handler.
        CaseTabsTests.ToolClick(lTab, lTab.btnAdd)
        CaseTabsTests.ToolClick(lTab, lTab.btnAdd)
        ' Row 1 is made current before editing its type.
        lGrid.Row = 1
        lGrid.StartEditing(1, 1)
        ' The type column's combo editor picks index 1.
        CType(lGrid.Cols(1).Editor, ComboBox).SelectedIndex = 1
        ' FinishEditing writes the pick into the cell and the motion.
        lGrid.FinishEditing()
        Assert.Equal("Continuance", CStr(lGrid(1, 1)))
        ' Row 2, the second motion, is made current, so Delete acts on it.
        lGrid.Row = 2
        ' Delete asks for confirmation, and MessagesOf answers Yes.
        Assert.Equal({"Confirm Delete: Are you sure you wish to delete this motion?"}, CourtFixture.MessagesOf(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnDelete), DialogResult.Yes))
        ' Saving the case stores what is left: one motion and its type.
        lForm.CaseObject.Save()
        ' The stored motion's type description is read through its type ID.
        Assert.Equal("Continuance", ExportsTests.Scalar("SELECT t.Description FROM tblCaseMotion m JOIN tblMotionType t ON t.MotionTypeID = m.MotionTypeID WHERE m.CaseID = @Code", "@Code", lForm.CaseID))
        Assert.Equal(1, CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblCaseMotion WHERE CaseID = @Code", "@Code", lForm.CaseID)))
    End Sub

End Class

''' <summary>The Appeal tab's record.</summary>
<Collection("Court")>
Public Class AppealRecordDeleteEntryTests

    ''' <summary>Of two entries inserted into the record, the one deleted with Delete Entry leaves the grid with its row, and its stored entry goes.</summary>
    <Fact>
    Public Sub AnInsertedEntryDeletedLeavesTheGridAndTheDatabase()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = New Date(2026, 3, 4), .DocketText = "MOTION FILED"}
        lDocket.Save()
        ' As in the other record tests, a document row makes the docket a header of the new
        ' record.
        ExportsTests.Scalar("INSERT INTO tblDocument (SourceTableName, SourceTableID, DocumentExtension, DocumentSequence, PageSequence, CreateDate) VALUES ('tblCaseDocket', @ID, '.png', 1, 1, GETDATE())", "@ID", lDocket.CaseDocketID)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = CaseTabsTests.Tab(Of ucAppeal)(lCase, "ucAppeal", lHost)
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            lTab.utmAppeal.Tools("Record").PerformClick()
            Dim lRecord As ucAppealRecord = lTab.Controls.Find("ucAppealRecord", True).OfType(Of ucAppealRecord).Single
            ' lStored counts the record entries stored for the appeal each time it is called.
            Dim lStored = Function() CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblAppealRecordEntry WHERE AppealID = @ID", "@ID", lRecord.Appeal.AppealID))
            ' Choosing an entry shows its page; the docket's page has no image here, which is said and answered.
            Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub()
                                                                        ' Column 5 of row 1, the docket's text, is made
                                                                        ' current, so the inserts go after it.
                                                                        lRecord.fgEntry.Select(1, 5)
                                                                        lRecord.utmRecord.Tools("InsertNormal").PerformClick()
                                                                        lRecord.utmRecord.Tools("InsertNormal").PerformClick()
                                                                        ' Four rows are the header plus three entries. The
                                                                        ' two inserted entries are already stored.
                                                                        Assert.Equal({4, 2}, {lRecord.fgEntry.Rows.Count, lStored()})
                                                                        ' Row 2 is the first inserted entry.
                                                                        lRecord.fgEntry.Row = 2
                                                                        lRecord.utmRecord.Tools("DeleteEntry").PerformClick()
                                                                    End Sub, DialogResult.Yes)
            ' Contains is used because the list also holds the message about the docket's missing
            ' image.
            Assert.Contains("Confirm delete: Are you sure you want to delete this entry?", lShown)
            ' The entry after it moves up and is numbered by its new row.
            Assert.Equal({3, 2, 1, 2}, {lRecord.fgEntry.Rows.Count, lRecord.TheRecord.IndexEntries.Count, lStored(), CInt(lRecord.fgEntry(2, 0))})
        End Using
    End Sub

End Class

''' <summary>The entries inserted into the Appeal tab's record.</summary>
<Collection("Court")>
Public Class AppealRecordInsertedEntriesTests

    ''' <summary>An inserted Normal and Transcript entry show their date and take a typed text, and the include-all box skips them with the docket's entry.</summary>
    <Fact>
    Public Sub InsertedNormalAndTranscriptEntriesShowAndAreEditedAndSkippedWithTheOthers()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = New Date(2026, 3, 4), .DocketText = "MOTION FILED"}
        lDocket.Save()
        ExportsTests.Scalar("INSERT INTO tblDocument (SourceTableName, SourceTableID, DocumentExtension, DocumentSequence, PageSequence, CreateDate) VALUES ('tblCaseDocket', @ID, '.png', 1, 1, GETDATE())", "@ID", lDocket.CaseDocketID)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = CaseTabsTests.Tab(Of ucAppeal)(lCase, "ucAppeal", lHost)
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            lTab.utmAppeal.Tools("Record").PerformClick()
            Dim lRecord As ucAppealRecord = lTab.Controls.Find("ucAppealRecord", True).OfType(Of ucAppealRecord).Single
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lRecord.fgEntry
            CourtFixture.MessagesOf(Sub()
                                        ' With row 1 current, Normal is inserted as row 2. With
                                        ' row 2 current, Transcript is inserted as row 3.
                                        lGrid.Select(1, 5)
                                        lRecord.utmRecord.Tools("InsertNormal").PerformClick()
                                        lGrid.Select(2, 5)
                                        lRecord.utmRecord.Tools("InsertTranscript").PerformClick()
                                    End Sub)
            ' Both inserted entries show today's date in column 4.
            Assert.Equal({Date.Today.ToShortDateString, Date.Today.ToShortDateString}, {CStr(lGrid(2, 4)), CStr(lGrid(3, 4))})
            For lRow As Integer = 2 To 3
                ' StartEditing returns True, so column 5 of each inserted row may be edited.
                Assert.True(lGrid.StartEditing(lRow, 5))
                ' The editor's text is set to "ENTRY " and the row number, and FinishEditing
                ' writes it.
                lGrid.Editor.Text = "ENTRY " & lRow
                lGrid.FinishEditing()
            Next
            Assert.Equal({"ENTRY 2", "ENTRY 3"}, {CStr(lGrid(2, 5)), CStr(lGrid(3, 5))})
            ' Skip(1) leaves out the docket's header entry, so the texts come back in row order.
            Assert.Equal({"ENTRY 2", "ENTRY 3"}, lRecord.TheRecord.IndexEntries.Skip(1).Select(Function(e) e.Text))
            ' Clearing the include-all box hides every entry, the docket's one included.
            lRecord.chkToggleSkipAll.Checked = False
            Assert.All(lRecord.TheRecord.IndexEntries, Sub(e) Assert.True(e.Hide))
            ' Marked as a transcript, the Normal entry is taken out and put back; the rows keep their numbers.
            lGrid.Row = 2
            ' Transcript marks row 2's Normal entry as a transcript.
            lRecord.utmRecord.Tools("Transcript").PerformClick()
            ' Every inserted entry is now a transcript docket.
            Assert.All(lRecord.TheRecord.IndexEntries.Skip(1), Sub(e) Assert.Equal(cIndexEntry.enumRecordEntryType.TranscriptDocket, e.EntryType))
            ' Rows 1 to 3 keep the numbers 1, 2 and 3 in column 0.
            Assert.Equal({1, 2, 3}, Enumerable.Range(1, 3).Select(Function(r) CInt(lGrid(r, 0))))
        End Using
    End Sub

    ''' <summary>Create/View Record on an appeal whose record was saved shows the saved entries.</summary>
    <Fact>
    Public Sub ASavedRecordShowsItsEntries()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lAppeal As New cAppeal(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID}
        ' A document entry is added at the start of a new appeal's record, and its text is set.
        lAppeal.TheRecord.AddEntry(-1, Nothing, cIndexEntry.enumRecordEntryType.Document, False)
        lAppeal.TheRecord.IndexEntries(0).Text = "NOTICE OF APPEAL"
        ' SaveRecord stores the appeal with its record. The tab, opened next on the case, finds it
        ' without NewAppeal being clicked.
        lAppeal.SaveRecord()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = CaseTabsTests.Tab(Of ucAppeal)(lCase, "ucAppeal", lHost)
            lTab.utmAppeal.Tools("Record").PerformClick()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lTab.Controls.Find("ucAppealRecord", True).OfType(Of ucAppealRecord).Single.fgEntry
            ' Two rows are the header plus the one saved entry, and its text is in column 5.
            Assert.Equal({"2", "NOTICE OF APPEAL"}, {CStr(lGrid.Rows.Count), CStr(lGrid(1, 5))})
        End Using
    End Sub

End Class

''' <summary>The Evidences tab's evidence records and their storage.</summary>
<Collection("Court")>
Public Class EvidenceStorageTests

    ''' <summary>Create New Evidence Record gives the evidence its storage item (type EVIDENCE, on the exhibit's case), so the exhibit offers a home location.</summary>
    <Fact>
    Public Sub ANewEvidenceRecordGetsItsStorageItem()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucCaseEvidences = CaseTabsTests.Tab(Of ucCaseEvidences)(lCase, "ucCaseEvidences", lHost)
            ' Add Exhibit shows the exhibit's detail control.
            CaseTabsTests.ToolClick(lTab, lTab.btnAddExhibit, "utmCaseEvidence_ToolClick")
            Dim lDetail As ucCaseEvidence = lTab.Controls.Find("ucCaseEvidence", True).OfType(Of ucCaseEvidence).First
            ' New creates the evidence record, and DoEvents lets the detail control update.
            lDetail.utmEvidence.Tools("New").PerformClick()
            Application.DoEvents()
            ' The location button is visible, so the exhibit has a storage item to place.
            Assert.True(lDetail.btnSelectLocation.Visible)
            ' The storage item is found by type key EVIDENCE and by the evidence's ID. It carries
            ' the exhibit's case ID, and CInt fails if no item was made.
            Assert.Equal(lCase.CaseID, CInt(ExportsTests.Scalar("SELECT i.CaseID FROM tblStorageItem i INNER JOIN tblStorageItemType t ON t.StorageItemTypeID = i.StorageItemTypeID WHERE t.ApplicationKey = 'EVIDENCE' AND i.EvidenceID = @ID", "@ID", lDetail.Evidence.EvidenceID)))
        End Using
    End Sub

    ''' <summary>A location added in Tracking > Management's Storage Management is active (no screen sets it), as the item checkout lists only active locations.</summary>
    <Fact>
    Public Sub ALocationAddedInStorageManagementIsActive()
        ' The tick count makes the name unique, so the row read below is this one.
        Dim lName As String = "EVIDENCE ROOM " & Now.Ticks
        Using lForm As New frmTrackingManagement(frmTrackingManagement.enumDisplayMode.Management)
            lForm.Show()
            Application.DoEvents()
            Dim lStorage As ucStorageMaintenance = lForm.tpcStorage.Controls.OfType(Of ucStorageMaintenance).Single
            ' The add location dialog is filled in and OK is pressed while it is shown modally.
            CaseTabsTests.OnDialog(Of frmAddLocation)(Sub() lStorage.utmStorage.Tools("addlocation").PerformClick(),
                                                      Sub(d)
                                                          d.txtDescription.Text = lName
                                                          d.btnOK.PerformClick()
                                                      End Sub)
        End Using
        ' The location's Active column is read by its description.
        Assert.True(CBool(ExportsTests.Scalar("SELECT Active FROM tblStorageLocation WHERE Description = @D", "@D", lName)))
    End Sub

    ''' <summary>Storage Management offers no unassigned evidence item to assign to a user without the AssignHomeLocation_Evidence right.</summary>
    <Fact>
    Public Sub AnEvidenceItemIsNotOfferedToAssignWithoutTheEvidenceAssignRight()
        Dim lName As String = "KNIFE " & Now.Ticks
        ' The evidence and its storage item are inserted by SQL. The item is unassigned, with a
        ' name unique to this run.
        CourtTestData.Exec("INSERT INTO tblEvidence (Description) VALUES (@p0)", lName)
        CourtTestData.Exec("INSERT INTO tblStorageItem (EvidenceID, Description, StorageItemTypeID) SELECT e.EvidenceID, e.Description, t.StorageItemTypeID FROM tblEvidence e, tblStorageItemType t WHERE e.Description = @p0 AND t.ApplicationKey = 'EVIDENCE'", lName)
        Dim lRight As FENRIZALib.FENRIZARight = CourtGlobal.CurrentUser.Rights("AssignHomeLocation_Evidence")
        Dim lPermission As FENRIZALib.FENRIZARight.PermissionEnum = lRight.RightPermission
        ' The right is changed on the session user and restored in Finally, so later tests keep
        ' it.
        lRight.RightPermission = FENRIZALib.FENRIZARight.PermissionEnum.NoAccess
        Try
            Using lForm As New frmTrackingManagement(frmTrackingManagement.enumDisplayMode.Management)
                lForm.Show()
                Application.DoEvents()
                Dim lStorage As ucStorageMaintenance = lForm.tpcStorage.Controls.OfType(Of ucStorageMaintenance).Single
                ' Only rows whose UserData is a storage item are checked, and none may carry this
                ' item's name.
                Assert.DoesNotContain(lName, lStorage.fgItems.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Select(Function(r) TryCast(r.UserData, cStorageItem)).Where(Function(i) i IsNot Nothing).Select(Function(i) i.Description))
            End Using
        Finally
            lRight.RightPermission = lPermission
        End Try
    End Sub

End Class

''' <summary>A storage location added in Tracking > Management's Storage Management, offered at once.</summary>
<Collection("Court")>
Public Class StorageLocationOfferedTests

    ''' <summary>The new location, active by its column's default, is offered in a checkout's To Location list without a restart.</summary>
    <Fact>
    Public Sub ALocationAddedIsOfferedAtCheckOut()
        Dim lName As String = "LOCKER " & Now.Ticks
        Using lForm As New frmTrackingManagement(frmTrackingManagement.enumDisplayMode.Management)
            lForm.Show()
            Application.DoEvents()
            Dim lStorage As ucStorageMaintenance = lForm.tpcStorage.Controls.OfType(Of ucStorageMaintenance).Single
            CaseTabsTests.OnDialog(Of frmAddLocation)(Sub() lStorage.utmStorage.Tools("addlocation").PerformClick(),
                                                      Sub(d)
                                                          d.txtDescription.Text = lName
                                                          d.btnOK.PerformClick()
                                                      End Sub)
        End Using
        ' The checkout is built for an unsaved item, with 0 as its second argument. Its location
        ' list is built after the location was added.
        Using lCheckOut As New frmCheckOutItem(New cStorageItem(CourtGlobal.Database, CourtGlobal.Globals) With {.Description = "Box"}, 0)
            ' The list's items show the location's description.
            Assert.Contains(lName, lCheckOut.cboLocation.Items.Cast(Of FENRIZA.Court.Business.cComboItem).Select(Function(i) i.Display))
        End Using
    End Sub

End Class

''' <summary>Tracking > Management's Retention: a case file's purge documentation scanned.</summary>
<Collection("Court")>
Public Class RetentionScanTests

    ''' <summary>A new case file, of a storage item type asking for two documentation types, shown in pHost's Retention screen.</summary>
    Private Shared Function ShowNewCaseFile(ByVal pHost As Form) As ucRetention
        ' Two documentation types are made sure to exist for the case file item type. Each is
        ' inserted only if its code is missing, so repeated runs don't add copies.
        For Each lCode As String() In {New String() {"ORD", "Order"}, New String() {"AFF", "Affidavit"}}
            If CInt(ExportsTests.Scalar("SELECT COUNT(*) FROM tblStorageItemTypePurgeDocumentation WHERE Code = @C", "@C", lCode(0))) = 0 Then
                ExportsTests.Scalar("INSERT INTO tblStorageItemTypePurgeDocumentation (StorageItemTypeID, Code, Description) SELECT StorageItemTypeID, @C, '" & lCode(1) & "' FROM tblStorageItemType WHERE ApplicationKey = 'CASEFILE'", "@C", lCode(0))
            End If
        Next
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The case gets a case file storage item with EvidenceID 0, which the Retention screen
        ' lists.
        ExportsTests.Scalar("INSERT INTO tblStorageItem (CaseID, EvidenceID, StorageItemTypeID) SELECT @ID, 0, StorageItemTypeID FROM tblStorageItemType WHERE ApplicationKey = 'CASEFILE'", "@ID", lCase.CaseID)
        Dim lRetention As New ucRetention With {.Dock = DockStyle.Fill}
        pHost.Controls.Add(lRetention)
        pHost.Show()
        ' The case file tab is selected, so the screen shows case file items.
        lRetention.utcItems.SelectedTab = lRetention.utcItems.Tabs("CASEFILE")
        ' The case is loaded fresh and set as the screen's non-public CurrentCase by reflection,
        ' as picking the item in the list would do.
        Dim lLoaded As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lLoaded.Load(lCase.CaseID)
        GetType(ucRetention).GetProperty("CurrentCase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lRetention, lLoaded)
        Return lRetention
    End Function

    ''' <summary>
    ''' The pages are blank white 120 by 160 images. The scanner reads them from the folder named in
    ''' DRARIVAN_SCANNER.
    ''' </summary>
    Private Shared Sub ScanPages(ByVal pRetention As ucRetention, ByVal pMode As String, ByVal pPages As Integer)
        ' The folder is named by page count, so a rescan of 2 pages doesn't also pick up the third
        ' page written for a 3-page scan.
        Dim lFolder As String = IO.Path.Combine(IO.Path.GetTempPath, "RetentionScanPages" & pPages)
        IO.Directory.CreateDirectory(lFolder)
        For i As Integer = 1 To pPages
            Using lPage As New Drawing.Bitmap(120, 160)
                Drawing.Graphics.FromImage(lPage).Clear(Drawing.Color.White)
                ' The pages are written as TIFF files named page1 and up.
                lPage.Save(IO.Path.Combine(lFolder, "page" & i & ".tif"), Drawing.Imaging.ImageFormat.Tiff)
            End Using
        Next
        Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", lFolder)
        Try
            ' PerformScan is called directly with the mode. "Scan" adds pages, and "RescanDoc"
            ' replaces the document.
            GetType(ucRetention).GetMethod("PerformScan", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pRetention, {pMode})
        Finally
            ' The variable is cleared in Finally, so a later scan won't read this folder.
            Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", Nothing)
        End Try
    End Sub

    ''' <summary>The pages stored of the case shown under the documentation type pCode.</summary>
    Private Shared Function StoredPages(ByVal pRetention As ucRetention, ByVal pCode As String) As Integer
        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        ' The case is reloaded by the shown case's ID, so the count is of stored pages, not of
        ' pages held in memory.
        lStored.Load(CType(GetType(ucRetention).GetProperty("CurrentCase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pRetention), cCase).CaseID)
        Return lStored.PurgeDocManager.GetPurgeDoc(pCode).Items.Count
    End Function

    ''' <summary>Rescan Document with two pages over three keeps both pages scanned and drops only the third.</summary>
    <Fact>
    Public Sub ARescanWithFewerPagesKeepsEveryPageScanned()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lRetention As ucRetention = ShowNewCaseFile(lHost)
            ' The selected documentation tab's key is the code the pages are filed under.
            Dim lCode As String = lRetention.utcDocTypes.SelectedTab.Key
            ScanPages(lRetention, "Scan", 3)
            ScanPages(lRetention, "RescanDoc", 2)
            ' Worked example: 3 pages scanned, then a rescan of 2, leaves 2 stored pages.
            Assert.Equal(2, StoredPages(lRetention, lCode))
        End Using
    End Sub

    ''' <summary>Pages scanned on a documentation type's tab other than the first are all filed under that type.</summary>
    <Fact>
    Public Sub PagesScannedOnTheSecondTypeStayWithIt()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lRetention As ucRetention = ShowNewCaseFile(lHost)
            Dim lFirst As String = lRetention.utcDocTypes.SelectedTab.Key
            ' The second type is whichever of ORD and AFF isn't selected at first.
            Dim lSecond As String = If(lFirst = "ORD", "AFF", "ORD")
            lRetention.utcDocTypes.Tabs(lSecond).Selected = True
            ScanPages(lRetention, "Scan", 2)
            ' The first type has no pages, and the selected second type has both scanned pages.
            Assert.Equal({0, 2}, {StoredPages(lRetention, lFirst), StoredPages(lRetention, lSecond)})
        End Using
    End Sub

End Class

''' <summary>Tracking > Management's Requests: the requests made of users, not yet fulfilled.</summary>
<Collection("Court")>
Public Class RequestManagementTests

    ''' <summary>An open request for a case file that was checked out and in before is listed as that request, with its priority and comment.</summary>
    <Fact>
    Public Sub AnOpenRequestIsListed()
        Dim lComment As String = "Needed for hearing " & Now.Ticks
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' A case file storage item is made for the case.
        ExportsTests.Scalar("INSERT INTO tblStorageItem (CaseID, EvidenceID, StorageItemTypeID) SELECT @ID, 0, StorageItemTypeID FROM tblStorageItemType WHERE ApplicationKey = 'CASEFILE'", "@ID", lCase.CaseID)
        ' An earlier checkout with both out and in dates shows the file was checked out and
        ' returned.
        CourtTestData.Exec("INSERT INTO tblItemCheckout (StorageItemID, CheckOutDate, CheckInDate, CheckOutTo_UserLogin) SELECT StorageItemID, GETDATE(), GETDATE(), 'admin' FROM tblStorageItem WHERE CaseID = @p0", lCase.CaseID)
        ' The open request has no checkout date, priority 2 and the unique comment.
        CourtTestData.Exec("INSERT INTO tblItemCheckout (StorageItemID, RequestTo_UserLogin, RequestPriority, Comment) SELECT StorageItemID, 'admin', 2, @p1 FROM tblStorageItem WHERE CaseID = @p0", lCase.CaseID, lComment)
        Using lForm As New frmTrackingManagement(frmTrackingManagement.enumDisplayMode.Management)
            lForm.Show()
            Application.DoEvents()
            ' The Requests tab is selected, so its grid is filled.
            lForm.utcTrack.SelectedTab = lForm.utcTrack.Tabs("Requests")
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lForm.tpcRequests.Controls.OfType(Of ucRequestManagement).Single.fg
            ' The row is found by its comment in column 9. Single fails if the request is missing
            ' or listed twice.
            Dim lRow As C1.Win.C1FlexGrid.Row = lGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) CStr(r(9)) = lComment)
            ' Column 0 holds the priority, 2.
            Assert.Equal("2", CStr(lRow(0)))
        End Using
    End Sub

End Class

''' <summary>
''' The appeal tab's disposition box as the current appeal changes.
''' </summary>
<Collection("Court")>
Public Class AppealDispositionTests

    ''' <summary>Moving from an appeal with a disposition to one without shows an empty disposition box.</summary>
    <Fact>
    Public Sub AnAppealWithoutDispositionShowsAnEmptyBox()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucAppeal = CaseTabsTests.Tab(Of ucAppeal)(CaseTabsTests.NewCase(), "ucAppeal", lHost)
            ' Two unsaved appeals are added, and a disposition is picked while one of them is
            ' current.
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            lTab.utmAppeal.Tools("NewAppeal").PerformClick()
            lTab.cboDisposition.SelectedIndex = 1
            ' Moving to row 2, the second appeal, must empty the box instead of keeping the last
            ' pick.
            lTab.fgAppeal.Row = 2
            Assert.Equal("", lTab.cboDisposition.Text)
        End Using
    End Sub
End Class

''' <summary>
''' The Charges tab's charge details and sentencing panel as charges and court types change.
''' </summary>
<Collection("Court")>
Public Class ChargeSentenceTests

    ''' <summary>On the Charges tab, the second charge picked shows its own sentence (the court type's sentencing format, Criminal).</summary>
    <Fact>
    Public Sub TheSecondChargePickedShowsItsOwnSentence()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        lCase.CaseCharges.CreateNew().ChargeCount = 1
        ' The charge counts 1 and 2 tell the charges apart.
        lCase.CaseCharges.CreateNew().ChargeCount = 2
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCharges").Selected = True
        Application.DoEvents()
        Dim lCharges As ucCharges = lForm.Controls.Find("ucCharges", True).OfType(Of ucCharges).Single
        ' The row after the first data row is the second charge.
        lCharges.fgCharges.Row = lCharges.fgCharges.Rows.Fixed + 1
        Application.DoEvents()
        Dim lDetails As ucChargeDetails = lForm.Controls.Find("ucChargeDetails", True).OfType(Of ucChargeDetails).Single
        ' Both the details and its sentencing panel show charge count 2.
        Assert.Equal({2, 2}, {lDetails.CaseCharge.ChargeCount, lDetails.SentencingControl.CaseCharge.ChargeCount})
    End Sub

    ''' <summary>With the case's court type changed to one of another sentencing format and back, the charge picked then is the one its sentence shows.</summary>
    <Fact>
    Public Sub AChargePickedAfterTheCourtTypeIsChangedBackShowsItsOwnSentence()
        ' A presentation with a Traffic sentencing format is added under key TR.
        ExportsTests.Scalar("INSERT INTO tblCourtTypePresentation (General, Charges, SentencingFormat, GeneralPresentationKey) VALUES (1, 1, @F, 'TR')", "@F", "Traffic")
        ' An inactive court type TR is added, using the newest TR presentation.
        ExportsTests.Scalar("INSERT INTO tblCourtType (CourtTypeCode, CourtTypeDescription, Active, CourtTypePresentationID) SELECT @C, 'Traffic', 0, MAX(CourtTypePresentationID) FROM tblCourtTypePresentation WHERE GeneralPresentationKey = @C", "@C", "TR")
        ' The cached lists are reloaded so that the new court type and presentation can be used.
        CourtGlobal.Globals.ReloadGlobals("tblCourtTypePresentation")
        CourtGlobal.Globals.ReloadGlobals("tblCourtType")
        Try
            Dim lCase As cCase = CaseTabsTests.NewCase()
            lCase.CaseCharges.CreateNew().ChargeCount = 1
            lCase.CaseCharges.CreateNew().ChargeCount = 2
            lCase.Save()
            Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
            lForm.utcCase.Tabs("ucCharges").Selected = True
            Application.DoEvents()
            Dim lCharges As ucCharges = lForm.Controls.Find("ucCharges", True).OfType(Of ucCharges).Single
            ' The first step sets court type TR and picks the second charge. The second step goes
            ' back to the case's own type and picks the first charge.
            For Each lStep In {(CInt(ExportsTests.Scalar("SELECT CourtTypeID FROM tblCourtType WHERE CourtTypeCode = @C", "@C", "TR")), 2), (lCase.CourtTypeID, 1)}
                lForm.CaseObject.CourtTypeID = lStep.Item1
                ' Item2 is the charge count, so Rows.Fixed + count - 1 is that charge's row.
                lCharges.fgCharges.Row = lCharges.fgCharges.Rows.Fixed + lStep.Item2 - 1
                Application.DoEvents()
            Next
            Dim lDetails As ucChargeDetails = lForm.Controls.Find("ucChargeDetails", True).OfType(Of ucChargeDetails).Single
            Assert.Equal(1, lDetails.CaseCharge.ChargeCount)
            ' The sentencing panel holds the same charge object as the details.
            Assert.Same(lDetails.CaseCharge, lDetails.SentencingControl.CaseCharge)
        Finally
            ' The added rows are deleted and the caches reloaded, so other tests see the original
            ' lists.
            ExportsTests.Scalar("DELETE FROM tblCourtType WHERE CourtTypeCode = @C", "@C", "TR")
            ExportsTests.Scalar("DELETE FROM tblCourtTypePresentation WHERE GeneralPresentationKey = @C", "@C", "TR")
            CourtGlobal.Globals.ReloadGlobals("tblCourtTypePresentation")
            CourtGlobal.Globals.ReloadGlobals("tblCourtType")
        End Try
    End Sub

    ''' <summary>A court status set on a charge that the prosecutor consolidated offers no merge of the case again.</summary>
    <Fact>
    Public Sub ACourtStatusSetOnAConsolidatedChargeOffersNoMerge()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        lCase.CaseCharges.CreateNew().ChargeCount = 1
        ' The prosecutor status is set to consolidated before the case is saved.
        lCase.CaseCharges.Items(0).ProsecutorChargeStatus = "C"
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCharges").Selected = True
        Application.DoEvents()
        Dim lDetails As ucChargeDetails = lForm.Controls.Find("ucChargeDetails", True).OfType(Of ucChargeDetails).Single
        Dim lOffered As Boolean = False
        ' A timer watches for a visible case search titled with "Consolidation". Seeing one means
        ' a merge was offered; it is recorded and closed, so the setter's call returns.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    For Each lSearch As frmSearchCase In Application.OpenForms.OfType(Of frmSearchCase).Where(Function(f) f.Visible AndAlso f.Text.Contains("Consolidation")).ToList
                                        lOffered = True
                                        lSearch.Close()
                                    Next
                                End Sub
        lTimer.Start()
        Try
            ' Setting the court status on the details' own charge runs the code that might offer
            ' the merge.
            lDetails.CaseCharge.CourtChargeStatus = "DISP"
        Finally
            ' The timer is disposed even if the setter throws.
            lTimer.Dispose()
        End Try
        Assert.False(lOffered)
    End Sub
End Class

<Collection("Court")>
Public Class ImposedDateTests

    ''' <summary>An imposed date typed on a charge stays on it when the next charge is clicked in the grid at once.</summary>
    <Fact>
    Public Sub AnImposedDateTypedStaysOnItsChargeWhenTheNextIsClicked()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        For c As Integer = 1 To 2
            With lCase.CaseCharges.CreateNew()
                ' Each charge gets the same disposition fields and a count of 1 or 2.
                .ChargeCount = c : .CourtStatuteID = 1 : .CourtChargeStatus = "DISP" : .CourtFinalPlea = "G" : .CourtActionTaken = "ADJ" : .CourtDecisionDate = #12/1/2026# : .DispositionPartyNameID = 1
            End With
        Next
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCharges").Selected = True
        Application.DoEvents()
        Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lForm.Controls.Find("ucCharges", True).OfType(Of ucCharges).Single.fgCharges
        Dim lDetails As Control = lForm.Controls.Find("ucChargeDetails", True).Single
        ' The sentencing tab is selected, so the imposed date box exists.
        CType(lDetails.Controls.Find("utcCharge", True).Single, Infragistics.Win.UltraWinTabControl.UltraTabControl).Tabs("sentencing").Selected = True
        Dim lBox As FENRIZA.GalsaLix.CourtDateBox = lDetails.Controls.Find("ptdSentenceImposedDate", True).OfType(Of FENRIZA.GalsaLix.CourtDateBox).Single
        ' Typed, then the other charge clicked: the grid takes the focus, then the row.
        For Each lStep In {(2, "01/21/2026"), (1, "12/15/2026"), (2, "")}
            ' The loop waits with no time limit for the box to be bound again after the charge
            ' changes.
            Do Until lBox.DataBindings.Count > 0 : Application.DoEvents() : Loop
            If lStep.Item2 <> "" Then lBox.TextBox.Focus() : lBox.TextBox.Text = lStep.Item2
            ' The click lands on the first column after the fixed ones, in the chosen charge's
            ' row.
            Dim lRect As Drawing.Rectangle = lGrid.GetCellRect(lGrid.Rows.Fixed + lStep.Item1 - 1, lGrid.Cols.Fixed + 1)
            ' The protected OnMouseDown is called through reflection, 2 pixels inside the cell.
            ' The grid takes focus and moves row as a real click would.
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {New MouseEventArgs(MouseButtons.Left, 1, lRect.X + 2, lRect.Y + 2, 0)})
        Next
        ' The charges are sorted by count, so the first date belongs to charge 1 and the second to
        ' charge 2.
        Assert.Equal({#1/21/2026#, #12/15/2026#}, lForm.CaseObject.CaseCharges.OrderBy(Function(c) c.ChargeCount).Select(Function(c) c.SentenceImposedDate).ToArray)
    End Sub
End Class

''' <summary>
''' The Notes tab's toolbar when items sit in its overflow.
''' </summary>
<Collection("Court")>
Public Class NotesToolbarOverflowTests

    ''' <summary>Horizontal and Vertical Split View clicked in the Notes tab's toolbar overflow (a narrow window) turn the notes' split.</summary>
    <Fact>
    Public Sub TheNotesSplitViewsInTheToolbarOverflowTurnTheSplit()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.utcCase.Tabs("ucNotes").Selected = True
        ' The notes control is found in the form's notes panel.
        Dim lNotes As ucNotes = lForm.pnlNotes.Controls.OfType(Of ucNotes).Single
        For Each lItem As ToolStripItem In {lNotes.btnLandscape, lNotes.btnPortrait}
            ' ToolStrip's protected OnItemClicked is called on the overflow drop-down, raising
            ' ItemClicked there as a click in the overflow would.
            GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lNotes.utmMain.OverflowButton.DropDown, {New ToolStripItemClickedEventArgs(lItem)})
            ' Portrait turns the split vertical, and Landscape turns it horizontal.
            Assert.Equal(If(lItem Is lNotes.btnPortrait, Orientation.Vertical, Orientation.Horizontal), lNotes.Orientation)
        Next
    End Sub

End Class

''' <summary>
''' Edit Case Number with free text.
''' </summary>
<Collection("Court")>
Public Class EditCaseNumberTests

    ''' <summary>Edit Case Number: a free-text number typed after the sequence was changed is the number stored, not the one the fields build.</summary>
    <Fact>
    Public Sub AFreeTextNumberTypedAfterTheSequenceIsStored()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lText As String = "FT-" & Guid.NewGuid.ToString("N").Substring(0, 10)
        Using lForm As New frmEditCaseNumber(lCase, False)
            lForm.Show()
            ' Unlock All Fields lets the sequence number be changed.
            lForm.btnUnlockAllFields.PerformClick()
            ' Worked example: a sequence of 5 becomes "900005", so the fields would build a
            ' different number.
            lForm.txtSequenceNumber.Text = (900000 + lCase.CaseSequenceNumber).ToString
            ' Free text is ticked after the sequence change, and its text should be what gets
            ' stored.
            lForm.cbFreeTextCaseNumber.Checked = True
            lForm.txtFreeTextCaseNumber.Text = lText
            lForm.btnOK.PerformClick()
        End Using
        ' The stored case number is read by SQL and equals the free text.
        Assert.Equal(lText, CStr(CaseActionsTests.Scalar("SELECT CaseNumber FROM tblCase WHERE CaseID = @CaseID", lCase.CaseID)))
    End Sub
End Class

''' <summary>
''' Relate Cases' relationship column.
''' </summary>
<Collection("Court")>
Public Class RelateCasesTests

    ''' <summary>Relate Cases: the Relationship cell edits in a drop-down of the list's descriptions, and the code of the one picked is stored.</summary>
    <Fact>
    Public Sub TheRelationshipCellPicksFromItsListAndStoresTheCode()
        Dim lOther As cCase = CaseSearchTests.NewCase()
        Using lForm As New frmRelateCases(CaseSearchTests.NewCase())
            lForm.Show()
            ' The row is added straight to the grid's data source with the other case's ID and
            ' number.
            Dim lRow = lForm.NewRelatedCasesUltraDataSource.Rows.Add
            lRow("CaseID") = lOther.CaseID
            lRow("CaseNumber") = lOther.CaseNumber
            ' The grid's editing is done in a DataGridView inside it.
            Dim lView As DataGridView = lForm.NewRelatedCasesUltraGrid.Controls.OfType(Of DataGridView).Single
            lView.CurrentCell = lView.Rows(0).Cells("Relationship")
            ' BeginEdit(True) opens the cell's editor with its content selected.
            lView.BeginEdit(True)
            Dim lBox As ComboBox = Assert.IsAssignableFrom(Of ComboBox)(lView.EditingControl)
            ' The description "Prior case" is found in the combo's items by index and selected.
            lBox.SelectedIndex = lBox.Items.IndexOf("Prior case")
            lView.EndEdit()
            ' EndEdit writes the code PRIOR, not the description, into the data row.
            Assert.Equal("PRIOR", lRow("Relationship"))
        End Using
    End Sub
End Class

''' <summary>
''' Pending waives on a fee's waive control, before and after commit.
''' </summary>
<Collection("Court")>
Public Class PendingWaiveTests

    ''' <summary>
    ''' Other classes call WaiveOf. It saves a FINE fee on a new case, adds a waive on the fee's
    ''' waive control, and types each amount in turn into column 1 of the current row, calling
    ''' AfterEdit after each. The control is returned undisposed, and callers dispose it through
    ''' Using.
    ''' </summary>
    Friend Shared Function WaiveOf(ByVal pAmounts As Decimal()) As ucCaseFeeWaive
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lFee As cCaseFee = lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("FINE").FeeID)
        lCase.Save()
        Dim lWaive As New ucCaseFeeWaive(lFee)
        ' Add creates the pending waive row that the amounts are typed into.
        CaseTabsTests.ToolClick(lWaive, lWaive.btnAdd)
        For Each lAmount As Decimal In pAmounts
            lWaive.fgCFW(lWaive.fgCFW.Row, 1) = lAmount
            ' AfterEdit is called because a set cell raises no event. Typing a second amount
            ' replaces the lines the first one made.
            GetType(ucCaseFeeWaive).GetMethod("fgCFW_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lWaive, {lWaive.fgCFW, New C1.Win.C1FlexGrid.RowColEventArgs(lWaive.fgCFW.Row, 1)})
        Next
        Return lWaive
    End Function

    ''' <summary>Before a waive is committed its line shows the disbursement's outstanding amount, and its Balance that amount less the pending waive, taken off once.</summary>
    <Fact>
    Public Sub APendingWaivesBalanceTakesItsAmountOffOnce()
        Using lWaive As ucCaseFeeWaive = WaiveOf({40D})
            ' Columns 4 and 7 of the disbursement lines are Outstanding and Balance.
            Dim lRow As Integer = lWaive.fgDISB.Rows.Fixed
            ' Worked example: for a total fee of 100, Outstanding shows 100 and Balance shows 100
            ' - 40 = 60, with the pending waive taken off once.
            Assert.Equal({lWaive.CaseFee.TotalFee, lWaive.CaseFee.TotalFee - 40D}, {CDec(lWaive.fgDISB(lRow, 4)), CDec(lWaive.fgDISB(lRow, 7))})
        End Using
    End Sub

    ''' <summary>A pending waive's amount typed again replaces its disbursement lines, and the commit stores that amount once on the fee, its disbursement and its line.</summary>
    <Fact>
    Public Sub APendingWaivesAmountTypedAgainReplacesItsLines()
        Using lWaive As ucCaseFeeWaive = WaiveOf({40D, 60D})
            ' After 40 then 60 are typed, one disbursement line remains, and column 6 shows 60.
            Assert.Equal({1D, 60D}, {CDec(lWaive.fgDISB.Rows.Count - lWaive.fgDISB.Rows.Fixed), CDec(lWaive.fgDISB(lWaive.fgDISB.Rows.Fixed, 6))})
            ' The waive needs a reason, code IND, before the commit.
            lWaive.CurrentCaseFeeWaive.WaiveReasonID = CourtGlobal.Globals.WaiveReasons.GetByCode("IND").WaiveReasonID
            lWaive.CommitChanges()
            ' The commit stores 60 on the fee, 60 in total on its disbursements, and 60 in total
            ' on the waive's disbursement lines, whose column is cast to decimal.
            Assert.Equal({60D, 60D, 60D}, {CDec(CaseActionsTests.Scalar("SELECT WaivedAmount FROM tblCaseFee WHERE CaseFeeID = @CaseID", lWaive.CaseFee.CaseFeeID)),
                                            CDec(CaseActionsTests.Scalar("SELECT SUM(WaivedAmount) FROM tblCaseFeeDisbursement WHERE CaseFeeID = @CaseID", lWaive.CaseFee.CaseFeeID)),
                                            CDec(CaseActionsTests.Scalar("SELECT SUM(CAST(d.AmountWaived_Article5 AS decimal(18, 2))) FROM tblCaseFeeWaiveDisbursement d JOIN tblCaseFeeWaive w ON w.CaseFeeWaiveID = d.CaseFeeWaiveID WHERE w.CaseFeeID = @CaseID", lWaive.CaseFee.CaseFeeID))})
        End Using
    End Sub

End Class

''' <summary>
''' A pending waive deleted before any commit.
''' </summary>
<Collection("Court")>
Public Class PendingWaiveDeleteTests

    ''' <summary>A waive deleted before it is committed takes nothing off the fee's waived amount or its disbursements', which never held it.</summary>
    <Fact>
    Public Sub APendingWaiveDeletedLeavesTheWaivedAmounts()
        Using lWaive As ucCaseFeeWaive = PendingWaiveTests.WaiveOf({40D})
            ' Delete asks for confirmation, and MessagesOf answers Yes.
            CourtFixture.MessagesOf(Sub() CaseTabsTests.ToolClick(lWaive, lWaive.btnDelete), DialogResult.Yes)
            ' ISNULL maps missing amounts to 0. Both stored waived amounts stay 0 because the
            ' waive was never committed.
            Assert.Equal({0D, 0D}, {CDec(CaseActionsTests.Scalar("SELECT ISNULL(WaivedAmount, 0) FROM tblCaseFee WHERE CaseFeeID = @CaseID", lWaive.CaseFee.CaseFeeID)),
                                    CDec(CaseActionsTests.Scalar("SELECT ISNULL(SUM(WaivedAmount), 0) FROM tblCaseFeeDisbursement WHERE CaseFeeID = @CaseID", lWaive.CaseFee.CaseFeeID))})
        End Using
    End Sub

End Class
