' The audit of the case screen's records as the program shows it: a case's changed field in its
' Case History and a deleted note in the case's audit tree.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Shares the "Court" xUnit collection with every other class in these files, so none of their
''' tests run in parallel with each other. Each test makes a fresh case and opens it on the one main
''' window.
''' </summary>
<Collection("Court")>
Public Class CaseAuditTests

    ''' <summary>A case's field changed and saved shows in the case screen's Case History, from its old value to the new.</summary>
    <Fact>
    Public Sub ACasesChangedFieldIsInItsCaseHistory()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' The two saves give two history entries. The first goes from an empty CaseStyle to "State
        ' v. Before", and the second goes from there to "State v. After".
        lForm.CaseObject.CaseStyle = "State v. Before"
        lForm.CaseObject.Save()
        lForm.CaseObject.CaseStyle = "State v. After"
        lForm.CaseObject.Save()
        Dim lRows As New List(Of String)
        ' WithDialog gets two lambdas. The second raises the private toolbar handler with
        ' btnCaseHistory as the clicked item. The first reads the frmCaseHistory that this click
        ' shows, then closes it.
        AdminTesting.WithDialog(Of frmCaseHistory)(Sub(d)
                                                      Application.DoEvents()
                                                      ' Starts at 1, which skips row 0, the grid's fixed
                                                      ' header row.
                                                      For r As Integer = 1 To d.fgHistory.Rows.Count - 1
                                                          ' Each row becomes its Field, Changed From and
                                                          ' Changed To values joined by single spaces. An
                                                          ' empty Changed From leaves two spaces, as in
                                                          ' "CaseStyle  State v. Before".
                                                          lRows.Add(String.Join(" ", {"Field", "Changed From", "Changed To"}.Select(Function(c) Convert.ToString(d.fgHistory(r, c)))))
                                                      Next
                                                      d.Close()
                                                  End Sub, Sub() GetType(frmCaseInformation).GetMethod("ToolStrip_ItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.utbMainToolbar, New ToolStripItemClickedEventArgs(lForm.btnCaseHistory)}))
        ' The newest change is listed first, so the change from Before to After comes ahead of the
        ' first save's change from empty.
        Assert.Equal({"CaseStyle State v. Before State v. After", "CaseStyle  State v. Before"}, lRows)
    End Sub

    ''' <summary>A note deleted on the Notes tab is listed as deleted under the notes of the case's audit tree.</summary>
    <Fact>
    Public Sub ANoteDeletedOnItsTabIsDeletedInTheCasesAuditTree()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' The Notes tab is selected first, and its ucNotes is then looked for inside pnlNotes.
        lForm.utcCase.Tabs("ucNotes").Selected = True
        Dim lNotes As ucNotes = lForm.pnlNotes.Controls.OfType(Of ucNotes).Single
        ' utmMain_ToolClick is not public, so it is reached by reflection and reused for both Add
        ' and Delete.
        Dim lClick = GetType(ucNotes).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAdd)})
        ' Row 1 is the first row under the header, where the note just added sits. Delete acts on
        ' this current row.
        lNotes.fg.Row = 1
        ' The note's ID is read from the row's UserData before the delete takes the row away.
        Dim lNoteID As Integer = CType(lNotes.fg.Rows(1).UserData, cCaseNote).CaseNoteID
        ' The delete's confirmation is answered with Yes.
        CourtFixture.MessagesOf(Sub() lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnDelete)}), DialogResult.Yes)
        Dim lDeleted As String() = Nothing
        AdminTesting.WithDialog(Of frmViewAuditTree)(Sub(d)
                                                        Dim lGrid = d.ucAudit.ugAudit
                                                        ' The audit grid's tblCaseNote row is made active;
                                                        ' the row is found by its "Table Name" column.
                                                        lGrid.ActiveRow = lGrid.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).First(Function(r) CStr(CType(r.ListObject, DataRowView)("Table Name")) = "tblCaseNote")
                                                        ' Each entry of the child_tblCaseNote table in the
                                                        ' grid's DataSet becomes its ID and Data, joined by
                                                        ' a space.
                                                        lDeleted = CType(lGrid.DataSource, DataSet).Tables("child_tblCaseNote").Rows.Cast(Of DataRow).Select(Function(r) r("ID").ToString & " " & r("Data").ToString).ToArray
                                                        d.Close()
                                                    End Sub, Sub() CourtGlobal.ShowAuditTree(lForm.CaseObject))
        ' Only the one note is listed, and it is marked "(DELETED)" after its ID.
        Assert.Equal({lNoteID & " (DELETED)"}, lDeleted)
    End Sub

End Class

<Collection("Court")>
Public Class DocketNumberingTests

    ''' <summary>Dockets entered one after another on the Dockets tab are numbered in the grid's first column from the newest down.</summary>
    <Fact>
    Public Sub DocketsEnteredOnTheDocketsTabAreNumberedFromTheNewestDown()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' Selecting the tab and pumping messages lets the tab page build its controls before they
        ' are searched.
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        Application.DoEvents()
        ' A breadth-first walk over the control tree. The list grows as it is read by index, and
        ' the loop ends once i catches up with the list's length. Integer.MaxValue is only an
        ' upper bound for the loop.
        Dim lAll As New List(Of Control) From {lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage}
        For i As Integer = 0 To Integer.MaxValue
            If i >= lAll.Count Then Exit For
            lAll.AddRange(lAll(i).Controls.Cast(Of Control))
        Next
        ' First ucCaseDocketGrid2 found anywhere under the Dockets tab page.
        Dim lGrid As ucCaseDocketGrid2 = lAll.OfType(Of ucCaseDocketGrid2).First
        ' Three dockets are entered in the same way, one after another, with the same text.
        For i As Integer = 1 To 3
            CourtFixture.MessagesOf(Sub()
                                        ' Cell (1, 5) of the new-docket grid is the one edited.
                                        ' The docket text goes into its DocketTextBox editor.
                                        lGrid.fgNewDocket.Select(1, 5)
                                        lGrid.fgNewDocket.StartEditing(1, 5)
                                        lGrid.DocketTextBox.Text = "Motion filed"
                                        ' CheckDocketCode is given a Return key. When it returns
                                        ' False, the edit is committed with FinishEditing instead.
                                        If Not lGrid.DocketTextBox.CheckDocketCode(New KeyEventArgs(Keys.Return)) Then lGrid.fgNewDocket.FinishEditing()
                                    End Sub)
        Next
        ' The range starts at 0, so every row counts and exactly three are expected. In each row,
        ' Counter must equal the docket's DocketSequenceNumber, newest first: 3, 2, 1.
        Assert.Equal({"3 3", "2 2", "1 1"}, Enumerable.Range(0, lGrid.fgDockets.Rows.Count).Select(Function(r) Convert.ToString(lGrid.fgDockets.Rows(r).Item("Counter")) & " " & CType(lGrid.fgDockets.Rows(r).UserData, cCaseDocket).DocketSequenceNumber))
    End Sub

End Class

<Collection("Court")>
Public Class PetitionsTabsAndLiensOverflowTests

    ''' <summary>A case of the seeded court type shows its Petitions and Emails tabs, which its presentation names.</summary>
    <Fact>
    Public Sub ACaseOfTheSeededCourtTypeShowsItsPetitionsAndEmailsTabs()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' NewCase makes a case of court type 1. Both tab keys must be visible on its screen.
        Assert.Equal({True, True}, {lForm.utcCase.Tabs("ucPetitions").Visible, lForm.utcCase.Tabs("ucCaseEmails").Visible})
    End Sub

    ''' <summary>Manage Liens clicked in the Fees tab's toolbar overflow (a narrow window) opens the lien dialog.</summary>
    <Fact>
    Public Sub ManageLiensInTheFeesToolbarOverflowOpensItsDialog()
        ' The fees tab is built inside this host form of fixed size; the Using block disposes it
        ' at the end.
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(CaseTabsTests.NewCase(), "ucCaseFeesGrid", lHost)
            Dim lShown As Boolean = False
            ' OnItemClicked is protected on ToolStrip. Calling it on the overflow button's
            ' drop-down with the Lien item acts as a click in the overflow menu.
            CaseTabsTests.OnDialog(Of frmLienJudgement)(Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid.utmMain.OverflowButton.DropDown, {New ToolStripItemClickedEventArgs(lGrid.Lien)}),
                                                        Sub(f)
                                                            ' Set only if a frmLienJudgement actually appears.
                                                            lShown = True
                                                            f.Close()
                                                        End Sub)
            Assert.True(lShown)
        End Using
    End Sub

End Class

<Collection("Court")>
Public Class CaseFeesLienTests

    ''' <summary>The Fees tab of a case opened from the case search, selected as the user clicks it.</summary>
    Friend Shared Function FeesTab(ByVal pForm As frmCaseInformation) As ucCaseFeesGrid
        ' Selecting the tab and pumping messages puts the grid in pnlGridFeesControl. Single
        ' throws if it is missing or there is more than one.
        pForm.utcCase.Tabs("ucCaseFeesGrid").Selected = True
        Application.DoEvents()
        Return pForm.pnlGridFeesControl.Controls.OfType(Of ucCaseFeesGrid).Single
    End Function

    ''' <summary>A stored case with FINE and COST assessed.</summary>
    Friend Shared Function CaseWithTwoFees() As cCase
        Dim lCase As cCase = CaseSearchTests.NewCase()
        For Each lCode As String In {"FINE", "COST"}
            ' Each fee is looked up by its code and added to the case. CreateDisbursements runs
            ' before the fee is marked Assessed.
            With lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode(lCode).FeeID)
                .CreateDisbursements(Nothing)
                .Assessed = True
            End With
        Next
        ' One save stores both fees, so the case has them when it is reopened.
        lCase.Save()
        Return lCase
    End Function

    ''' <summary>A judgment made from the Fees tab's Manage Liens on a fee other than the selected one shows at once in that fee's Lien column.</summary>
    <Fact>
    Public Sub AJudgmentMadeInManageLiensShowsInTheFeesLienColumn()
        Dim lNew As cCase = CaseWithTwoFees()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lNew.CaseID)
        Dim lGrid As ucCaseFeesGrid = FeesTab(lForm)
        ' Ordered by CaseFeeID so that lFees(0) and lFees(1) name the same two fees in every grid.
        Dim lFees As cCaseFee() = lForm.CaseObject.CaseFees.Cast(Of cCaseFee).OrderBy(Function(f) f.CaseFeeID).ToArray
        ' Matches a row by reference on its UserData. The grids must therefore hold the very
        ' cCaseFee objects of CaseObject.CaseFees, or Single throws.
        Dim lRowOf = Function(pGrid As C1.Win.C1FlexGrid.C1FlexGrid, pFee As cCaseFee) pGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) r.UserData Is pFee)
        ' The first fee is selected, so the lien below is made on the fee that is not selected.
        lGrid.fgFees.Row = lRowOf(lGrid.fgFees, lFees(0)).Index
        CaseTabsTests.OnDialog(Of frmLienJudgement)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.Lien),
                                                    Sub(f)
                                                        CaseTabsTests.OnDialog(Of frmAddLien)(Sub() CaseTabsTests.ToolClick(f.CaseLienControl, f.CaseLienControl.btnAdd),
                                                                                              Sub(a)
                                                                                                  ' Checks column 0 of the second fee's row in the Add
                                                                                                  ' Lien grid, then confirms with OK.
                                                                                                  lRowOf(a.fg, lFees(1))(0) = True
                                                                                                  a.btnOK.PerformClick()
                                                                                              End Sub)
                                                        f.btnOK.PerformClick()
                                                    End Sub)
        ' Read straight after OK without reopening the case: the first fee shows 0 in LienAmount
        ' and the second shows its TotalFee.
        Assert.Equal({0D, lFees(1).TotalFee}, lFees.Select(Function(f) CDec(lRowOf(lGrid.fgFees, f)(ucCaseFeesGrid.FeeCols.LienAmount))))
    End Sub

    ''' <summary>A judgment vacated from the Fees tab's Manage Liens leaves the fee's Lien column at once.</summary>
    <Fact>
    Public Sub AJudgmentVacatedInManageLiensLeavesTheFeesLienColumn()
        Dim lNew As cCase = CaseSearchTests.NewCase()
        Dim lNewFee As cCaseFee = lNew.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("FINE").FeeID)
        lNewFee.CreateDisbursements(Nothing)
        lNewFee.Assessed = True
        lNew.Save()
        ' The lien is made in code, before the case is opened, so the Fees tab starts out with a
        ' lien on the fee.
        lNew.CaseLiens.AddLien(Date.Today, Date.Today, New List(Of cCaseFee) From {lNewFee}, Nothing, 0.05D, "", False)
        Dim lGrid As ucCaseFeesGrid = FeesTab(CaseSearchTests.OpenCase(lNew.CaseID))
        ' Matches by CaseFeeID rather than by object. Being a lambda, it is run again for each
        ' read, so the second read finds whichever row holds the fee at that time.
        Dim lRow = Function() lGrid.fgFees.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) TypeOf r.UserData Is cCaseFee AndAlso CType(r.UserData, cCaseFee).CaseFeeID = lNewFee.CaseFeeID)
        Dim lShown As Decimal = CDec(lRow()(ucCaseFeesGrid.FeeCols.LienAmount))
        CaseTabsTests.OnDialog(Of frmLienJudgement)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.Lien),
                                                    Sub(f)
                                                        ' The vacate's confirmation is answered with Yes,
                                                        ' then the dialog is closed with OK.
                                                        CourtFixture.MessagesOf(Sub() CaseTabsTests.ToolClick(f.CaseLienControl, f.CaseLienControl.btnVacate), DialogResult.Yes)
                                                        f.btnOK.PerformClick()
                                                    End Sub)
        ' Before the vacate the column shows the fee's TotalFee, and after it 0.
        Assert.Equal({lNewFee.TotalFee, 0D}, {lShown, CDec(lRow()(ucCaseFeesGrid.FeeCols.LienAmount))})
    End Sub

End Class

<Collection("Court")>
Public Class ManageWaivesScreenTests

    ''' <summary>Manage Waives from the Fees tab opens whole on the screen, its OK and Cancel buttons on it.</summary>
    <Fact>
    Public Sub ManageWaivesFitsTheScreen()
        Dim lGrid As ucCaseFeesGrid = CaseFeesLienTests.FeesTab(CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID))
        Dim lScreen As Drawing.Rectangle, lShown As New List(Of Drawing.Rectangle)
        CaseTabsTests.OnDialog(Of frmManageWaives)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.managewaives),
                                                   Sub(f)
                                                       ' The working area of the screen the dialog is on,
                                                       ' which leaves out any taskbar.
                                                       lScreen = Screen.FromControl(f).WorkingArea
                                                       ' The form's bounds and both buttons' screen
                                                       ' rectangles are taken, and Cancel closes the
                                                       ' dialog.
                                                       lShown.AddRange({f.Bounds, f.btnOK.RectangleToScreen(f.btnOK.ClientRectangle), f.btnCancel.RectangleToScreen(f.btnCancel.ClientRectangle)})
                                                       f.btnCancel.PerformClick()
                                                   End Sub)
        ' Each rectangle must lie wholly inside the working area. Its ToString names the one that
        ' does not.
        Assert.All(lShown, Sub(r) Assert.True(lScreen.Contains(r), r.ToString))
    End Sub

End Class

<Collection("Court")>
Public Class PrintMenuSecondCaseTests

    ''' <summary>Print > Case Events on a second case, the first case's report still open, shows the second case's events.</summary>
    <Fact>
    Public Sub ThePrintMenusReportOfASecondCaseShowsItsOwnEvents()
        ' Relative paths then resolve from the test output folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' The new party's ID goes into the case numbers below, which keeps them apart from those
        ' of other runs.
        Dim lJudge As Integer = NewParty("JDG", "Secondjudge")
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Dim lShown As New List(Of String)
        For Each lEvent In {"Arraignment", "Pretrial"}
            ' The number carries the event name's length, so the two cases get different numbers:
            ' P2-11-<judge> for Arraignment and P2-8-<judge> for Pretrial.
            NewCase("P2-" & lEvent.Length & "-" & lJudge, "OPEN", lJudge, #7/2/2031 9:00:00 AM#, lEvent)
            ' The case is found again by its number and opened as the active case before the Print
            ' menu is used.
            CaseSearchTests.OpenCase(CInt(Exec("SELECT CaseID FROM tblCase WHERE CaseNumber = @p0", "P2-" & lEvent.Length & "-" & lJudge)))
            Dim lItem As ToolStripItem = lMain.mnuPrint.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Case Events")
            ' OnDropDownItemClicked is protected, so Case Events is clicked by reflection. No
            ' message may appear.
            Assert.Empty(CourtFixture.MessagesOf(Sub() GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lMain.mnuPrint, {New ToolStripItemClickedEventArgs(lItem)})))
            ' The last frmReport open is the one this click made. The first report stays open
            ' while the second is printed.
            lShown.Add(String.Join(vbLf, CalendarsAndReportsTests.Viewer(Application.OpenForms.OfType(Of frmReport).Last).Controls.OfType(Of TextBox).Single.Lines))
        Next
        ' ToList takes a copy, because disposing a report changes Application.OpenForms.
        For Each lReport In Application.OpenForms.OfType(Of frmReport).ToList
            lReport.Dispose()
        Next
        ' The second report must show its own Pretrial event, with nothing from the first case.
        Assert.Contains("Pretrial", lShown(1))
        Assert.DoesNotContain("Arraignment", lShown(1))
    End Sub

End Class
