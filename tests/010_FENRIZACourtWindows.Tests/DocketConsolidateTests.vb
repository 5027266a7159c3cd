' Case > By Court Docket with cases on a hearing, Tools > Consolidate Open Cases on a case list and
' the court audio recorder of a case event, each as frmMain opens it.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Drives the court docket, a case event's recorder, consolidation, scanned-batch docket entry,
''' case e-mails, Send Email, the new docket's date cell and the imported-payments list through the
''' windows frmMain opens, all in the one logged-in session of the "Court" collection. Each test
''' seeds its own rows with CourtTestData.Exec and new cases, then checks what the screens show and
''' what SQL counts find. Message boxes are answered by CourtFixture.MessagesOf, whose "caption:
''' text" strings the assertions compare, and dialogs are handled through WithDialog while the click
''' that opens them runs. Windows of earlier tests stay open, so a window is taken as the last of
''' its kind.
''' </summary>
<Collection("Court")>
Public Class DocketConsolidateTests

    ''' <summary>Two new cases on a new hearing today (of a new judge); the hearing.</summary>
    Private Shared Function Hearing(ByRef pCases As cCase()) As cEvent
        ' The hearing starts at 8:00 today; the case events inserted below copy this start time.
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
        ' The event's judge is set to a new party of type JDG, whose ID NewParty returns, so each
        ' hearing gets a judge of its own.
        CourtTestData.Exec("UPDATE tblEvent SET JudgeID = @p0 WHERE EventID = @p1", CourtTestData.NewParty("JDG", "Docketjudge"), lEvent.EventID)
        ' Two cases per call, handed back through pCases because the function's own result is the
        ' event.
        pCases = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        For Each lCase As cCase In pCases
            ' Each case is put on the hearing by a tblCaseEvent row with the event's ID and start
            ' time, and it is these rows that tie the cases to the event's docket.
            CourtTestData.Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
        Next
        Return lEvent
    End Function

    ''' <summary>The docket of pEvent opened from Case > By Court Docket, the event picked in the event selection.</summary>
    Private Shared Function OpenDocket(ByVal pEvent As cEvent) As frmCaseInformation
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, pEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        ' Last, because docket windows opened by earlier tests in the session are still among the
        ' MDI children; the OpenMode filter skips case and list windows of the same type.
        Return lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
    End Function

    <Fact>
    Public Sub TheDocketListsTheHearingsCasesAndMovesBetweenThem()
        Dim lCases As cCase() = Nothing
        Dim lForm As frmCaseInformation = OpenDocket(Hearing(lCases))
        ' Row 0 is the grid's header, so Skip(1) leaves only the case rows; their CaseNumber cells
        ' are read in the order shown.
        Dim lNumbers = lForm.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Skip(1).Select(Function(r) CStr(r("CaseNumber"))).ToList
        ' The docket must hold exactly the hearing's two cases in ascending case-number order,
        ' since Assert.Equal compares the two sequences item by item.
        Assert.Equal(lCases.Select(Function(c) c.CaseNumber).OrderBy(Function(n) n), lNumbers)
    End Sub

    <Fact>
    Public Sub TheRecorderOfACaseEventFilesPlaysAndDeletesARecording()
        Dim lCases As cCase() = Nothing
        ' Only the cases are used here; the hearing gives the first case a case event for the
        ' recorder to file under.
        Hearing(lCases)
        ' The case window is searched recursively for its events grid; Single fails if the window
        ' holds none or more than one.
        Dim lGrid As ucCaseEventsGrid = CaseSearchTests.OpenCase(lCases(0).CaseID).Controls.Find("ucCaseEventsGrid", True).OfType(Of ucCaseEventsGrid).Single
        ' Row 1 is the first row under the header, the hearing's case event, which the recorder
        ' files its recording under.
        lGrid.fgCaseEvents.Row = 1
        ' ToolClick raises the grid's toolbar handler for btnRecorder, as a click on that tool
        ' would.
        PartiesEventsTests.ToolClick(lGrid, lGrid.btnRecorder, "utmMain_ToolClick")
        ' Single: a recorder left open by another test would make this fail, which is why the
        ' Finally below closes this one.
        Dim lRecorder As frmAudioRecorder = Application.OpenForms.OfType(Of frmAudioRecorder).Single
        ' Counts the documents filed under any case event of the case, joined on SourceTableName
        ' 'tblCaseEvent' and SourceTableID; the case ID is passed with it at each use.
        Const lCount As String = "SELECT COUNT(*) FROM tblDocument d JOIN tblCaseEvent ce ON ce.CaseEventID = d.SourceTableID AND d.SourceTableName = 'tblCaseEvent' WHERE ce.CaseID = @CaseID"
        Try
            ' With no recording chosen yet, Delete shows only the "No Recording Selected!" box.
            Assert.Equal({"No Recording Selected!: Please select a Recording before attempting to Delete."}, CourtFixture.MessagesOf(Sub() lRecorder.btnDelete.PerformClick()))
            ' Record shows the recorder's error box, yet the next line finds the label set to
            ' Recording, so recording goes on once the box is answered.
            Assert.Equal({"Digital Recorder Error: Digital Recorder is not installed correctly."}, CourtFixture.MessagesOf(Sub() lRecorder.btnRecord.PerformClick()))
            Assert.Equal("Recording", lRecorder.lblAction.Text)
            ' Stop files the recording: one document under the case event, and the grid becomes
            ' the header plus one row.
            CourtFixture.MessagesOf(Sub() lRecorder.btnStop.PerformClick())
            Assert.Equal(1, CaseEntryTests.Count(lCount, lCases(0).CaseID))
            Assert.Equal(2, lRecorder.fg.Rows.Count)
            ' Row 1 picks that only recording, for Play and then for Delete.
            lRecorder.fg.Row = 1
            CourtFixture.MessagesOf(Sub() lRecorder.btnPlay.PerformClick())
            Assert.Equal("Playing", lRecorder.lblAction.Text)
            ' Delete asks for confirmation; answered Yes, the document is removed and the count
            ' goes from 1 to 0.
            CourtFixture.MessagesOf(Sub() lRecorder.btnDelete.PerformClick(), DialogResult.Yes)
            Assert.Equal(0, CaseEntryTests.Count(lCount, lCases(0).CaseID))
        Finally
            ' Closed in Finally so that a failing assertion leaves no recorder open for the next
            ' test's Single.
            lRecorder.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConsolidateOpenCasesMovesTheListsCasesIntoTheSelectedOneAndRefusesAgain()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' Three cases: the one selected below becomes the target and the other two are
        ' consolidated into it.
        Dim lCases As cCase() = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        ' The second case gets a docket and, next line, a charge, both marked MOVED, to see where
        ' they end up.
        CourtTestData.Exec("INSERT INTO tblCaseDocket (CaseID, DocketText, DocketDate) VALUES (@p0, 'MOVED', GETDATE())", lCases(1).CaseID)
        CourtTestData.Exec("INSERT INTO tblCaseCharge (CaseID, InitialSequenceNumber, OBTSNumber) VALUES (@p0, 1, 'MOVED')", lCases(1).CaseID)
        ' The custom case list is opened by the QueryID that tblQuery holds for its key.
        lMain.OpenList(CInt(CourtTestData.Exec("SELECT QueryID FROM tblQuery WHERE QueryKey = 'CustomCaseList'")))
        ' The last list window, the one just opened.
        Dim lList As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.List)
        Assert.True(lMain.btnConsolidateOpenCases.Enabled)
        ' While the list holds no case, consolidation is refused with "Not enough cases".
        Assert.Equal({"Not enough cases: There are no cases to consolidate, please select more cases for the list"}, CourtFixture.MessagesOf(Sub() lMain.btnConsolidateOpenCases.PerformClick()))
        Dim lArgs As New CaseSearchEventArgs
        lArgs.CaseIDs.AddRange(lCases.Select(Function(c) c.CaseID))
        ' AddCasesToList is the list window's private handler; reflection calls it with no sender
        ' and a CaseSearchEventArgs carrying the three IDs.
        GetType(frmCaseInformation).GetMethod("AddCasesToList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lList, {Nothing, lArgs})

        ' Row 1, the first data row, is selected; its case becomes the consolidation's target.
        lList.fgList.Rows(1).Selected = True
        ' The list's order is not set by the test, so the target may be any of the three cases,
        ' and the counts below allow for each.
        Dim lTarget As Integer = CInt(lList.fgList.Rows(1)("CaseID"))
        WithDialog(Of frmConsolidateMultipleCase_New)(Sub(d)
                                                          Dim lWizard As ucCaseConsolidation = d.ConsolidationControl
                                                          ' Each Next button of the wizard in page order, then
                                                          ' Consolidate, then the dialog's Cancel to close it.
                                                          For Each lButton As Button In {lWizard.btnNextStart, lWizard.btnNextParties, lWizard.btnNextDockets, lWizard.btnNextCharges, lWizard.btnNextBonds, lWizard.btnNextWarrants, lWizard.btnConsolidate, d.btnCancel}
                                                              ' OnClick is protected and raises Click directly, so
                                                              ' each button acts whichever wizard page is showing.
                                                              GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lButton, {EventArgs.Empty})
                                                          Next
                                                      End Sub, Sub() lMain.btnConsolidateOpenCases.PerformClick())
        ' Counts the cases consolidated into the target that also carry a close date.
        Const lLinked As String = "SELECT COUNT(*) FROM tblCase WHERE ConsolidatedToCaseID = @CaseID AND CaseCloseDate IS NOT NULL"
        ' Both other cases must now be closed and point at the target.
        Assert.Equal(2, CaseEntryTests.Count(lLinked, lTarget))
        ' If the target is the second case, its MOVED docket stays on it and the count is 1; if
        ' the target is another case, the docket stays on the second case and a copy goes to the
        ' target, so the count is 2.
        Assert.Equal(If(lTarget = lCases(1).CaseID, 1, 2), CaseEntryTests.Count("SELECT COUNT(*) FROM tblCaseDocket WHERE DocketText = 'MOVED' AND CaseID IN (@CaseID, " & lCases(1).CaseID & ")", lTarget))
        ' The wizard's charge step starts with the undisposed charges chosen: the charge is copied too.
        Assert.Equal(If(lTarget = lCases(1).CaseID, 1, 2), CaseEntryTests.Count("SELECT COUNT(*) FROM tblCaseCharge WHERE OBTSNumber = 'MOVED' AND CaseID IN (@CaseID, " & lCases(1).CaseID & ")", lTarget))
        ' A second consolidation of the same list; its warning box is answered No.
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(Sub() lMain.btnConsolidateOpenCases.PerformClick(), DialogResult.No)
        ' Exactly one box appears, the "Possible Problems" warning.
        Assert.StartsWith("Possible Problems: The following problems exist:", lShown.Single)
        ' The warning names the target's case number as the one the cases are already consolidated
        ' to.
        Assert.Contains(String.Format("has already been consolidated to {0}.", cCase.CaseNumberFromCaseID(lTarget)), lShown.Single)
    End Sub

    <Fact>
    Public Sub InCourtAChargeAddedFromTheStatuteLookupIsStoredAndListedOnce()
        Dim lCases As cCase() = Nothing
        Dim lForm As frmCaseInformation = OpenDocket(Hearing(lCases))
        ' In Court opens from the docket's toolbar, raised through its ToolStrip_ItemClicked
        ' handler.
        PartiesEventsTests.ToolClick(lForm, lForm.btnInCourt, "ToolStrip_ItemClicked")
        ' The last In Court window, as ones from earlier tests may still be open.
        Dim lInCourt As Form = Application.OpenForms.OfType(Of FENRIZA.Court.InCourt.frmMain).Last
        Try
            Dim lList = CType(lInCourt.Controls.Find("fgCaseInfo", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
            ' FindIndex runs over all rows, header included, so its index is the grid row number
            ' of the first case.
            lList.Row = lList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).ToList.FindIndex(Function(r) CStr(r("CaseNumber")) = lCases(0).CaseNumber)
            lList.Rows(lList.Row).Selected = True
            Dim lTabs = CType(lInCourt.Controls.Find("utcMain", True).Single, Infragistics.Win.UltraWinTabControl.UltraTabControl)
            lTabs.SelectedTab = lTabs.Tabs("Details")
            CType(lInCourt.Controls.Find("SentencingButton", True).Single, Button).PerformClick()
            ' The lowest StatuteID is the statute chosen in the lookup and then looked for on the
            ' stored charge.
            Dim lStatute As Integer = CInt(CourtTestData.Exec("SELECT MIN(StatuteID) FROM tblStatute"))
            ' The statute lookup loads its statutes, sorted by what its field default names (else its error dialog would wait below).
            Using lLookup As FENRIZA.DradaNo.frmLookup = FENRIZA.DradaNo.StaticInfo.delInitLookupForm("tblCaseCharge", "CourtStatuteID")
                lLookup.LookupControl.LoadControl(lLookup.DataSource, Nothing)
            End Using
            ' The lookup that Add Charge opens is answered with the chosen statute and OK.
            WithDialog(Of FENRIZA.DradaNo.frmLookup)(Sub(l)
                                                         l.SelectedValue = lStatute
                                                         l.DialogResult = DialogResult.OK
                                                     End Sub, Sub() CType(lInCourt.Controls.Find("btnAddCharge", True).Single, Button).PerformClick())
            Dim lCharges = CType(lInCourt.Controls.Find("ChargesGrid", True).First, C1.Win.C1FlexGrid.C1FlexGrid)
            ' One row below the fixed rows: the new charge is listed once, not twice.
            Assert.Equal(1, lCharges.Rows.Count - lCharges.Rows.Fixed)
            ' The case's stored charge carries the chosen statute as its ProsecutorStatuteID.
            Assert.Equal(lStatute, CInt(CourtTestData.Exec("SELECT ProsecutorStatuteID FROM tblCaseCharge WHERE CaseID = @p0", lCases(0).CaseID)))
        Finally
            ' Closed through MessagesOf, so any box the close raises is answered with OK rather
            ' than left waiting.
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

End Class

' The Tools menu's wizards and lists.
<Collection("Court")>
Public Class ToolsWizardsAndEmailsTests

    <Fact>
    Public Sub TheConsolidationWizardNamesEachBondAndWarrantOfACase()
        Dim lCases As cCase() = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        ' Case 1 gets a bond of 150 whose status is the one named POSTED.
        CourtTestData.Exec("INSERT INTO tblCaseBond (CaseID, BondNumber, BondAmount, CurrentBondStatusID) VALUES (@p0, 'WIZ-1', 150, (SELECT BondStatusID FROM tblBondStatus WHERE BondStatus = 'POSTED'))", lCases(1).CaseID)
        ' And a warrant whose action type is the lowest with code WAR.
        CourtTestData.Exec("INSERT INTO tblCaseProcessAction (CaseID, ProcessActionTypeID, WarrantNumber) VALUES (@p0, (SELECT MIN(ProcessActionTypeID) FROM tblProcessActionType WHERE ProcessActionTypeCode = 'WAR'), 'W-9')", lCases(1).CaseID)
        ' The wizard is built directly, with case 0 as target and case 1 to consolidate, and is
        ' never shown; LoadBonds and LoadWarrants fill its two trees.
        Using lDialog As New frmConsolidateMultipleCase_New(lCases(0), New List(Of Integer) From {lCases(1).CaseID})
            Dim lWizard As ucCaseConsolidation = lDialog.ConsolidationControl
            lWizard.LoadBonds()
            lWizard.LoadWarrants()
            ' Nodes(0) is the case and its first child the bond; the text is number, " - ", amount
            ' in N2 of the current culture, then status, e.g. "WIZ-1 - 150.00 POSTED" where the
            ' decimal separator is a point.
            Assert.Equal(String.Format("WIZ-1 - {0} POSTED", 150D.ToString("N2")), lWizard.tvBonds.Nodes(0).Nodes(0).Text)
            ' The warrant node reads "Warrant " and its number, with a trailing space.
            Assert.Equal("Warrant W-9 ", lWizard.tvWarrants.Nodes(0).Nodes(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ABondCheckedInTheConsolidationWizardGoesWithItsCase()
        Dim lCases As cCase() = {CaseSearchTests.NewCase(), CaseSearchTests.NewCase()}
        ' A bond of 0 with no status; its ID is read back next.
        CourtTestData.Exec("INSERT INTO tblCaseBond (CaseID, BondNumber, BondAmount) VALUES (@p0, 'WIZ-2', 0)", lCases(1).CaseID)
        Dim lBondID As Integer = CInt(CourtTestData.Exec("SELECT CaseBondID FROM tblCaseBond WHERE CaseID = @p0", lCases(1).CaseID))
        Using lDialog As New frmConsolidateMultipleCase_New(lCases(0), New List(Of Integer) From {lCases(1).CaseID})
            Dim lWizard As ucCaseConsolidation = lDialog.ConsolidationControl
            lWizard.LoadBonds()
            ' The case node's Tag is the cCase; its ConsolidationCaseBondIDs list is kept here and
            ' read again after each check change, so the checks must change this same list.
            Dim lBonds As List(Of Integer) = CType(lWizard.tvBonds.Nodes(0).Tag, cCase).ConsolidationCaseBondIDs
            ' Checking the bond's node adds its ID to the list.
            lWizard.tvBonds.Nodes(0).Nodes(0).Checked = True
            Assert.Contains(lBondID, lBonds)
            ' Unchecking it takes the ID out again.
            lWizard.tvBonds.Nodes(0).Nodes(0).Checked = False
            Assert.DoesNotContain(lBondID, lBonds)
        End Using
    End Sub

    <Fact>
    Public Sub ImageDocketEntryHandsOutTheNextScannedDocumentWithNoBatchOpened()
        Using lScan As New frmScanBatch
            ' A scanned batch is made first, so Next Document has a document to hand out.
            ScanningTests.ScanNewBatch(lScan)
        End Using
        ' Central Scanning's batches have no court type, so Next Document offers them to any user.
        Using lEntry As New frmBatchDocketEntry
            lEntry.Show()
            ' Next Document shows no message box at all.
            Assert.Empty(CourtFixture.MessagesOf(Sub() lEntry.utmMain.Tools("nextdocument").PerformClick()))
            ' The entry's docket now holds a scanned batch's ID; any positive value passes.
            Assert.True(lEntry.CaseDocket.ScanBatchID > 0)
        End Using
    End Sub

    <Fact>
    Public Sub TheCasesEmailsTabShowsAPendingEmailsAddressesAndPlainBody()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The body is HTML with an entity, to check that the tab shows plain text.
        CourtTestData.Exec("INSERT INTO tblCaseEmail (CaseID, FromAddress, ToAddresses, Subject, Body, CreateDate) VALUES (@p0, 'clerk@court.test', 'filer@example.test', 'E-filing accepted', '<p>Accepted &amp; filed</p>', GETDATE())", lCase.CaseID)
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' The case window is activated and its e-mails tab chosen by key, as a user would.
        lForm.Activate()
        lForm.utcCase.Tabs("ucCaseEmails").Selected = True
        Dim lDetail As Control = lForm.Controls.Find("pnlCaseEmail", True).Single
        ' The detail binds its boxes when it loads, once shown.
        Dim lUntil As Date = Now.AddSeconds(5)
        ' Stops as soon as the To box has text, or after five seconds, when the assertion below
        ' then fails.
        While lDetail.Controls.Find("tbTo", True).Single.Text = "" AndAlso Now < lUntil
            Application.DoEvents()
        End While
        Assert.Equal("filer@example.test", lDetail.Controls.Find("tbTo", True).Single.Text)
        ' "<p>Accepted &amp; filed</p>" shows as "Accepted & filed": the tag dropped and the
        ' entity decoded.
        Assert.Equal("Accepted & filed", lDetail.Controls.Find("tbEmailBody", True).Single.Text)
    End Sub

End Class

' The main window's File, Case, Tools, Tracking and Help menus.
<Collection("Court")>
Public Class SendEmailTests

    <Fact>
    Public Sub SendEmailCarriesTheDocumentsAddedToTheAttachments()
        ' The case window is made active so Send Email works on this case.
        CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID).Activate()
        ' Sent mail is looked for as files in the pickup directory, created if absent; its files
        ' are listed first so only new ones are read.
        Dim lOutbox As String = FENRIZA.Shared.Email.Mapi.MailPickupDirectory
        IO.Directory.CreateDirectory(lOutbox)
        Dim lBefore As String() = IO.Directory.GetFiles(lOutbox)
        ' Ticks make the attachment name unique across runs.
        Dim lName As String = "Order" & Now.Ticks
        ' The attachment is the eight ASCII bytes "%PDF-1.4" from a memory stream under that name.
        CaseSearchTests.MainForm.AddAttachment(New IO.MemoryStream(Text.Encoding.ASCII.GetBytes("%PDF-1.4")), lName, False, "ORDER", 0)
        ' The only box Send Email shows is the question whether to clear the attachments, answered
        ' Yes.
        Assert.Equal({"Clear Attachments: Would you like to clear the attachments?"}, CourtFixture.MessagesOf(Sub() CaseActionsTests.Tool(Function(m) m.btnSendEmail), DialogResult.Yes))
        ' One of the new mail files names the attachment as the name plus ".PDF".
        Assert.Contains(IO.Directory.GetFiles(lOutbox).Except(lBefore), Function(f) IO.File.ReadAllText(f).Contains(lName & ".PDF"))
    End Sub

    <Fact>
    Public Sub SendEmailGoesToTheCasePartyTickedInThePartyList()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' A new party of type DEF with a unique active PRIMARY address.
        Dim lParty As Integer = CourtTestData.NewParty("DEF", "Mailed")
        Dim lAddress As String = "mailed" & Now.Ticks & "@example.test"
        CourtTestData.Exec("INSERT INTO tblPartyEmail (PartyID, EmailAddress, EmailType, Active, CreateDate) VALUES (@p0, @p1, 'PRIMARY', 1, GETDATE())", lParty, lAddress)
        ' The party is put on the case with type DEF.
        CourtTestData.Exec("INSERT INTO tblCaseParty (CaseID, PartyID, CasePartyType) VALUES (@p0, @p1, 'DEF')", lCase.CaseID, lParty)
        CaseSearchTests.OpenCase(lCase.CaseID).Activate()
        Dim lOutbox As String = FENRIZA.Shared.Email.Mapi.MailPickupDirectory
        IO.Directory.CreateDirectory(lOutbox)
        Dim lBefore As String() = IO.Directory.GetFiles(lOutbox)
        ' Send Email opens the party selection; row 1, the first party under the header, is ticked
        ' in column 0 and OK pressed, and no message box may appear.
        Assert.Empty(CourtFixture.MessagesOf(Sub() AdminTesting.WithDialog(Of frmSelectCaseParty)(Sub(d)
                                                                                                   d.fgParties(1, 0) = True
                                                                                                   d.btnOK.PerformClick()
                                                                                               End Sub, Sub() CaseActionsTests.Tool(Function(m) m.btnSendEmail))))
        ' One of the new mail files carries the party's address.
        Assert.Contains(IO.Directory.GetFiles(lOutbox).Except(lBefore), Function(f) IO.File.ReadAllText(f).Contains(lAddress))
    End Sub

    ''' <summary>With no mail server set, Send in the e-mail dialog sends nothing, so the dialog does not report the mail as sent.</summary>
    <Fact>
    Public Sub SendWithNoMailServerSetIsNotReportedAsSent()
        ' Stays None unless ShowDialog returns a result.
        Dim lResult As DialogResult = DialogResult.None
        Using lForm As New frmSendEmail("Hearing notice", "filer@example.test", "<p>Notice</p>")
            ' ShowDialog runs modally inside WithDialog, which hands the shown dialog to the
            ' handler.
            AdminTesting.WithDialog(Of frmSendEmail)(Sub(d)
                                                         d.btnSendEmail.PerformClick()
                                                         ' If Send left the dialog open without OK, it is
                                                         ' closed so ShowDialog returns; if Send closed it,
                                                         ' nothing more is done.
                                                         If d.Visible AndAlso d.DialogResult <> DialogResult.OK Then d.Close()
                                                     End Sub, Sub() lResult = lForm.ShowDialog())
        End Using
        ' However the dialog closed, its result must not be OK.
        Assert.NotEqual(DialogResult.OK, lResult)
    End Sub

End Class

' A case's Dockets tab: the new docket's date cell.
<Collection("Court")>
Public Class NewDocketDateCellTests

    <Fact>
    Public Sub LettersTypedAmongADatesDigitsInTheNewDocketsDateCellAreLeftOut()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.Activate()
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        ' DoEvents lets the selected tab lay out its grid before it is searched.
        Application.DoEvents()
        ' Every searches the tab page's controls; the first docket grid found is used.
        Dim lGrid As ucCaseDocketGrid2 = CaseDocumentsTests.Every(lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage).OfType(Of ucCaseDocketGrid2).First
        ' Row 1, column 4 of the new-docket grid is its date cell.
        lGrid.fgNewDocket.Select(1, 4)
        ' StartEditing must succeed for the date editor read below to exist.
        Assert.True(lGrid.fgNewDocket.StartEditing(1, 4))
        ' The date box opens on the row's date, all of it selected; each key goes to its text box.
        Dim lBox As TextBox = CType(lGrid.fgNewDocket.Editor, FENRIZA.DradaNo.FENRIZADateBox).TextBox
        ' OnKeyPress is protected, so reflection is used to deliver each char straight to the text
        ' box as typing would.
        Dim lPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Empty(CourtFixture.MessagesOf(Sub()
                                                 ' Keys 0 1 a b 0 2 x 2 0 2 0: the letters a, b and x
                                                 ' are dropped and the eight digits come out as
                                                 ' 01/02/2020.
                                                 For Each lKey As Char In "01ab02x2020"
                                                     lPress.Invoke(lBox, {New KeyPressEventArgs(lKey)})
                                                 Next
                                                 Assert.Equal("01/02/2020", lBox.Text)
                                                 ' Finishing the edit inside MessagesOf catches any
                                                 ' box it raises; the outer Assert.Empty requires
                                                 ' none.
                                                 lGrid.fgNewDocket.FinishEditing()
                                             End Sub))
        ' The cell keeps a date read month first: 2 January 2020.
        Assert.Equal(New Date(2020, 1, 2), CDate(lGrid.fgNewDocket(1, 4)))
    End Sub

End Class

' Case > By List.
<Collection("Court")>
Public Class ImportedPaymentsListTests

    ''' <summary>Edit Source Table on an imported payment whose amount the user empties: OK names the required field (the emptied decimal cell holds Nothing).</summary>
    <Fact>
    Public Sub AnImportedPaymentsAmountEmptiedInEditSourceTableIsRefused()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' 7.25 is the amount the refused edit must leave untouched.
        CourtTestData.Exec("INSERT INTO ImportedPayment (CaseNumber, PaymentAmount, ReferenceNumber) VALUES (@p0, 7.25, 'S21')", lCase.CaseNumber)
        Dim lList As frmCaseInformation = ListsTests.OpenList("ImportedPayments")
        Try
            ' Only rows under the fixed rows are searched, so a header cell reading CaseNumber
            ' never matches; this case's row is made current.
            lList.fgList.Row = lList.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) r.Index >= lList.fgList.Rows.Fixed AndAlso CStr(r("CaseNumber")) = lCase.CaseNumber).Index
            Dim lRefused As List(Of String) = Nothing
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' The amount is emptied in the detail dialog.
                                              SetField(d, "PaymentAmount", "")
                                              ' OK is pressed inside MessagesOf, which captures
                                              ' the refusal box.
                                              lRefused = CourtFixture.MessagesOf(Sub() d.btnOK.PerformClick())
                                              ' Cancel then closes the dialog that the refused OK
                                              ' left open.
                                              d.btnCancel.PerformClick()
                                          End Sub, Sub() CaseTabsTests.ToolClick(lList, lList.btnEditSourceTable, "ToolStrip_ItemClicked"))
            ' Caption "Cannot Save", then the missing field's name on its own line after vbCrLf.
            Assert.Equal({"Cannot Save: The following fields must be entered before saving:" & vbCrLf & "PaymentAmount"}, lRefused)
            ' The stored amount is still 7.25.
            Assert.Equal(7.25D, CDec(ExportsTests.Scalar("SELECT PaymentAmount FROM ImportedPayment WHERE CaseNumber = @CaseNumber", "@CaseNumber", lCase.CaseNumber)))
        Finally
            ' The list is closed and this test's row deleted even when an assertion fails, so
            ' later tests on ImportedPayment do not see it.
            lList.Close()
            CourtTestData.Exec("DELETE FROM ImportedPayment WHERE CaseNumber = @p0", lCase.CaseNumber)
        End Try
    End Sub

    ''' <summary>Add Case To List on "Imported payments": the detail dialog's first field, the case number, is typed in its cell like the others (the dialog's grid has no header row) and the row is stored.</summary>
    <Fact>
    Public Sub AnImportedPaymentAddedToTheListTakesItsTypedCaseNumber()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' An existing row with ReferenceNumber LISTED keeps the list from being empty; the added
        ' row is told apart by its null ReferenceNumber.
        CourtTestData.Exec("INSERT INTO ImportedPayment (CaseNumber, PaymentAmount, ReferenceNumber) VALUES (@p0, 1, 'LISTED')", lCase.CaseNumber)
        Dim lList As frmCaseInformation = ListsTests.OpenList("ImportedPayments")
        Try
            ' Row = Fixed makes the first data row current before Add Case To List.
            lList.fgList.Row = lList.fgList.Rows.Fixed
            WithDialog(Of frmAdminDetail)(Sub(d)
                                              ' The detail row whose UserData names CaseNumber;
                                              ' column 1 holds its value.
                                              Dim lRow As Integer = d.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) CStr(r.UserData) = "CaseNumber").Index
                                              Assert.True(d.fg.StartEditing(lRow, 1))
                                              d.fg.Editor.Text = lCase.CaseNumber
                                              ' FinishEditing commits the typed number to the
                                              ' cell.
                                              d.fg.FinishEditing()
                                              ' The amount is set to 3.5 the same way the other
                                              ' tests set fields.
                                              SetField(d, "PaymentAmount", 3.5D)
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() CaseTabsTests.ToolClick(lList, lList.btnAddCaseToList, "ToolStrip_ItemClicked"))
            ' The added row has no ReferenceNumber, unlike the one inserted above, and its amount
            ' is 3.5.
            Assert.Equal(3.5D, CDec(ExportsTests.Scalar("SELECT PaymentAmount FROM ImportedPayment WHERE CaseNumber = @CaseNumber AND ReferenceNumber IS NULL", "@CaseNumber", lCase.CaseNumber)))
        Finally
            lList.Close()
            CourtTestData.Exec("DELETE FROM ImportedPayment WHERE CaseNumber = @p0", lCase.CaseNumber)
        End Try
    End Sub

End Class
