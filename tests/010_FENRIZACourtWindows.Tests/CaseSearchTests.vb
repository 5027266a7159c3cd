' Case search and the case screen as frmMain opens them: a case found by its number, opened with
' its tabs, items added on its tabs; the case number and ID look-ups and docket sequence numbers.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Its shared helpers (NewCase, MainForm, OpenCase) are used by the other test classes to make and
''' open cases.
''' </summary>
<Collection("Court")>
Public Class CaseSearchTests

    Friend Shared Function NewCase() As cCase
        ' Court type 1 is the type whose tabs the other tests expect. CreateNewCase gives the case
        ' its CaseID and CaseNumber, which tests use at once.
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CourtTypeID = 1}
        lCase.CreateNewCase()
        Return lCase
    End Function

    Private Shared Sub WaitFor(ByVal pDone As Func(Of Boolean))
        ' Polls for at most 20 seconds, pumping messages so that forms keep working. On timeout it
        ' returns without error, and the caller's asserts then fail.
        Dim lUntil As Date = Date.Now.AddSeconds(20)
        Do Until pDone() OrElse Date.Now > lUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>frmMain as the program starts it, its login answered with the test session's administrator.</summary>
    Friend Shared Function MainForm() As frmMain
        ' frmMain is built only once. Later calls return the window kept in
        ' CourtGlobal.HandleToMainForm.
        If CourtGlobal.HandleToMainForm Is Nothing Then
            ' The timer runs from before New frmMain until just after it, so its ticks come while
            ' the constructor's login form is up.
            Dim lTimer As New Timer With {.Interval = 50}
            AddHandler lTimer.Tick, Sub()
                                        ' Waits until a visible login form has connections loaded.
                                        ' ToList copies the forms, since logging in changes
                                        ' OpenForms.
                                        For Each lLogin As frmLogin In Application.OpenForms.OfType(Of frmLogin).Where(Function(f) f.Visible AndAlso f.cboConnection.Items.Count > 0).ToList
                                            lTimer.Stop()
                                            ' The login's first setting is pointed at the test
                                            ' fixture's connection and settings group before the
                                            ' connection is chosen.
                                            Dim lSetting = CType(GetType(frmLogin).GetField("_Settings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lLogin), FENRIZALib.FENRIZAAppSettings)(0)
                                            lSetting.UrlOrConnectionString = CourtFixture.Setting.UrlOrConnectionString
                                            lSetting.SettingsGroup = CourtFixture.Setting.SettingsGroup
                                            lLogin.cboConnection.SelectedIndex = 0
                                            lLogin.txtUserCode.Text = "admin"
                                            lLogin.txtPassword.Text = "admin"
                                            lLogin.DoLogin()
                                        Next
                                    End Sub
            lTimer.Start()
            Dim lMain As New frmMain
            lTimer.Dispose()
            lMain.Show()
        End If
        Return CourtGlobal.HandleToMainForm
    End Function

    ''' <summary>Opens the case as frmMain opens a case found by the search; its case screen comes back.</summary>
    Friend Shared Function OpenCase(ByVal pCaseID As Integer) As frmCaseInformation
        ' Single throws if the case is not open or is open in two windows.
        MainForm.OpenSingleCase(pCaseID)
        Return MainForm.MdiChildren.OfType(Of frmCaseInformation).Single(Function(f) f.CaseID = pCaseID)
    End Function

    <Fact>
    Public Sub ACaseOpensWithItsTabs()
        Dim lCase As cCase = NewCase()
        Dim lForm As frmCaseInformation = OpenCase(lCase.CaseID)
        Assert.Equal(lCase.CaseNumber, lForm.CaseObject.CaseNumber)
        ' Each tab is selected before its page is checked. The page's first control must have
        ' child controls by then.
        For Each lKey As String In {"ucCaseParties", "ucCharges", "ucCaseDocketGridControl", "ucNotes", "General"}
            lForm.utcCase.Tabs(lKey).Selected = True
            Assert.NotEmpty(lForm.utcCase.Tabs(lKey).TabPage.Controls(0).Controls)
        Next
    End Sub

    <Fact>
    Public Sub ANoteAddedOnTheNotesTabIsSaved()
        Dim lCase As cCase = NewCase()
        Dim lForm As frmCaseInformation = OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucNotes").Selected = True
        Dim lNotes As ucNotes = lForm.pnlNotes.Controls.OfType(Of ucNotes).Single
        ' The Add Note button, as its toolbar hands its click on.
        Dim lClick = GetType(ucNotes).GetMethod("utmMain_ToolClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Two clicks must make two notes, each saved with the placeholder text and a date.
        For i As Integer = 1 To 2
            lClick.Invoke(lNotes, {lNotes.utmMain, New ToolStripItemClickedEventArgs(lNotes.btnAdd)})
        Next
        Dim lCmd = CourtGlobal.Database.GetCommand("SELECT COUNT(*) FROM tblCaseNote WHERE CaseID = @CaseID AND NoteText = '<New Note>' AND NoteDate IS NOT NULL")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@CaseID", lCase.CaseID))
        Assert.Equal(2, CInt(CourtGlobal.Database.ExecuteScalar(lCmd)))
    End Sub

    <Fact>
    Public Sub CaseNumberAndCaseIDLookUps()
        Dim lCase As cCase = NewCase()
        Assert.Equal(lCase.CaseNumber, cCase.CaseNumberFromCaseID(lCase.CaseID))
        ' The padded number still finds the case.
        Assert.Equal(lCase.CaseID, cCase.CaseIDByCaseNumber(" " & lCase.CaseNumber & " "))
        ' Unknown input gives an empty number or an ID of 0 rather than an error.
        Assert.Equal("", cCase.CaseNumberFromCaseID(-1))
        Assert.Equal(0, cCase.CaseIDByCaseNumber("no such case"))
        Dim lFound As Integer
        ' The overload takes year, sequence text and court type, and returns its ID through
        ' lFound. A year of 0 finds nothing, so it returns False.
        Assert.True(cCase.CaseIDByCaseNumber(lCase.CaseOpenYear, lCase.CaseSequenceNumber.ToString, lCase.CourtTypeID, 0, lFound))
        Assert.Equal(lCase.CaseID, lFound)
        Assert.False(cCase.CaseIDByCaseNumber(0, lCase.CaseSequenceNumber.ToString, lCase.CourtTypeID, 0, lFound))
    End Sub

    <Fact>
    Public Sub DocketSequenceNumbersCountWithinTheDay()
        Dim lCase As cCase = NewCase()
        Dim lDay As New Date(2026, 3, 5, 9, 0, 0)
        Dim lNumbers As New List(Of Integer)
        ' Two dockets on the first day, five hours apart, then one on the next day. Numbers count
        ' within a calendar day: 1, 2, then 1 again.
        For Each lTime As Date In {lDay, lDay.AddHours(5), lDay.AddDays(1)}
            Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = lTime, .DocketText = "ENTRY"}
            lDocket.Save()
            lNumbers.Add(cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lTime, lDocket.CaseDocketID))
        Next
        Assert.Equal({1, 2, 1}, lNumbers)
        ' Asked with no docket ID for the first day, it gives the next number there, 3.
        Assert.Equal(3, cCase.SetGetNextDocketSequenceNumber(lCase.CaseID, lDay, 0))
    End Sub

    <Fact>
    Public Sub SearchFindsACaseByNumber()
        Dim lCase As cCase = NewCase()
        ' A second case in the same year makes the year search return more than one row.
        NewCase()
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            Dim lOpened As New List(Of Integer)
            AddHandler lSearch.OpenCases, Sub(s, e) lOpened.AddRange(e.CaseIDs)
            lSearch.Show()
            lSearch.txtYear.Text = lCase.CaseOpenYear.ToString
            ' The year's cases are listed first, the last chosen: the search below binds fewer rows than that position.
            lSearch.btnSearch.PerformClick()
            ' The search is done once btnSearch is enabled again.
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.True(lSearch.ug.Rows.Count > 1)
            lSearch.ug.ActiveRow = lSearch.ug.Rows(lSearch.ug.Rows.Count - 1)
            lSearch.txtSequence.Text = lCase.CaseSequenceNumber.ToString
            lSearch.btnSearch.PerformClick()
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.Equal(lCase.CaseID, CInt(Assert.Single(lSearch.ug.Rows).Cells("CaseID").Value))
            ' In the workspace a single case found opens at once.
            Assert.Equal({lCase.CaseID}, lOpened)
        End Using
    End Sub

    <Fact>
    Public Sub ACaseTypeTypedThatNoCaseTypeHasLeavesTheSearchByNumberToYearAndSequence()
        Dim lCase As cCase = NewCase()
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            lSearch.txtYear.Text = lCase.CaseOpenYear.ToString
            lSearch.txtSequence.Text = lCase.CaseSequenceNumber.ToString
            ' Typed text that matches no case type.
            lSearch.cboCaseType.Text = "NO SUCH TYPE"
            Assert.Empty(CourtFixture.MessagesOf(Sub()
                                                     lSearch.btnSearch.PerformClick()
                                                     WaitFor(Function() lSearch.btnSearch.Enabled)
                                                 End Sub))
            Assert.Equal(lCase.CaseID, CInt(Assert.Single(lSearch.ug.Rows).Cells("CaseID").Value))
        End Using
    End Sub

    <Fact>
    Public Sub SearchByPropertyFindsTheCaseOfTheStreet()
        Dim lCase As cCase = NewCase()
        ' The case's ID in the address keeps it apart from parcels made by other runs.
        lCase.CaseParcels.CreateNew().PropertyAddress1 = "77 Quarry Lane " & lCase.CaseID
        lCase.Save()
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            lSearch.utcSearchCase.Tabs("searchproperty").Selected = True
            lSearch.txtStreetAddress.Text = "77 Quarry Lane " & lCase.CaseID
            lSearch.btnSearch.PerformClick()
            WaitFor(Function() lSearch.btnSearch.Enabled)
            Assert.Equal(lCase.CaseID, CInt(Assert.Single(lSearch.ug.Rows).Cells("CaseID").Value))
        End Using
    End Sub

End Class

' The case lists whose actions need their own list (warrants, attorney registrations) and a case of a
' court type that the role may only read.
<Collection("Court")>
Public Class ListsTests

    Friend Shared Function OpenList(ByVal pQueryKey As String) As frmCaseInformation
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' QueryKey must match exactly one query. The list opens as the last frmCaseInformation
        ' among the MDI children.
        lMain.OpenList(CourtGlobal.Globals.Queries.Single(Function(q) q.QueryKey = pQueryKey).QueryID)
        Return lMain.MdiChildren.OfType(Of frmCaseInformation).Last
    End Function

    Private Shared Function Column(ByVal pList As frmCaseInformation, ByVal pName As String) As List(Of String)
        ' Fixed header rows are skipped, and the named column is read as text.
        Return pList.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Where(Function(r) r.Index >= pList.fgList.Rows.Fixed).Select(Function(r) CStr(r(pName))).ToList
    End Function

    <Fact>
    Public Sub TheWarrantListShowsTodaysWarrantsOfTheChosenExecuteStatus()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        For Each lStatus As String In {"ISSUED", "SERVED"}
            ' Two warrants are executed now, one ISSUED and one SERVED, each with a number made
            ' from the case ID.
            CourtTestData.Exec("INSERT INTO tblCaseProcessAction (CaseID, WarrantNumber, ExecuteStatusCode, ExecuteDate) VALUES (@p0, @p1, @p2, GETDATE())", lCase.CaseID, "W" & lCase.CaseID & lStatus, lStatus)
        Next
        Dim lList As frmCaseInformation = OpenList("WarrantsMaster")
        ' The list starts on ISSUED. Choosing "Served" swaps which warrant is listed.
        Assert.True(lList.cboExecuteStatus.Available)
        Assert.Contains("W" & lCase.CaseID & "ISSUED", Column(lList, "WarrantNumber"))
        lList.cboExecuteStatus.SelectedItem = "Served"
        Assert.Contains("W" & lCase.CaseID & "SERVED", Column(lList, "WarrantNumber"))
        Assert.DoesNotContain("W" & lCase.CaseID & "ISSUED", Column(lList, "WarrantNumber"))
        lList.Close()
    End Sub

    <Fact>
    Public Sub AnAttorneysRegistrationAcceptedFromTheList()
        Dim lPartyID As Integer = CourtTestData.NewParty("ATT", "Counsel")
        ' A login is given and left inactive, so the party shows as a registration to accept.
        CourtTestData.Exec("UPDATE tblParty SET UserLogin = @p1, UserActive = 0 WHERE PartyID = @p0", lPartyID, "att" & lPartyID)
        Dim lList As frmCaseInformation = OpenList("AttorneyRegistrations")
        Assert.True(lList.btnAcceptRegistration2.Available)
        For Each lRow As C1.Win.C1FlexGrid.Row In lList.fgList.Rows
            ' Only the party's own row is selected. Row 0 is the header and is skipped.
            lRow.Selected = lRow.Index > 0 AndAlso CInt(lRow("PartyID")) = lPartyID
        Next
        ' The party has no e-mail address, so the registration is activated but its e-mail fails.
        Assert.Equal({"Are you sure?: Activate Registrations for selected rows?", "List Action: List Action 'Activate Attorney Registration' Complete. 1 row(s) failed; see the log for details."},
                     CashierTests.Through(Sub() lList.btnAcceptRegistration2.PerformClick()))
        ' Activation holds even though the e-mail failed, and the accepted party leaves the list.
        Assert.True(CBool(CourtTestData.Exec("SELECT UserActive FROM tblParty WHERE PartyID = @p0", lPartyID)))
        Assert.DoesNotContain(lPartyID.ToString, Column(lList, "PartyID"))
        lList.Close()
    End Sub

    <Fact>
    Public Sub ADocumentJustMadeIsPendingAndOnceSignedWaitsToBeFinalized()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The lowest report query ID serves for both the docket and the saved document.
        Dim lQueryID As Integer = CInt(CourtGlobal.Database.ExecuteScalar("SELECT MIN(QueryID) FROM tblQuery WHERE QueryType = 'Report'"))
        Dim lDocket As New cCaseDocket(CourtGlobal.Database) With {.CaseID = lCase.CaseID, .DocketDate = Date.Now, .DocketText = "ORDER", .QueryID = lQueryID}
        lDocket.Save()
        ' As the report makes a case's document, and as it marks it once all its signatures are in.
        Dim lHeader As New cQuerySaveHeader(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseID = lCase.CaseID, .SourceTableName = "tblCaseDocket", .SourceTableID = lDocket.CaseDocketID, .QueryID = lQueryID, .eFinalizeStatus = enumFinalizeStatus.Created}
        lHeader.Save()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' Clicks the button and closes any frmReport shown, collecting the document IDs from its
        ' grid. When no report comes, it returns -1 for each message shown instead.
        Dim lListed = Function(pButton As ToolStripItem)
                          Dim lIDs As New List(Of Integer)
                          Dim lShown = CashierTests.Through(Sub() CashierTests.Click(pButton),
                                                            Sub(f)
                                                                Dim lReport = TryCast(f, frmReport)
                                                                If lReport Is Nothing Then Return
                                                                For r As Integer = lReport.fgDocuments.Rows.Fixed To lReport.fgDocuments.Rows.Count - 1
                                                                    Dim lQSH = TryCast(lReport.fgDocuments.Rows(r).UserData, cQuerySaveHeader)
                                                                    If lQSH IsNot Nothing Then lIDs.Add(lQSH.QuerySaveHeaderID)
                                                                Next
                                                                lReport.Close()
                                                            End Sub)
                          Return If(lIDs.Count > 0, lIDs, lShown.Select(Function(m) -1).ToList)
                      End Function
        Assert.Equal({lHeader.QuerySaveHeaderID}, lListed(lForm.btnPendingDocuments))
        ' A Created document gives one message under Waiting Finalize and no report.
        Assert.Equal({-1}, lListed(lForm.btnShowWaitingFinalize))
        ' In NeedsReview the document moves to Waiting Finalize.
        lHeader.eFinalizeStatus = enumFinalizeStatus.NeedsReview
        lHeader.Save()
        Assert.Equal({lHeader.QuerySaveHeaderID}, lListed(lForm.btnShowWaitingFinalize))
        lForm.Close()
    End Sub

    <Fact>
    Public Sub ACaseOfACourtTypeTheRoleMayOnlyReadOpensReadOnlyWithUnlockCase()
        ' Logging in through MainForm first gives a CurrentUser whose rights can be changed.
        CaseSearchTests.MainForm()
        Dim lRight = CourtGlobal.Database.CurrentUser.Rights("AccessCourtType_CT")
        Dim lPermission = lRight.RightPermission
        lRight.RightPermission = FENRIZALib.FENRIZARight.PermissionEnum.ReadOnly
        Try
            Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
            Assert.True(lForm.ReadOnly)
            Assert.True(lForm.btnUnlockCase.Available)
            lForm.Close()
        Finally
            ' The permission is put back even when an assert fails, since the other tests in the
            ' collection share this user.
            lRight.RightPermission = lPermission
        End Try
    End Sub
End Class

' Cases open side by side in the main window's tabs, as frmMain shows them.
<Collection("Court")>
Public Class CaseTabSwitchTests

    ''' <summary>Clicks the main window's tab of an open case, as the user does.</summary>
    Friend Shared Sub ClickCaseTab(ByVal pForm As Form)
        ' The main window's tab for the form is the ToolStrip item whose Tag is an MdiTab holding
        ' that form.
        Dim lTab = CaseSearchTests.MainForm.Controls.OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).First(Function(i) TypeOf i.Tag Is Infragistics.Win.UltraWinTabbedMdi.MdiTab AndAlso CType(i.Tag, Infragistics.Win.UltraWinTabbedMdi.MdiTab).Form Is pForm)
        ' OnMouseUp is protected. A left-button release at (5, 5) stands for the user's click.
        GetType(ToolStripItem).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lTab, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>A Booking # typed on a case's General page is stored when the user clicks another case's tab (the case saves as it is left).</summary>
    <Fact>
    Public Sub ABookingNumberTypedIsStoredWhenAnotherCasesTabIsClicked()
        Dim lA As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        Dim lB As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ClickCaseTab(lA)
        lA.utcCase.Tabs("General").Selected = True
        Dim lBox As TextBox = CaseDocumentsTests.Every(lA).OfType(Of ucCaseGeneralHeader).First.txtBookingNumber
        ' The box gets focus first, and the text is set without leaving it. Only the click on the
        ' other case's tab can then store it.
        lBox.Focus()
        Application.DoEvents()
        lBox.Text = "B" & lA.CaseID
        ClickCaseTab(lB)
        ' The click must first have made B the active window.
        Assert.Same(lB, CaseSearchTests.MainForm.ActiveMdiChild)
        ' The stored BookingNumber of case A is read back from the database.
        Assert.Equal("B" & lA.CaseID, ExportsTests.Scalar("SELECT BookingNumber FROM tblCase WHERE CaseID = @Code", "@Code", lA.CaseID))
    End Sub

End Class
