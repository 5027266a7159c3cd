' The Tools menu's actions on the open case, clicked as frmMain dispatches them: the security
' flags, consolidation, copies of dockets and cases, transfers, e-mail, screen print, refresh.
Imports System.Windows.Forms
Imports CaseSecurity = CourtConstants.CaseSecurity
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Drives the court application's case windows the way a user would, then checks what each action
''' stored in the database and left on screen. Menu, toolbar, grid and key handlers are called
''' through reflection on their private handlers, so no real mouse input is needed. Any dialog an
''' action opens is answered by a callback through AdminTesting.WithDialog, and the message boxes
''' shown along the way are collected with CourtFixture.MessagesOf and answered with a given result.
''' The first class's shared helpers (Tool, Scalar, NewCaseWithDockets, ToolDialog) are reused by
''' the later classes, and CaseToolsMenuTests adds its own Click helper that also watches for error
''' windows. Every class is in the xUnit "Court" collection, so its tests run one at a time against
''' the same main form, its open case tabs and the shared global settings.
''' </summary>
<Collection("Court")>
Public Class CaseActionsTests

    ''' <summary>The Tools menu's item clicked, as the menu hands its click on to frmMain.</summary>
    Friend Shared Sub Tool(ByVal pItem As Func(Of frmMain, ToolStripItem))
        ' The click acts on whatever case tab is active in the shared main form. Callers must
        ' Activate the intended case window first, or the action falls on a tab left open by an
        ' earlier test.
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' Invokes the main form's private utmMain_ToolClick with mnuTools as the sender, so the
        ' real dispatch code runs without the menu being opened. The selector receives the form
        ' instance so it can name any of its items. If the handler is renamed, GetMethod returns
        ' Nothing and the Invoke call throws.
        GetType(frmMain).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lMain, {lMain.mnuTools, New ToolStripItemClickedEventArgs(pItem(lMain))})
    End Sub

    Friend Shared Function Scalar(ByVal pSQL As String, ByVal pCaseID As Integer) As Object
        Dim lCmd = CourtGlobal.Database.GetCommand(pSQL)
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", pCaseID))
        Return CourtGlobal.Database.ExecuteScalar(lCmd)
    End Function

    ''' <summary>
    ''' Each text becomes one docket dated today, saved in argument order before the case is
    ''' returned. With no texts, the case has no dockets.
    ''' </summary>
    Friend Shared Function NewCaseWithDockets(ParamArray pTexts As String()) As cCase
        Dim lCase As cCase = CaseSearchTests.NewCase()
        For Each lText As String In pTexts
            ' The docket points at the new case by CaseID, so the case must already have its ID
            ' when this runs.
            Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = Date.Today, .DocketText = lText}
            lDocket.Save()
        Next
        Return lCase
    End Function

    ''' <summary>The item clicked with its dialog handled by pOnDialog; the message boxes shown meanwhile, each answered Yes.</summary>
    Friend Shared Function ToolDialog(Of T As Form)(ByVal pItem As Func(Of frmMain, ToolStripItem), ByVal pOnDialog As Action(Of T)) As List(Of String)
        ' WithDialog runs pOnDialog on the T dialog that the Tools click opens, and MessagesOf
        ' wraps the whole click. The returned list holds every message box shown, each answered
        ' Yes, in the order they appeared.
        Return CourtFixture.MessagesOf(Sub() AdminTesting.WithDialog(Of T)(pOnDialog, Sub() Tool(pItem)), DialogResult.Yes)
    End Function

    Private Shared Function ActiveCase() As frmCaseInformation
        ' Used after Copy Case and Transfer Case, which leave the new case as the active tab. The
        ' cast throws if the active tab holds some other kind of form.
        Return CType(CaseSearchTests.MainForm.utMDI.ActiveTab.Form, frmCaseInformation)
    End Function

    <Fact>
    Public Sub EachSecurityActionConfirmsAndStoresItsFlagOnTheOpenCase()
        ' A fresh case for each test keeps security flags set by other tests from affecting this
        ' one.
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' Activation makes this the active tab, which is the one the Tools clicks act on.
        lForm.Activate()
        ' Each Tools button is paired with the CaseSecurity value it must store. The refusal check
        ' after the loop expects the case to be left VOR Required, the value in the last pair
        ' listed.
        For Each lAction In New Dictionary(Of Func(Of frmMain, ToolStripItem), CaseSecurity) From {
            {Function(m) m.btnSeal, CaseSecurity.Sealed}, {Function(m) m.btnExpunge, CaseSecurity.Expunged},
            {Function(m) m.btnConfidential, CaseSecurity.Confidential}, {Function(m) m.btnHideFromWeb, CaseSecurity.HideFromWeb},
            {Function(m) m.btnVORRequired, CaseSecurity.VORRequired}}
            ' Resets the in-memory case to public before each action. Otherwise the flag stored by
            ' the previous pass could make the next action be refused, as the sealing after the
            ' loop shows.
            lForm.CaseObject.SetPublic()
            ' Yes answers the confirmation box. Without it the action would store nothing.
            Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() Tool(lAction.Key), DialogResult.Yes)
            ' The confirmation must be the only box shown; an extra warning or error box would
            ' make this fail.
            Assert.Single(lShown)
            ' Collected messages read "caption: text", so the string begins with the caption "Are
            ' you sure?" followed by the question.
            Assert.StartsWith("Are you sure?: Are you sure", lShown(0))
            ' Reads the flag back from tblCase and compares it as an integer, so the enum and the
            ' stored column only need to agree numerically.
            Assert.Equal(CInt(lAction.Value), CInt(Scalar("SELECT CaseSecurity FROM tblCase WHERE CaseID = @CaseID", lForm.CaseID)))
        Next
        ' The case is VOR Required: sealing it is refused and leaves it as it was.
        Dim lRefused As List(Of String) = CourtFixture.MessagesOf(Sub() Tool(Function(m) m.btnSeal), DialogResult.Yes)
        ' Exactly one box is shown: the refusal, with no confirmation before it.
        Assert.Single(lRefused)
        Assert.StartsWith("Cannot Seal Case: ", lRefused(0))
        ' The stored flag is still VORRequired, so the refused seal wrote nothing.
        Assert.Equal(CInt(CaseSecurity.VORRequired), CInt(Scalar("SELECT CaseSecurity FROM tblCase WHERE CaseID = @CaseID", lForm.CaseID)))
    End Sub

    <Fact>
    Public Sub UnSealingAsksASupervisorsReasonAndOpensTheCaseAgain()
        ' Starts from a fresh case that has never been sealed.
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.Activate()
        ' Sealing the in-memory case makes the Seal button act as Un-Seal.
        lForm.CaseObject.SealCase()
        ' The dialog handler first presses OK with an empty reason to raise the reason warning,
        ' then types a reason and presses OK again. Both boxes land in the returned list.
        Dim lShown As List(Of String) = ToolDialog(Of frmOverride)(Function(m) m.btnSeal, Sub(d)
                                                                                          d.btnOK.PerformClick()
                                                                                          d.txtOverrideReason.Text = "Sealed in error"
                                                                                          d.btnOK.PerformClick()
                                                                                      End Sub)
        ' The order is fixed: the un-seal question, answered Yes, then the empty-reason warning
        ' from the override dialog. The question quotes the case number.
        Assert.Equal({"Un-Seal Case: Are you sure you want to un-seal case# " & lForm.CaseObject.CaseNumber & "?", "Invalid Override Reason: You must enter an override reason."}, lShown)
        ' Un-sealing returns the stored flag to Normal.
        Assert.Equal(CInt(CaseSecurity.Normal), CInt(Scalar("SELECT CaseSecurity FROM tblCase WHERE CaseID = @CaseID", lForm.CaseID)))
        ' The override reason is stored in tblOverride, keyed by the case ID in SourceTableID and
        ' the override type "Un-Seal Case".
        Assert.Equal("Sealed in error", Scalar("SELECT OverrideReason FROM tblOverride WHERE SourceTableID = @CaseID AND OverrideType = 'Un-Seal Case'", lForm.CaseID))
    End Sub

    <Fact>
    Public Sub CopyDocketsCopiesTheCheckedDocketsOfAnotherOpenCase()
        ' The source case has two dockets, so leaving one out of the copy can be detected.
        Dim lFrom As cCase = NewCaseWithDockets("FIRST ENTRY", "SECOND ENTRY")
        Dim lTo As cCase = CaseSearchTests.NewCase()
        ' The source only has to be open: Copy Dockets offers the open cases in its combo box.
        CaseSearchTests.OpenCase(lFrom.CaseID)
        ' The target is opened and activated last, so it is the case the dockets are copied into.
        CaseSearchTests.OpenCase(lTo.CaseID).Activate()
        Assert.Empty(ToolDialog(Of frmCopyDockets)(Function(m) m.btnCopyDockets, Sub(d)
                                                                                     ' Picks the source from the offered open cases by
                                                                                     ' CaseID. Single throws if it is missing or listed
                                                                                     ' twice.
                                                                                     d.cboOpenCases.SelectedItem = d.cboOpenCases.Items.Cast(Of cCase).Single(Function(c) c.CaseID = lFrom.CaseID)
                                                                                     ' Unticks the Select cell of the SECOND ENTRY row,
                                                                                     ' so only FIRST ENTRY should be copied.
                                                                                     d.fgDockets.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) CStr(r("DocketText")) = "SECOND ENTRY")("Select") = False
                                                                                     d.btnOk.PerformClick()
                                                                                 End Sub))
        ' Exactly one docket arrived, which proves the unticked one was left out.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE CaseID = @CaseID", lTo.CaseID)))
        ' With only one docket on the target, Scalar's single-value read is unambiguous.
        Assert.Equal("FIRST ENTRY", Scalar("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @CaseID", lTo.CaseID))
    End Sub

    <Fact>
    Public Sub CopyCaseRefusesAnEmptyCourtTypeThenOpensTheCopyWithItsDockets()
        ' The source has exactly one docket, whose text is looked for on the copy.
        Dim lCase As cCase = NewCaseWithDockets("COPIED ENTRY")
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        Dim lShown As List(Of String) = ToolDialog(Of frmCopyCase)(Function(m) m.btnCopyCase, Sub(d)
                                                                                          ' The first OK with no court type chosen must raise
                                                                                          ' the "No CourtType Selected" box and leave the
                                                                                          ' dialog open.
                                                                                          d.btnOk.PerformClick()
                                                                                          ' Chooses the source's own court type, so the copy
                                                                                          ' can go through.
                                                                                          d.cboCourtType.SelectedValue = lCase.CourtTypeID
                                                                                          d.btnOk.PerformClick()
                                                                                      End Sub)
        ' The only message shown is the court-type warning from the first OK.
        Assert.Equal({"No CourtType Selected: Please select a courttype."}, lShown)
        ' The active tab is now the new copy, not the source.
        Assert.NotEqual(lCase.CaseID, ActiveCase.CaseID)
        ' The copy's single docket carries the source docket's text.
        Assert.Equal("COPIED ENTRY", Scalar("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @CaseID", ActiveCase.CaseID))
    End Sub

    <Fact>
    Public Sub TransferCaseOpensTheNewCaseAndLinksTheOldOneToIt()
        ' One docket is used to check that transferring moves the dockets onto the new case.
        Dim lCase As cCase = NewCaseWithDockets("TRANSFERRED ENTRY")
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        ' Assert.Empty requires the transfer to show no message box at all.
        Assert.Empty(ToolDialog(Of frmTransferCase)(Function(m) m.btnTransferCase, Sub(d)
                                                                                       d.cboCourtType.SelectedValue = lCase.CourtTypeID
                                                                                       d.btnOk.PerformClick()
                                                                                   End Sub))
        ' The old case's TransferredToCaseID points at the case now active, the one the transfer
        ' created.
        Assert.Equal(ActiveCase.CaseID, CInt(Scalar("SELECT TransferredToCaseID FROM tblCase WHERE CaseID = @CaseID", lCase.CaseID)))
        ' The new case holds the old case's docket text.
        Assert.Equal("TRANSFERRED ENTRY", Scalar("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @CaseID", ActiveCase.CaseID))
    End Sub

    <Fact>
    Public Sub SendEmailFilesTheMailAndRecordsItOnTheOpenCase()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        ' The mail pickup directory where sent mail is expected to be written as a file.
        Dim lOutbox As String = FENRIZA.Shared.Email.Mapi.MailPickupDirectory
        ' Counts the files present beforehand, treating a missing directory as zero, so files left
        ' by earlier runs don't matter.
        Dim lBefore As Integer = If(IO.Directory.Exists(lOutbox), IO.Directory.GetFiles(lOutbox).Length, 0)
        ' No message box may appear while the mail is sent.
        Assert.Empty(CourtFixture.MessagesOf(Sub() Tool(Function(m) m.btnSendEmail)))
        ' Exactly one new file appeared. If the directory still doesn't exist, GetFiles throws and
        ' the test fails.
        Assert.Equal(lBefore + 1, IO.Directory.GetFiles(lOutbox).Length)
        ' One tblCaseEmail row records the mail against this case.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM tblCaseEmail WHERE CaseID = @CaseID", lCase.CaseID)))
    End Sub

    <Fact>
    Public Sub RefreshCasesIsRefusedWhileCaseTabsAreOpen()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        ' With a case tab open, Close Open Cases shows only this refusal.
        Assert.Equal({"Cannot Close Open Cases: Please close all tabs before closing cases in memory."}, CourtFixture.MessagesOf(Sub() Tool(Function(m) m.btnCloseOpenCases)))
        ' The case stays in the global open-cases list, so nothing was closed from memory.
        Assert.True(CourtGlobal.Globals.OpenCases.Contains(lCase.CaseID))
    End Sub

End Class

' The case Tools menu's copies, the custom case list's toolbar and the Dockets tab.
<Collection("Court")>
Public Class CaseCopiesAndDocketTextTests

    <Fact>
    Public Sub CopyCaseLeavesOutADocketUntickedInItsGrid()
        ' Two dockets: one kept and one to leave out of the copy.
        Dim lCase As cCase = CaseActionsTests.NewCaseWithDockets("KEPT ENTRY", "LEFT ENTRY")
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        Assert.Empty(CaseActionsTests.ToolDialog(Of frmCopyCase)(Function(m) m.btnCopyCase, Sub(d)
                                                                                               d.cboCourtType.SelectedValue = lCase.CourtTypeID
                                                                                               ' Finds the LEFT ENTRY row by its DocketText cell.
                                                                                               ' Single throws if the text is missing or repeated.
                                                                                               Dim lRow As C1.Win.C1FlexGrid.Row = d.fgDockets.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) CStr(r("DocketText")) = "LEFT ENTRY")
                                                                                               ' The test relies on StartEditing on the Select cell
                                                                                               ' acting as one click on its tick box, which unticks
                                                                                               ' that docket.
                                                                                               d.fgDockets.StartEditing(lRow.Index, d.fgDockets.Cols("Select").Index)
                                                                                               d.btnOk.PerformClick()
                                                                                           End Sub))
        ' The copy is left as the active tab, so its CaseID is read from there.
        Dim lCopy As Integer = CType(CaseSearchTests.MainForm.utMDI.ActiveTab.Form, frmCaseInformation).CaseID
        Assert.NotEqual(lCase.CaseID, lCopy)
        ' The only docket copied is the ticked one.
        Assert.Equal("KEPT ENTRY", CaseActionsTests.Scalar("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @CaseID", lCopy))
        ' The count confirms LEFT ENTRY was not copied as well.
        Assert.Equal(1, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE CaseID = @CaseID", lCopy)))
    End Sub

    ''' <summary>Ticking the docket again ticks the whole grid; unticking it once more leaves it out of the copy.</summary>
    <Fact>
    Public Sub CopyCaseLeavesOutADocketTickedAgainThenUnticked()
        ' Same setup as the previous test, so the two differ only in the number of clicks.
        Dim lCase As cCase = CaseActionsTests.NewCaseWithDockets("KEPT ENTRY", "LEFT ENTRY")
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        Assert.Empty(CaseActionsTests.ToolDialog(Of frmCopyCase)(Function(m) m.btnCopyCase, Sub(d)
                                                                                               d.cboCourtType.SelectedValue = lCase.CourtTypeID
                                                                                               Dim lRow As C1.Win.C1FlexGrid.Row = d.fgDockets.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) CStr(r("DocketText")) = "LEFT ENTRY")
                                                                                               ' Three toggles in a row: per the summary, the first
                                                                                               ' unticks the row, the second ticks the whole grid,
                                                                                               ' and the third unticks the row again.
                                                                                               For lClick As Integer = 1 To 3
                                                                                                   d.fgDockets.StartEditing(lRow.Index, d.fgDockets.Cols("Select").Index)
                                                                                               Next
                                                                                               d.btnOk.PerformClick()
                                                                                           End Sub))
        Dim lCopy As Integer = CType(CaseSearchTests.MainForm.utMDI.ActiveTab.Form, frmCaseInformation).CaseID
        ' One docket copied, so after three clicks the row still ends up left out.
        Assert.Equal(1, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseDocket WHERE CaseID = @CaseID", lCopy)))
    End Sub

    <Fact>
    Public Sub ACustomCaseListsListButtonInItsToolbarOverflowTurnsBetweenCaseAndList()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' Opens the custom case list by its QueryID. CInt throws if no tblQuery row has that key.
        lMain.OpenList(CInt(CourtTestData.Exec("SELECT QueryID FROM tblQuery WHERE QueryKey = 'CustomCaseList'")))
        ' Takes the last list-mode case window, the one just opened, in case earlier tests left
        ' other lists open.
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.List)
        Dim lArgs As New CaseSearchEventArgs
        ' Two new cases, so that one is still left after Remove Case.
        lArgs.CaseIDs.AddRange({CaseSearchTests.NewCase().CaseID, CaseSearchTests.NewCase().CaseID})
        ' Calls the private AddCasesToList handler with a Nothing sender, as a case search would
        ' raise it.
        GetType(frmCaseInformation).GetMethod("AddCasesToList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lList, {Nothing, lArgs})
        ' With cases added, the window shows the list.
        Assert.Equal(frmCaseInformation.eViewMode.List, lList.ViewMode)
        Dim lOverflow As ToolStripDropDown = lList.utbList.OverflowButton.DropDown
        ' Raises ItemClicked on the overflow drop-down itself, as clicking the Details item inside
        ' the overflow does. This checks that the window handles clicks coming from its overflow
        ' too.
        Dim lClick = Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lOverflow, {New ToolStripItemClickedEventArgs(lList.btnDetails)})
        lClick()
        ' One click switches to the case detail view.
        Assert.Equal(frmCaseInformation.eViewMode.Detail, lList.ViewMode)
        ' The detail shows the case on the list grid's current row.
        Assert.Equal(CInt(lList.fgList.Rows(lList.fgList.Row)("CaseID")), lList.CaseID)
        ' A second click on the same item switches back to the list.
        lClick()
        Assert.Equal(frmCaseInformation.eViewMode.List, lList.ViewMode)
        ' Remove Case clicked on a case opened from the list shows the list without it.
        lClick()
        ' Invokes the list toolbar's ToolStrip_ItemClicked handler with Remove Case.
        PartiesEventsTests.ToolClick(lList, lList.btnRemoveCase2, "ToolStrip_ItemClicked")
        ' Data rows are the grid's rows minus its fixed header rows: with one header and one case
        ' left, 2 − 1 = 1.
        Assert.Equal(1, lList.fgList.Rows.Count - lList.fgList.Rows.Fixed)
        ' After removal the list grid is what is showing.
        Assert.True(lList.fgList.Visible)
    End Sub

    <Fact>
    Public Sub ADocketsTextOpensForEditingWithTheTextItHolds()
        Dim lCase As cCase = CaseActionsTests.NewCaseWithDockets("MOTION FILED BY DEFENDANT")
        ' OpenCase is not activated here; this test works only on the Dockets tab's own grid.
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' Selects the Dockets tab before its control is looked up, so the control has been shown.
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        ' Reaches the docket grid control through the tab page's first control. Single requires
        ' exactly one such control there.
        Dim lTab As ucCaseDocketGridControl = lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage.Controls(0).Controls.OfType(Of ucCaseDocketGridControl).Single
        Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = lTab.CaseDocketGrid.fgDockets
        ' The first data row sits at index Rows.Fixed. StartEditing returns True only if an editor
        ' actually opened on the DocketText cell.
        Assert.True(lGrid.StartEditing(lGrid.Rows.Fixed, ucCaseDocketGrid2.eColumnNameFGCol.DocketText))
        ' The editor box opens holding the docket's stored text.
        Assert.Equal("MOTION FILED BY DEFENDANT", lTab.CaseDocketGrid.DocketTextBox.Text)
        lGrid.FinishEditing(True)
        ' After editing ends, the stored docket text is unchanged.
        Assert.Equal("MOTION FILED BY DEFENDANT", CaseActionsTests.Scalar("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @CaseID", lCase.CaseID))
    End Sub

    ''' <summary>A different docket code picked in a docket row's lookup fills in that code's docket text.</summary>
    <Fact>
    Public Sub ADocketCodePickedInTheLookupFillsInItsDocketText()
        ' Takes the first two docket codes that have docket text. If fewer than two exist,
        ' lCodes(1) throws.
        Dim lCodes As cDocketCode() = CourtGlobal.Globals.DocketCodes.Cast(Of cDocketCode).Where(Function(c) c.DocketText <> "").Take(2).ToArray
        ' A stand-alone docket row control for a docket with the first code. Using disposes the
        ' control when the test ends.
        Using lRow As New ucCaseDocket(New cCaseDocket(CourtGlobal.Database) With {.DocketCodeID = lCodes(0).DocketCodeID})
            ' The lookup dialog is answered with the second code and OK.
            Assert.Empty(CourtFixture.MessagesOf(Sub() AdminTesting.WithDialog(Of FENRIZA.DradaNo.frmLookup)(Sub(l)
                                                                                                                  l.SelectedValue = lCodes(1).DocketCodeID
                                                                                                                  l.DialogResult = DialogResult.OK
                                                                                                              End Sub, Sub() GetType(ucCaseDocket).GetMethod("txtDocketCode_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lRow, {lRow.txtDocketCode, New KeyEventArgs(CourtGlobal.CourtKeys.DoLookup)}))))
            ' Picking a different code replaces the row's text with that code's docket text.
            Assert.Equal(lCodes(1).DocketText, lRow.txtDocketText.Text)
        End Using
    End Sub

    ''' <summary>Down in a docket row's text steps the selection to the entry before it, one entry per key.</summary>
    <Fact>
    Public Sub DownInADocketRowsTextStepsOneEntry()
        ' A new cCase instance is loaded from the database, so the control sees the three saved
        ' dockets.
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lCase.Load(CaseActionsTests.NewCaseWithDockets("FIRST", "SECOND", "THIRD").CaseID)
        ' A visible host form of fixed size, so the docket controls are created and laid out
        ' before keys are sent.
        Using lHost As New Form With {.Width = 1000, .Height = 700}
            Dim lControl As New ucCaseDocketsControl(lCase) With {.Dock = DockStyle.Fill}
            lHost.Controls.Add(lControl)
            lHost.Show()
            ' The dockets list control is looked up by its control name inside pnlDockets.
            Dim lDockets As ucCaseDockets = CType(lControl.pnlDockets.Controls("ucDockets"), ucCaseDockets)
            ' The starting position is read rather than assumed, so the check works whichever
            ' docket is selected first.
            Dim lFrom As Integer = lCase.CaseDockets.IndexOf(lDockets.SelecteducCaseDocket.CaseDocket)
            ' Calls the protected Control.OnKeyDown on the selected row's text box, as one press
            ' of Down would.
            Assert.Empty(CourtFixture.MessagesOf(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lDockets.SelecteducCaseDocket.txtDocketText, {New KeyEventArgs(Keys.Down)})))
            ' (lFrom + 2) Mod 3 is one entry back with wrap-around among three dockets: from 1 it
            ' expects 0, and from 0 it expects 2. This proves one key press moves exactly one
            ' entry.
            Assert.Equal((lFrom + 2) Mod 3, lCase.CaseDockets.IndexOf(lDockets.SelecteducCaseDocket.CaseDocket))
        End Using
    End Sub

End Class

' The Fees tab's fee groups and the judge and documents that Copy Case, Transfer Case and Copy Dockets carry.
<Collection("Court")>
Public Class FeeGroupsAndCopiesTests

    <Fact>
    Public Sub AddFeeGroupListsTheCourtTypesGroupsAndAddsTheChosenGroupsFees()
        ' Uses CaseTabsTests' case, which the Tab helper below hosts on its own.
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' Filled inside the dialog callback, then checked once the dialog has closed.
        Dim lListed As String() = Nothing
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            ' Hosts the case's Fees tab control on the test form.
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            Assert.Empty(CourtFixture.MessagesOf(Sub() AdminTesting.WithDialog(Of FENRIZA.DradaNo.frmLookup)(Sub(l)
                                                                     ' The lookup's data source is the fee group list
                                                                     ' offered for the case's court type.
                                                                     Dim lGroups As cFeeGroups = CType(l.DataSource, cFeeGroups)
                                                                     lListed = lGroups.Select(Function(g) g.FeeGroupDescription).ToArray
                                                                     ' Picks "Court Cost" if it is offered. Otherwise the
                                                                     ' lookup is cancelled, so the listing assertion
                                                                     ' below still reports what was offered.
                                                                     Dim lChosen As cFeeGroup = lGroups.FirstOrDefault(Function(g) g.FeeGroupDescription = "Court Cost")
                                                                     If lChosen IsNot Nothing Then l.SelectedValue = lChosen.FeeGroupID
                                                                     l.DialogResult = If(lChosen Is Nothing, DialogResult.Cancel, DialogResult.OK)
                                                                 End Sub, Sub() lGrid.mnuAddFees.DropDownItems("AddFeeGroup").PerformClick())))
        End Using
        ' Exactly these two groups, in this order, are offered for the court type.
        Assert.Equal({"Court Cost", "Fine"}, lListed)
        ' Choosing Court Cost added a fee with code COST to the case.
        Assert.Equal("COST", CaseActionsTests.Scalar("SELECT f.FeeCode FROM tblCaseFee cf JOIN tblFee f ON f.FeeID = cf.FeeID WHERE cf.CaseID = @CaseID", lCase.CaseID))
    End Sub

    <Fact>
    Public Sub CopyCaseOffersTheCourtTypesJudgeAndMakesThemTheCopysJudge()
        Dim lCase As cCase = CaseActionsTests.NewCaseWithDockets("JUDGED ENTRY")
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        ' The party ID of the seeded judge. CInt throws if no party has that code.
        Dim lJudge As Integer = CInt(CourtGlobal.Database.ExecuteScalar("SELECT PartyID FROM tblParty WHERE PartyCode = 'JUDGE1'"))
        Dim lSteps As Integer() = Nothing
        Assert.Empty(CaseActionsTests.ToolDialog(Of frmCopyCase)(Function(m) m.btnCopyCase, Sub(d)
                                                                                               d.cboCourtType.SelectedValue = lCase.CourtTypeID
                                                                                               ' FirstOrDefault leaves the combo empty if the judge
                                                                                               ' is not offered, and the judge assertions below
                                                                                               ' then fail.
                                                                                               d.cboJudge.SelectedItem = d.cboJudge.Items.Cast(Of cPartyJudge).FirstOrDefault(Function(j) j.PartyID = lJudge)
                                                                                               d.btnOk.PerformClick()
                                                                                               ' The copy-step icons are read after OK, once the
                                                                                               ' copy has run.
                                                                                               lSteps = d.lvCopy.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex).ToArray
                                                                                           End Sub))
        ' Each step of the copy list is marked done as the copy goes through it.
        Assert.Equal({2, 2, 2, 2, 2, 2}, lSteps)
        ' The copy is the active tab after Copy Case.
        Dim lCopy As frmCaseInformation = CType(CaseSearchTests.MainForm.utMDI.ActiveTab.Form, frmCaseInformation)
        ' The chosen judge is stored on the copied case.
        Assert.Equal(lJudge, CInt(CaseActionsTests.Scalar("SELECT JudgeID FROM tblCase WHERE CaseID = @CaseID", lCopy.CaseID)))
        ' The copy's window shows the seeded judge's display name.
        Assert.Equal("Baker, Ann", lCopy.lblJudgeName.Text)
    End Sub

    <Fact>
    Public Sub CopyDocketsCarriesTheDocketsDocuments()
        Dim lFrom As cCase = CaseSearchTests.NewCase()
        ' The docket is built unsaved so a document can be attached before the save.
        Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lFrom.CaseID, .DocketDate = Date.Today, .DocketText = "FILED MOTION"}
        ' A three-byte image is enough to compare bytes on the copy.
        lDocket.Documents.Add(New cDocument(CourtGlobal.Database) With {.DocumentImage = {1, 2, 3}, .DocumentExtension = "tif", .DocumentSequence = 1, .PageSequence = 1})
        ' Saving the docket stores the document with it.
        lDocket.Save()
        Dim lTo As cCase = CaseSearchTests.NewCase()
        ' The source only needs to be open to be offered; the target is activated last so it
        ' receives the copy.
        CaseSearchTests.OpenCase(lFrom.CaseID)
        CaseSearchTests.OpenCase(lTo.CaseID).Activate()
        Assert.Empty(CaseActionsTests.ToolDialog(Of frmCopyDockets)(Function(m) m.btnCopyDockets, Sub(d)
                                                                                                     d.cboOpenCases.SelectedItem = d.cboOpenCases.Items.Cast(Of cCase).Single(Function(c) c.CaseID = lFrom.CaseID)
                                                                                                     d.btnOk.PerformClick()
                                                                                                 End Sub))
        ' Joins documents to dockets through SourceTableID and SourceTableName. The Byte() result
        ' is widened to Integer so it compares element by element with {1, 2, 3}.
        Assert.Equal({1, 2, 3}, CType(CaseActionsTests.Scalar("SELECT d.DocumentImage FROM tblDocument d JOIN tblCaseDocket c ON c.CaseDocketID = d.SourceTableID AND d.SourceTableName = 'tblCaseDocket' WHERE c.CaseID = @CaseID", lTo.CaseID), Byte()).Select(Function(b) CInt(b)))
    End Sub

    ''' <summary>Next Case clicked in the toolbar's overflow moves one case on, also after the case screen was refreshed (as a dialog refreshes it under Mono).</summary>
    <Fact>
    Public Sub NextCaseInTheOverflowMovesOneCaseAfterARefresh()
        ' Three new cases; the test expects Next Case from the first to reach the second.
        Dim lCases As cCase() = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCases(0).CaseID)
        ' Two refreshes before the click, per the summary, to reproduce the state a dialog's
        ' refresh leaves behind.
        lForm.Refresh()
        lForm.Refresh()
        ' The overflow drop-down of the main toolbar, where Next Case is clicked.
        Dim lOverflow As ToolStripDropDown = lForm.utbMainToolbar.OverflowButton.DropDown
        ' Raises ItemClicked on the overflow with Next Case. Any messages shown are collected and
        ' ignored.
        CourtFixture.MessagesOf(Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lOverflow, {New ToolStripItemClickedEventArgs(lForm.btnNextCase)}))
        ' The number is read before the window closes.
        Dim lShown As String = lForm.CaseObject.CaseNumber
        ' Closing before the assertion means a failed check does not leave this window open for
        ' later tests.
        lForm.Close()
        Assert.Equal(lCases(1).CaseNumber, lShown)
    End Sub

End Class

' The case screen's Tools menu and toolbar items, clicked as a user clicks them.
<Collection("Court")>
Public Class CaseToolsMenuTests

    ''' <summary>The case toolbar's item clicked on the case window, with its dialog handled by pOnDialog (a supervisor override given a reason); the message boxes shown meanwhile, answered Yes; no error window or request for another user's rights may show.</summary>
    Private Shared Function Click(Of T As Form)(ByVal pForm As frmCaseInformation, ByVal pItem As ToolStripItem, ByVal pOnDialog As Action(Of T)) As List(Of String)
        ' Titles of any error or rights windows that appear during the click, checked after it
        ' returns.
        Dim lErrors As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, so it still fires while the click's modal
        ' dialogs run their own message loops. Using stops and disposes it afterwards.
        Using lTimer As New Timer With {.Interval = 100}
            AddHandler lTimer.Tick, Sub()
                                        ' ToList copies the open forms first, because closing a
                                        ' form while enumerating Application.OpenForms would
                                        ' change the collection.
                                        For Each f In Application.OpenForms.OfType(Of FENRIZA.DradaNo.frmShowError).ToList
                                            lErrors.Add(f.Text)
                                            f.Close()
                                        Next
                                        ' Only visible rights windows count, since a hidden
                                        ' instance is not shown to the user.
                                        For Each f In Application.OpenForms.OfType(Of frmOverrideRights).Where(Function(o) o.Visible).ToList
                                            lErrors.Add(f.Text)
                                            f.Close()
                                        Next
                                        ' Override dialogs with an empty reason get one and are
                                        ' confirmed. Dialogs already given a reason by pOnDialog
                                        ' are left alone, so one isn't confirmed twice.
                                        For Each f In Application.OpenForms.OfType(Of frmOverride).Where(Function(o) o.Visible AndAlso o.txtOverrideReason.Text = "").ToList
                                            f.txtOverrideReason.Text = "Tried by the tests"
                                            f.btnOK.PerformClick()
                                        Next
                                    End Sub
            ' Started before the click, so it is already watching when the first dialog appears.
            lTimer.Start()
            ' Invokes the case window's private ToolStrip_ItemClicked, with the item's Owner as
            ' the sender and the item as the clicked item.
            Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() AdminTesting.WithDialog(Of T)(pOnDialog, Sub() GetType(frmCaseInformation).GetMethod("ToolStrip_ItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pForm, {pItem.Owner, New ToolStripItemClickedEventArgs(pItem)})), DialogResult.Yes)
            ' Any error or rights window recorded fails the test, even if the action's own checks
            ' would pass.
            Assert.Empty(lErrors)
            Return lShown
        End Using
    End Function

    ''' <summary>Relate Cases stores the other case with a relationship from its list; Related Cases then lists it with that relation and opens with no error.</summary>
    <Fact>
    Public Sub RelatedCasesListsTheCaseRelatedWithItsRelationship()
        ' The other case only needs to exist; it is related by ID and number.
        Dim lOther As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        Click(Of frmRelateCases)(lForm, lForm.btnRelateCases, Sub(d)
                                                                  ' Adds a new row to the dialog's data source for the
                                                                  ' case being related.
                                                                  Dim lRow = d.NewRelatedCasesUltraDataSource.Rows.Add
                                                                  lRow("CaseID") = lOther.CaseID
                                                                  lRow("CaseNumber") = lOther.CaseNumber
                                                                  ' Uses the first entry of the grid's Relationship
                                                                  ' value list, which the last assertion expects to
                                                                  ' show as COMPANION.
                                                                  lRow("Relationship") = d.NewRelatedCasesUltraGrid.DisplayLayout.Bands(0).Columns("Relationship").ValueList.ValueListItems(0).DataValue
                                                                  d.OkButton.PerformClick()
                                                              End Sub)
        Dim lListed As Object() = Nothing
        Click(Of frmRelatedCase)(lForm, lForm.btnRelatedCases, Sub(d)
                                                                   ' Reads row 1 of the Related Cases grid, where the
                                                                   ' related case is expected, then closes the dialog.
                                                                   lListed = {d.fgRelated(1, "Case Number"), d.fgRelated(1, "Relation")}
                                                                   d.Close()
                                                               End Sub)
        ' The listed case is the other case, shown with its relation.
        Assert.Equal({lOther.CaseNumber, "COMPANION"}, lListed)
    End Sub

    ''' <summary>Edit Case Number (after the supervisor's override) builds the number from the sequence typed: another case's number is refused, a free one is stored with its sequence.</summary>
    <Fact>
    Public Sub EditCaseNumberRefusesAnotherCasesNumberAndStoresANewSequencesNumber()
        Dim lOther As cCase = CaseSearchTests.NewCase()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Offsets the new sequence by 800000 so it differs from the other case's. For example,
        ' sequence 37 gives 800037.
        Dim lSequence As Integer = 800000 + lCase.CaseSequenceNumber
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lShown As List(Of String) = Click(Of frmEditCaseNumber)(lForm, lForm.btnEditCaseNumber, Sub(d)
                                                                                                        ' The fields must be unlocked before the sequence
                                                                                                        ' can be edited.
                                                                                                        d.btnUnlockAllFields.PerformClick()
                                                                                                        d.txtSequenceNumber.Text = lOther.CaseSequenceNumber.ToString
                                                                                                        ' The first OK uses the other case's sequence, which
                                                                                                        ' rebuilds an existing case number and must be
                                                                                                        ' refused.
                                                                                                        d.btnOK.PerformClick()
                                                                                                        d.txtSequenceNumber.Text = lSequence.ToString
                                                                                                        ' The second OK uses the free sequence, which must
                                                                                                        ' be stored.
                                                                                                        d.btnOK.PerformClick()
                                                                                                    End Sub)
        ' Only the refusal is shown; the successful save raises no box.
        Assert.Single(lShown)
        ' The refusal names the clashing number built from the other case's sequence.
        Assert.StartsWith("Cannot Save Case Number Changes: Case Number " & lOther.CaseNumber & " already exists.", lShown(0))
        Assert.Equal(lSequence, CInt(CaseActionsTests.Scalar("SELECT CaseSequenceNumber FROM tblCase WHERE CaseID = @CaseID", lCase.CaseID)))
        ' The stored number ends with the sequence padded to six digits: 800037 formats as
        ' "800037", and 42 would be "000042".
        Assert.EndsWith("-CT-" & lSequence.ToString("000000"), CStr(CaseActionsTests.Scalar("SELECT CaseNumber FROM tblCase WHERE CaseID = @CaseID", lCase.CaseID)))
    End Sub

    ''' <summary>Add Case Alert with no alert type chosen stores nothing; with a type chosen it stores an active alert of that type.</summary>
    <Fact>
    Public Sub AddCaseAlertStoresNoAlertWithoutAType()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' OK with no alert type chosen.
        Click(Of frmAddCaseAlert)(lForm, lForm.btnAddCaseAlert, Sub(d) d.btnOk.PerformClick())
        ' A second Add Case Alert, this time with the type set.
        Click(Of frmAddCaseAlert)(lForm, lForm.btnAddCaseAlert, Sub(d)
                                                                    d.luCaseAlertType.SelectedCode = "FTA"
                                                                    d.btnOk.PerformClick()
                                                                End Sub)
        ' The stored active alert has the chosen type.
        Assert.Equal("FTA", CaseActionsTests.Scalar("SELECT CaseAlertType FROM tblCaseAlert WHERE CaseID = @CaseID AND Active = 1", lForm.CaseID))
        ' One row in all proves the first OK, without a type, stored nothing.
        Assert.Equal(1, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseAlert WHERE CaseID = @CaseID", lForm.CaseID)))
    End Sub

    ''' <summary>The toolbar's Division item on a case with a judge offers court type CT's divisions, and the one picked becomes the case's division.</summary>
    <Fact>
    Public Sub DivisionOffersTheCourtTypesDivisionsOnACaseWithAJudge()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Gives the case the seeded judge before opening it, since the summary ties the offered
        ' divisions to a case with a judge.
        lCase.JudgeID = CInt(CourtGlobal.Database.ExecuteScalar("SELECT PartyID FROM tblParty WHERE PartyCode = 'JUDGE1'"))
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lListed As String() = Nothing
        ' The toolbar item btnDistrict_Case is the Division item being checked.
        Click(Of FENRIZA.DradaNo.frmLookup)(lForm, lForm.btnDistrict_Case, Sub(l)
                                                                               Dim lDivisions As cDivisions = CType(l.DataSource, cDivisions)
                                                                               lListed = lDivisions.Select(Function(d) d.DivisionName).ToArray
                                                                               ' Picks the division with code CRIM. Single throws
                                                                               ' if it is missing or repeated.
                                                                               l.SelectedValue = lDivisions.Single(Function(d) d.DivisionCode = "CRIM").DivisionID
                                                                               l.DialogResult = DialogResult.OK
                                                                           End Sub)
        Assert.Contains("Civil Division", lListed)
        Assert.Contains("Criminal Division", lListed)
        ' The chosen division's ID becomes the in-memory case's DivisionID.
        Assert.Equal(CInt(CourtGlobal.Database.ExecuteScalar("SELECT DivisionID FROM tblDivision WHERE DivisionCode = 'CRIM'")), lForm.CaseObject.DivisionID)
    End Sub

    ''' <summary>Party Alerts on a case with a defendant: an alert added there offers the seeded party alerts in its named Alert column, and the one chosen is stored with the case.</summary>
    <Fact>
    Public Sub PartyAlertsOfferTheSeededAlertsAndTheOneChosenIsStored()
        ' A defendant party with one name, saved before it is attached to the case.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "ALERTED"
        lParty.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Adds the party to the case as DEF; saving the case stores the link.
        lCase.CaseParties.CreateNew("DEF").Party = lParty
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lOffered As String() = Nothing
        ' The Party Alerts label is passed as the toolbar item that is clicked.
        Click(Of frmManageCasePartyAlerts2)(lForm, lForm.lblPartyAlerts, Sub(d)
                                                                            ' Calls the private picAdd_Click to add an alert
                                                                            ' row, as clicking the add picture does.
                                                                            GetType(frmManageCasePartyAlerts2).GetMethod("picAdd_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d.picAdd, EventArgs.Empty})
                                                                            ' The Alert column's editor is a ComboBox whose data
                                                                            ' source holds the offered alerts.
                                                                            Dim lCombo As ComboBox = CType(d.fgAlert.Cols("Alert").Style.Editor, ComboBox)
                                                                            ' GetItemText gives each item's display text,
                                                                            ' including the empty first entry.
                                                                            lOffered = CType(lCombo.DataSource, IList).Cast(Of Object).Select(Function(i) lCombo.GetItemText(i)).ToArray
                                                                            ' Sets the new last row's Alert cell by its display
                                                                            ' text.
                                                                            d.fgAlert(d.fgAlert.Rows.Count - 1, "Alert") = "Violent history"
                                                                            ' Calls the private AfterEdit handler for column 1
                                                                            ' of that row, so the row takes the value as if the
                                                                            ' user had edited it.
                                                                            GetType(frmManageCasePartyAlerts2).GetMethod("fgAlert_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d.fgAlert, New C1.Win.C1FlexGrid.RowColEventArgs(d.fgAlert.Rows.Count - 1, 1)})
                                                                            d.btnOK.PerformClick()
                                                                        End Sub)
        ' Selects the Parties tab after the dialog closes.
        lForm.utcCase.Tabs("ucCaseParties").Selected = True
        ' A blank choice first, then the two seeded alerts in this order.
        Assert.Equal({"", "Violent history", "Escape risk"}, lOffered)
        ' The stored alert code for "Violent history" is VIOLENT.
        Assert.Equal("VIOLENT", CaseActionsTests.Scalar("SELECT a.PartyAlertCode FROM tblCasePartyAlert a INNER JOIN tblCaseParty cp ON cp.CasePartyID = a.CasePartyID WHERE cp.CaseID = @CaseID", lCase.CaseID))
    End Sub

    ''' <summary>An alert added for a party with a standing alert is the row selected, above the standing alert's row.</summary>
    <Fact>
    Public Sub AnAlertAddedBesideAStandingAlertIsTheOneSelected()
        ' The party carries a standing alert code before any case alert is added.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True, .PartyAlertCode = "ESCAPE"}
        lParty.PartyNames.Add().LastOrBusinessName = "STANDING"
        lParty.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.CaseParties.CreateNew("DEF").Party = lParty
        lCase.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lSelected As Object = Nothing
        Click(Of frmManageCasePartyAlerts2)(lForm, lForm.lblPartyAlerts, Sub(d)
                                                                            GetType(frmManageCasePartyAlerts2).GetMethod("picAdd_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d.picAdd, EventArgs.Empty})
                                                                            ' Reads the selected row's UserData right after Add.
                                                                            lSelected = d.fgAlert.Rows(d.fgAlert.Row).UserData
                                                                            d.btnOK.PerformClick()
                                                                        End Sub)
        ' The selected row carries a cCasePartyAlert object, the alert just added.
        Assert.IsType(Of cCasePartyAlert)(lSelected)
    End Sub

    ''' <summary>A case that another user has open shows that user's login in its Active Case Users bar (setting OtherUsersInCaseInterval, a time span).</summary>
    <Fact>
    Public Sub ACaseAnotherUserHasOpenNamesThatUser()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Scalar runs the INSERT: a row marking the seeded judge's party as having this case open
        ' from the machine 'OTHER'.
        CaseActionsTests.Scalar("INSERT INTO tblUserActiveCase (PartyID, CaseID, MachineName, CreateDate) SELECT PartyID, @CaseID, 'OTHER', GETDATE() FROM tblParty WHERE PartyCode = 'JUDGE1'", lCase.CaseID)
        ' The site's interval, set only here: the other tests' case screens run no timer.
        Dim lSetting As cSetting = CourtGlobal.Globals.Settings.CreateNew
        ' The setting's key and a thirty-second time span.
        lSetting.SettingKey = "OtherUsersInCaseInterval"
        lSetting.SettingValue = "00:00:30"
        lSetting.Save()
        ' Finally clears the value again even if the assertion fails, so later case windows run
        ' without the timer.
        Try
            Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
            ' The bar names the other user by login.
            Assert.Equal("Other Users: judge1", lForm.lblActiveCaseUsers.Text)
            ' Closed so its timer stops with the window.
            lForm.Close()
        Finally
            lSetting.SettingValue = ""
            lSetting.Save()
        End Try
    End Sub

    ''' <summary>A court docket's Primary Clerk button offers the users, and the clerk picked is stored on the hearing and named on the button.</summary>
    <Fact>
    Public Sub TheDocketsPrimaryClerkIsPickedFromTheUsersAndNamedOnItsButton()
        ' An event today at 10:00, used as a hearing.
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(10))
        ' Links a new case to the event as a hearing; Exec binds its arguments as @p0, @p1 and
        ' @p2.
        CourtTestData.Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, CaseSearchTests.NewCase().CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' Opens By Court Docket and picks this event in frmNextEvent2.
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        ' The newest court-docket window is the one just opened.
        Dim lDocket As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        ' The current user's party, picked as the clerk.
        Dim lClerk As Integer = CourtGlobal.CurrentUser.PartyID
        Click(Of FENRIZA.DradaNo.frmLookup)(lDocket, lDocket.btnPrimaryClerk, Sub(l)
                                                                               l.SelectedValue = lClerk
                                                                               l.DialogResult = DialogResult.OK
                                                                           End Sub)
        ' The event's ID is bound under the helper's @CaseID name to read tblEvent.
        Assert.Equal(lClerk, CInt(CaseActionsTests.Scalar("SELECT PrimaryClerkID FROM tblEvent WHERE EventID = @CaseID", lEvent.EventID)))
        ' The button shows the chosen user's display name.
        Assert.Equal(CourtGlobal.Globals.PartyUsers.GetByID(lClerk).DisplayName, lDocket.btnPrimaryClerk.Text)
    End Sub

    ''' <summary>Edit Participants on a court docket's case (its details shown) lists the case's parties, and the ones ticked become the hearing's participants.</summary>
    <Fact>
    Public Sub EditParticipantsOnADocketsCaseStoresThePartiesTicked()
        ' A defendant who should be listed as the only party of the case.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "PARTICIPANT"
        lParty.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.CaseParties.CreateNew("DEF").Party = lParty
        lCase.Save()
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(11))
        ' Links the case to a new event as a hearing, so it appears on that court docket.
        CourtTestData.Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' Opens the docket for this event, as in the previous test.
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Dim lDocket As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        ' Row 1 selects the docket's case, so its details show and Edit Participants acts on it.
        lDocket.fgList.Row = 1
        Dim lListed As String() = Nothing
        Click(Of frmEditCaseEventCaseParties)(lDocket, lDocket.btnEditParticipants, Sub(d)
                                                                                        ' The parties grid's data source is a DataTable
                                                                                        ' holding Name and IsParticipant columns.
                                                                                        Dim lTable As DataTable = CType(d.pnlMain.Controls.OfType(Of ucCaseEventCasePartiesGrid).Single.fgCaseParties.DataSource, DataTable)
                                                                                        lListed = lTable.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray
                                                                                        ' Ticks the first, and only, party.
                                                                                        lTable.Rows(0)("IsParticipant") = True
                                                                                        d.btnOk.PerformClick()
                                                                                    End Sub)
        ' Assert.Single returns the single listed name, which starts with the party's last name.
        Assert.StartsWith("PARTICIPANT", Assert.Single(lListed))
        ' One participant row exists for the case's hearing.
        Assert.Equal(1, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseEventCaseParty p INNER JOIN tblCaseEvent ce ON ce.CaseEventID = p.CaseEventID WHERE ce.CaseID = @CaseID", lCase.CaseID)))
    End Sub

End Class

' The case tabs: a bond's release undone.
<Collection("Court")>
Public Class BondReleaseUndoTests

    ''' <summary>A bond released on its case's fee and the release undone (a supervisor's reason given) lists the fee it paid no more: the payment was voided.</summary>
    <Fact>
    Public Sub AnUndoneReleaseListsTheFeeItPaidNoMore()
        ' Uses CaseTabsTests' case, hosted on its own below.
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' Call New…Save() saves a fee without keeping a variable: fee 1, assessed, with 100 total
        ' and 100 outstanding.
        Call New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID, .FeeID = 1, .Assessed = True, .TotalFee = 100, .AmountOutstanding = 100}.Save()
        Dim lListed As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            ' Hosts the case's bond management tab on the test form.
            Dim lTab As ucBondManagement = CaseTabsTests.Tab(Of ucBondManagement)(lCase, "ucBondManagement", lHost)
            ' Starts a new bond, which creates the bond editor read next.
            CaseTabsTests.ToolClick(lTab, lTab.btnStartNewBond)
            ' The bond editor is only reachable through the private _ucCaseBond property.
            Dim lBond As ucCaseBond = CType(GetType(ucBondManagement).GetProperty("_ucCaseBond", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lTab), ucCaseBond)
            lBond.txtBondAmount.Text = "300"
            ' WriteValue pushes the typed amount into the bound object without waiting for the box
            ' to lose focus.
            lBond.txtBondAmount.DataBindings(0).WriteValue()
            ' Posts the bond with its amount of 300.
            CaseTabsTests.ToolClick(lTab, lTab.btnPost)
            ' Release answers every message box No and confirms the release dialog with OK.
            CaseTabsTests.OnDialog(Of frmReleaseBond)(Sub() CourtFixture.MessagesOf(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnRelease), DialogResult.No), Sub(f) f.btnOK.PerformClick())
            ' Undo Release asks for a supervisor's override; the reason is typed and confirmed.
            CaseTabsTests.OnDialog(Of frmOverride)(Sub() CaseTabsTests.ToolClick(lTab, lTab.btnUndoRelease), Sub(f)
                                                                                                                f.txtOverrideReason.Text = "Released in error"
                                                                                                                f.btnOK.PerformClick()
                                                                                                            End Sub)
            ' Row 0 is the header, so the disbursement types are read from row 1 to the last row.
            For r As Integer = 1 To lBond.fgTransactions.Rows.Count - 1
                lListed.Add(CStr(lBond.fgTransactions(r, "DisburseType")))
            Next
        End Using
        ' No transaction is listed as Paid Fee, so the payment made by the release is gone.
        Assert.DoesNotContain("Paid Fee", lListed)
    End Sub

End Class

' The in-court Summary of a case's charges.
<Collection("Court")>
Public Class InCourtSummaryTests

    ''' <summary>Two charges added on the Charges tab show their counts 1 and 2 on the in-court Summary, which reads the prosecutor's sequence number.</summary>
    <Fact>
    Public Sub TheSummaryShowsTheCountsOfChargesAddedOnTheChargesTab()
        ' Charges are added through the Charges tab, not directly on the case.
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lCounts As New List(Of String)
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lCharges As ucCharges = CaseTabsTests.Tab(Of ucCharges)(lCase, "ucCharges", lHost)
            ' Two Add Charge clicks add two charges.
            CaseTabsTests.ToolClick(lCharges, lCharges.AddCharge)
            CaseTabsTests.ToolClick(lCharges, lCharges.AddCharge)
            ' A fresh cCase loaded from the database reads the charges as they were stored.
            Dim lReloaded As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
            lReloaded.Load(lCase.CaseID)
            ' The summary item is built on the reloaded case.
            Dim lSummary As New FENRIZA.Court.InCourt.ucSummaryCaseItem With {.CaseObject = lReloaded}
            ' Find with True searches nested controls, collecting every lblCount label.
            For Each lItem As Control In lSummary.Controls.Find("lblCount", True)
                lCounts.Add(lItem.Text)
            Next
        End Using
        ' Sorted before comparing, so the check doesn't depend on the summary's display order.
        Assert.Equal({"1", "2"}, lCounts.OrderBy(Function(c) c).ToArray)
    End Sub

End Class

' The Fees tab's Lien and Paid columns, and Transfer Fees on a fee under a lien.
<Collection("Court")>
Public Class FeesTabLienAndPaidTests

    ''' <summary>A stored case with FINE and COST assessed and one judgment on both.</summary>
    Private Shared Function CaseWithALienOnTwoFees() As cCase
        ' A stored case with FINE and COST, per the summary.
        Dim lCase As cCase = CaseFeesLienTests.CaseWithTwoFees()
        ' One lien over every fee of the case, dated today, with 0.05 as its decimal argument.
        lCase.CaseLiens.AddLien(Date.Today, Date.Today, lCase.CaseFees.Cast(Of cCaseFee).ToList, Nothing, 0.05D, "", False)
        Return lCase
    End Function

    ''' <summary>Transfer Fees on a fee under the case's lien takes the fee and its lien interest off that lien; the lien keeps the other fee.</summary>
    <Fact>
    Public Sub ATransferredFeeLeavesTheSourceCasesLien()
        Dim lFrom As cCase = CaseWithALienOnTwoFees()
        ' The CaseFeeID of the COST fee, the one to transfer.
        Dim lCost As Integer = lFrom.CaseFees.Single(Function(f) f.FeeCode = "COST").CaseFeeID
        ' Transfers only COST onto a new case.
        lFrom.TransferCaseFeesToNewCase(CaseSearchTests.NewCase(), New List(Of Integer) From {lCost})
        ' Expected: no lien link and no lien interest left for COST, and exactly one link, for
        ' FINE, still on the source case's lien.
        Assert.Equal({0, 0, 1}, {CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseLienCaseFee WHERE CaseFeeID = @CaseID", lCost)),
                                 CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseFeeInterest WHERE CaseLienID IS NOT NULL AND CaseFeeID = @CaseID", lCost)),
                                 CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseLienCaseFee k INNER JOIN tblCaseLien l ON l.CaseLienID = k.CaseLienID WHERE l.CaseID = @CaseID", lFrom.CaseID))})
    End Sub

    ''' <summary>Each fee under one judgment shows its own share in the Fees tab's Lien column, not the whole lien's amount.</summary>
    <Fact>
    Public Sub EachFeeUnderOneLienShowsItsOwnShare()
        ' Both fees sit under one lien.
        Dim lCase As cCase = CaseWithALienOnTwoFees()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            ' Each row is matched to its fee by UserData identity. Its Lien cell must equal that
            ' fee's own AmountOutstanding, not the lien's total.
            Assert.Equal(lCase.CaseFees.Select(Function(f) f.AmountOutstanding).ToArray,
                         lCase.CaseFees.Select(Function(f) CDec(lGrid.fgFees.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) r.UserData Is f)(ucCaseFeesGrid.FeeCols.LienAmount))).ToArray)
        End Using
    End Sub

    ''' <summary>Recalculate Disbursements on a fee whose total was updated splits its disbursements again to the new total.</summary>
    <Fact>
    Public Sub RecalculateDisbursementsSplitsAnUpdatedTotalAgain()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Adds a FINE fee and saves it, so it is stored before its total changes.
        Dim lFee As cCaseFee = lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("FINE").FeeID)
        lCase.Save()
        ' Changes the total in memory only, after the save.
        lFee.TotalFee = 250D
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            ' Selects the fee's row, since Recalculate Disbursements acts on the current row.
            lGrid.fgFees.Row = lGrid.fgFees.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) r.UserData Is lFee).Index
            ' The action asks for an override reason and confirms with message boxes, which are
            ' answered Yes.
            CourtFixture.MessagesOf(Sub() CaseTabsTests.OnDialog(Of frmOverride)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.RecalculateDisbursements),
                                                                                Sub(f)
                                                                                    f.txtOverrideReason.Text = "Total updated"
                                                                                    f.btnOK.PerformClick()
                                                                                End Sub), DialogResult.Yes)
        End Using
        ' Both the disbursement amounts and their outstanding amounts add up to the new total of
        ' 250.
        Assert.Equal({250D, 250D}, {lFee.CaseFeeDisbursements.Sum(Function(d) d.DisburseAmount), lFee.CaseFeeDisbursements.Sum(Function(d) d.AmountOutstanding)})
    End Sub

    ''' <summary>On a case with no interest the Fees tab hides the Interest column and shows Paid.</summary>
    <Fact>
    Public Sub TheFeesTabShowsPaidAndHidesInterestWhenNoFeeHasInterest()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = CaseTabsTests.Tab(Of ucCaseFeesGrid)(CaseSearchTests.NewCase(), "ucCaseFeesGrid", lHost)
            ' On a new case, Paid is visible and Interest is hidden.
            Assert.Equal({True, False}, {lGrid.fgFees.Cols(ucCaseFeesGrid.FeeCols.AmountPaid).Visible, lGrid.fgFees.Cols(ucCaseFeesGrid.FeeCols.InterestDue).Visible})
        End Using
    End Sub

End Class
''' <summary>
''' One case window action whose result is read straight from tblCase.
''' </summary>
<Collection("Court")>
Public Class RedactionFlagTests

    ''' <summary>Tools > Flag For Redaction on the case window is stored with the case, where scanning onto the case reads it.</summary>
    <Fact>
    Public Sub AFlagForRedactionIsStoredWithTheCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' Invokes the case window's private ToolStrip_ItemClicked directly, with the item's Owner
        ' as the sender, without CaseToolsMenuTests' error watcher.
        GetType(frmCaseInformation).GetMethod("ToolStrip_ItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.btnFlagForRedaction.Owner, New ToolStripItemClickedEventArgs(lForm.btnFlagForRedaction)})
        ' The case row's RedactionNeeded column is set.
        Assert.True(CBool(CaseActionsTests.Scalar("SELECT RedactionNeeded FROM tblCase WHERE CaseID = @CaseID", lForm.CaseObject.CaseID)))
    End Sub

End Class
''' <summary>
''' Checks a fee waive's split over the fee's disbursements.
''' </summary>
<Collection("Court")>
Public Class ManageWaivesDisbursementLinesTests

    ''' <summary>A new waive's amount shows its split over the fee's disbursements, each named by its GL account's description, in the lower grid at once.</summary>
    <Fact>
    Public Sub ANewWaivesAmountShowsItsDisbursementLines()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Adds a FINE fee to a new case.
        Dim lFee As cCaseFee = lCase.CaseFees.AddCaseFee(CourtGlobal.Globals.Fees.GetByFeeCode("FINE").FeeID)
        ' Creates the fee's disbursements before the save, so the waive has lines to split over.
        lFee.CreateDisbursements(Nothing)
        lCase.Save()
        ' A stand-alone waive control for the fee, disposed at End Using.
        Using lWaive As New ucCaseFeeWaive(lFee)
            Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' Clicks Add through the control's private utmMain_ToolClick to create a new waive
            ' row.
            GetType(ucCaseFeeWaive).GetMethod("utmMain_ToolClick", lFlags).Invoke(lWaive, {lWaive.utmMain, New ToolStripItemClickedEventArgs(lWaive.btnAdd)})
            ' Column 1 of the waives is their amount; columns 0 and 6 of the disbursement lines are their description and amount.
            lWaive.fgCFW(lWaive.fgCFW.Row, 1) = 40D
            ' Calls the private AfterEdit handler for the amount column, as finishing the edit
            ' would. The test expects this to refresh the lower grid at once.
            GetType(ucCaseFeeWaive).GetMethod("fgCFW_AfterEdit", lFlags).Invoke(lWaive, {lWaive.fgCFW, New C1.Win.C1FlexGrid.RowColEventArgs(lWaive.fgCFW.Row, 1)})
            ' The first data row of the lower grid carries the 40 entered.
            Assert.Equal(40D, CDec(lWaive.fgDISB(lWaive.fgDISB.Rows.Fixed, 6)))
            ' That line is named by its GL account's description.
            Assert.Equal("Court fines and costs", lWaive.fgDISB(lWaive.fgDISB.Rows.Fixed, 0))
        End Using
    End Sub

End Class
''' <summary>
''' Warrants added, refused and cancelled from a case's Active Process.
''' </summary>
<Collection("Court")>
Public Class ActiveProcessTests

    ''' <summary>A new case's General tab > Active Process > Add, the warrant screen given the type WAR and then pFinish.</summary>
    Private Shared Function WarrantTyped(ByVal pFinish As Action(Of frmAddEditWarrant), Optional ByVal pCase As cCase = Nothing) As frmCaseInformation
        ' Opens pCase if one is given, or else a new case.
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(If(pCase, CaseSearchTests.NewCase()).CaseID)
        ' Selects the General tab, which holds the Active Process grid.
        lForm.utcCase.Tabs("General").Selected = True
        ' The case window is searched for its one process-action grid. Single throws if there are
        ' none or several.
        Dim lGrid As ucProcessActionGrid = CaseDocumentsTests.Every(lForm).OfType(Of ucProcessActionGrid).Single
        ' The WAR process action type.
        Dim lType As cProcessActionType = CourtGlobal.Globals.ProcessActionTypes.Cast(Of cProcessActionType).Single(Function(t) t.ProcessActionTypeCode = "WAR")
        ' Clicks Add through the grid's handler named "toolClick" and handles the warrant dialog
        ' that opens.
        CaseTabsTests.OnDialog(Of frmAddEditWarrant)(Sub() CaseTabsTests.ToolClick(lGrid, lGrid.Add, "toolClick"),
                                                     Sub(f)
                                                         ' The type box lives inside the warrant dialog's
                                                         ' process action control.
                                                         Dim lTypeBox = CType(f.ucCaseProcessAction, ucCaseProcessAction).ttbProcessActionTypeID
                                                         ' Polls up to 100 times, 20 ms apart (about two
                                                         ' seconds), pumping messages until the type box has
                                                         ' its data binding. If it never gets one,
                                                         ' DataBindings(0) throws below.
                                                         For i As Integer = 1 To 100
                                                             If lTypeBox.DataBindings.Count > 0 Then Exit For
                                                             Threading.Thread.Sleep(20)
                                                             Application.DoEvents()
                                                         Next
                                                         lTypeBox.Value = lType.ProcessActionTypeID
                                                         ' WriteValue stores the type in the bound process
                                                         ' action at once, before pFinish acts on the dialog.
                                                         lTypeBox.DataBindings(0).WriteValue()
                                                         ' The caller decides how the dialog ends: OK, Close,
                                                         ' or OK with messages captured.
                                                         pFinish(f)
                                                     End Sub)
        Return lForm
    End Function

    ''' <summary>A warrant added from the General tab's Active Process marks the case as having an active process, stored with the case (the flag that Case Search, the cashier and in court read).</summary>
    <Fact>
    Public Sub AWarrantAddedOnTheGeneralTabMarksTheCase()
        ' Ends the warrant dialog with OK.
        Dim lForm As frmCaseInformation = WarrantTyped(Sub(f) f.btnOk.PerformClick())
        ' The stored case row has ActiveProcess set.
        Assert.True(CBool(CaseActionsTests.Scalar("SELECT ActiveProcess FROM tblCase WHERE CaseID = @CaseID", lForm.CaseObject.CaseID)))
    End Sub

    ''' <summary>A warrant whose type requires a charge, on a case with a charge and none ticked, asks for one.</summary>
    <Fact>
    Public Sub AWarrantWhoseTypeNeedsAChargeAsksForOneWhenNoneIsTicked()
        ' The shared global WAR type, whose RequireCaseCharge is changed only for this test.
        Dim lType As cProcessActionType = CourtGlobal.Globals.ProcessActionTypes.Cast(Of cProcessActionType).Single(Function(t) t.ProcessActionTypeCode = "WAR")
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' One charge on the case, left unticked on the warrant.
        lCase.CaseCharges.CreateNew().ChargeCount = 1
        lCase.Save()
        Dim lShown As List(Of String) = Nothing
        ' Set before the dialog opens and restored in Finally, so later tests see the type as not
        ' requiring a charge.
        lType.RequireCaseCharge = True
        Try
            WarrantTyped(Sub(f)
                             ' OK must be refused with a message. The dialog stays open, so it is
                             ' closed afterwards.
                             lShown = CourtFixture.MessagesOf(Sub() f.btnOk.PerformClick())
                             f.Close()
                         End Sub, lCase)
        Finally
            lType.RequireCaseCharge = False
        End Try
        ' The refusal is the only message shown.
        Assert.Equal({"Unable To Complete: You must choose a Case Charge."}, lShown)
    End Sub

    ''' <summary>A new warrant given a type and then closed from its title bar (Cancel is hidden once it is saved) leaves the case with no active process.</summary>
    <Fact>
    Public Sub ACancelledNewWarrantLeavesTheCaseWithoutAnActiveProcess()
        ' Types the warrant and then closes the dialog from its title bar.
        Dim lForm As frmCaseInformation = WarrantTyped(Sub(f) f.Close())
        ' The in-memory case is left without an active process.
        Assert.False(lForm.CaseObject.ActiveProcess)
    End Sub

    ''' <summary>A new warrant opened from in court and cancelled unlinks only its own charges: a charge of the case's other warrant keeps its link.</summary>
    <Fact>
    Public Sub ANewWarrantCancelledFromInCourtLeavesTheOtherWarrantsCharge()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' A case with one active process (status ACT) and no type, written directly to the
        ' database.
        CourtTestData.Exec("INSERT INTO tblCaseProcessAction (CaseID, ExecuteStatusCode) VALUES (@p0, 'ACT')", lCase.CaseID)
        ' A charge linked to that process through the largest CaseProcessActionID on the case.
        CourtTestData.Exec("INSERT INTO tblCaseCharge (CaseID, ChargeCount, CaseProcessActionID) SELECT @p0, 1, MAX(CaseProcessActionID) FROM tblCaseProcessAction WHERE CaseID = @p0", lCase.CaseID)
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' Opens a new warrant through the private InCourt_ShowProcessAction with the arguments -1
        ' and 0, then closes it at once.
        CaseTabsTests.OnDialog(Of frmAddEditWarrant)(Sub() GetType(frmCaseInformation).GetMethod("InCourt_ShowProcessAction", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lForm.CaseObject, -1, 0}), Sub(f) f.Close())
        ' ISNULL turns an unlinked charge into 0, so any nonzero value means the other warrant's
        ' charge kept its link.
        Assert.NotEqual(0, CInt(CourtTestData.Exec("SELECT ISNULL(CaseProcessActionID, 0) FROM tblCaseCharge WHERE CaseID = @p0", lCase.CaseID)))
    End Sub

    ''' <summary>Cancelling the details of one of a case's two warrants, as the court result's process does, unlinks only that warrant's charge.</summary>
    <Fact>
    Public Sub ACancelledWarrantLeavesTheOtherWarrantsChargeLinked()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' Two WAR warrants, W-1 and W-2, each with its own charge (counts 1 and 2) linked to it.
        For i As Integer = 1 To 2
            CourtTestData.Exec("INSERT INTO tblCaseProcessAction (CaseID, ProcessActionTypeID, WarrantNumber) SELECT @p0, ProcessActionTypeID, @p1 FROM tblProcessActionType WHERE ProcessActionTypeCode = 'WAR'", lCase.CaseID, "W-" & i)
            CourtTestData.Exec("INSERT INTO tblCaseCharge (CaseID, ChargeCount, CaseProcessActionID) SELECT @p0, @p1, MAX(CaseProcessActionID) FROM tblCaseProcessAction WHERE CaseID = @p0", lCase.CaseID, i)
        Next
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' Takes the first warrant by ID.
        Dim lFirst As cCaseProcessAction = lForm.CaseObject.CaseProcessActions.OrderBy(Function(p) p.CaseProcessActionID).First
        ' Shows the first warrant's details through the private ShowCaseProcessActionDetails and
        ' closes the dialog.
        CaseTabsTests.OnDialog(Of frmAddEditWarrant)(Sub() GetType(frmCaseInformation).GetMethod("ShowCaseProcessActionDetails", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lFirst}), Sub(f) f.Close())
        ' Exactly one charge is still linked, the second warrant's.
        Assert.Equal(1, CInt(CaseActionsTests.Scalar("SELECT COUNT(*) FROM tblCaseCharge WHERE CaseID = @CaseID AND CaseProcessActionID > 0", lCase.CaseID)))
    End Sub

End Class
