' A case's parties and events on the case screen as frmMain opens a case (the Parties tab's Add
' Party through the party search, its Delete Party; the General tab's events added from the
' calendar's events and deleted), Case > Recent and Case > By Court Docket.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Drives the case screen and its party and event controls mostly by calling their non-public
''' handlers through reflection, then checks the rows stored in the database and what the grids
''' show. The shared helpers are Friend so other test classes can reuse them: one saves a calendar
''' event, one routes a tool click to a control's handler, and one picks an event in frmNextEvent2.
''' Cases are created and opened through CaseSearchTests, parties are added through
''' NewCaseTests.WithNewParty, and rows are counted through CaseEntryTests. Tests that change a
''' shared setting, flag or right put it back in Finally, because the Court collection runs its
''' classes one at a time against the same CourtGlobal state.
''' </summary>
<Collection("Court")>
Public Class PartiesEventsTests

    ''' <summary>A tool of the control clicked as its tool strip hands the click on (Mono's PerformClick raises no ItemClicked).</summary>
    Friend Shared Sub ToolClick(ByVal pControl As Control, ByVal pItem As ToolStripItem, ByVal pHandler As String)
        ' Looks up the named handler as a non-public instance method on the control's runtime
        ' type. It then calls the handler with the item's owning tool strip as sender and a
        ' ToolStripItemClickedEventArgs for the item. A wrong handler name makes GetMethod return
        ' Nothing, so the Invoke throws.
        pControl.GetType.GetMethod(pHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pControl, {pItem.Owner, New ToolStripItemClickedEventArgs(pItem)})
    End Sub

    ''' <summary>A calendar event of type Hearing at pStart, as the calendar keeps it.</summary>
    Friend Shared Function NewEvent(ByVal pStart As Date) As cEvent
        ' EventTypeID 1 is what the first test later reads back in the ActualEventType column, and
        ' room A is what it reads in the Room column.
        Dim lEvent As New cEvent(CourtGlobal.Database, CourtGlobal.Globals) With {.EventTypeID = 1, .StartDateTime = pStart, .EndDateTime = pStart.AddHours(1), .Active = True, .EventCountMax = 50, .CourtRoomCode = "A"}
        ' The event is saved so it has an EventID, which PickEvent matches against each grid row's
        ' UserData.
        lEvent.Save()
        Return lEvent
    End Function

    ''' <summary>Picks pEvent in the event selection (frmNextEvent2) as a user picks it from the day's events; no row refused first.</summary>
    Friend Shared Function PickEvent(ByVal pForm As frmNextEvent2, ByVal pEvent As cEvent) As List(Of String)
        ' The available-events grid is not public, so it is read from the form by reflection.
        Dim lGrid = CType(GetType(frmNextEvent2).GetProperty("fgEvents", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pForm), C1.Win.C1FlexGrid.C1FlexGrid)
        ' This is the form's own add step, wrapped so MessagesOf can run it twice and return what
        ' each run shows.
        Dim lAdd = Sub() GetType(frmNextEvent2).GetMethod("AddfgEventsRowTofgSelectedEvents", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pForm, Nothing)
        ' With Row -1 nothing is selected, so the first add has to refuse with its message before
        ' the real pick is made.
        lGrid.Row = -1
        Dim lShown As List(Of String) = CourtFixture.MessagesOf(lAdd)
        ' FindIndex matches each row's UserData against the event's ID to get the row to select.
        ' If the event is not listed, the result is -1 and the second add again sees no selection.
        lGrid.Row = lGrid.Rows.Cast(Of C1.Win.C1FlexGrid.Row).ToList.FindIndex(Function(r) pEvent.EventID.Equals(r.UserData))
        ' The messages from both attempts are kept in order, so callers get the refusal first and
        ' then any warning from the real pick.
        lShown.AddRange(CourtFixture.MessagesOf(lAdd))
        ' Clicking OK ends the selection dialog; the first test then expects the picked event to
        ' be stored on the case.
        pForm.btnOK.PerformClick()
        Return lShown
    End Function

    <Fact>
    Public Sub AnEventAddedOnTheCaseIsStoredShownAndDeleted()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lEvent As cEvent = NewEvent(Date.Today.AddHours(9))
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        Dim lGrid As ucCaseEventsGrid = lForm.Controls.Find("ucCaseEventsGrid", True).OfType(Of ucCaseEventsGrid).Single
        Dim lShown As New List(Of String)
        ' WithDialog runs PickEvent on the frmNextEvent2 that appears when the Add tool of the
        ' case's events grid is clicked.
        WithDialog(Of frmNextEvent2)(Sub(f) lShown = PickEvent(f, lEvent), Sub() ToolClick(lGrid, lGrid.btnAdd, "utmMain_ToolClick"))
        ' Exactly one message is allowed, the refusal of the empty pick. A duplicate warning or
        ' any other message would fail this assertion.
        Assert.Equal({"No Event Selected: Please select an event from the Available Events"}, lShown)
        Const lCount As String = "SELECT COUNT(*) FROM tblCaseEvent WHERE CaseID = @CaseID"
        Assert.Equal(1, CaseEntryTests.Count(lCount, lCase.CaseID))
        ' Row 1 is the first row under the header. The event type shows as ID 1, the date as
        ' today's short date, and the room as A.
        Assert.Equal({"1", Date.Today.ToShortDateString, "A"}, {"ActualEventType", "EventDate", "Room"}.Select(Function(c) CStr(lGrid.fgCaseEvents(1, c))))

        ' Row 1 is made current first so that Delete acts on the event just added; the
        ' confirmation is then answered Yes.
        lGrid.fgCaseEvents.Row = 1
        CourtFixture.MessagesOf(Sub() ToolClick(lGrid, lGrid.btnDelete, "utmMain_ToolClick"), DialogResult.Yes)
        Assert.Equal(0, CaseEntryTests.Count(lCount, lCase.CaseID))
    End Sub

    <Fact>
    Public Sub AnEventTheSelectionOpensWithIsNotChosenAgainFromItsGrid()
        Dim lEvent As cEvent = NewEvent(Date.Today.AddHours(10))
        ' Opening the selection with an event already puts that event in SelectedEvents. Picking
        ' the same event from the grid must therefore be refused as a duplicate.
        Using lForm As New frmNextEvent2(lEvent)
            lForm.Show()
            Assert.Contains("Duplicate Event: That event is already chosen", PickEvent(lForm, lEvent))
            ' SelectedEvents must still hold only the opening event, with no second copy.
            Assert.Equal({lEvent.EventID}, lForm.SelectedEvents.Items.Select(Function(e) e.EventID).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub AnEventChosenInTheSelectionIsUnselectedAgain()
        Dim lEvent As cEvent = NewEvent(Date.Today.AddHours(11))
        ' Casting Nothing to cEvent picks the constructor that takes an event, with no event
        ' given, so the selection starts empty.
        Using lForm As New frmNextEvent2(CType(Nothing, cEvent))
            lForm.Show()
            Dim lFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim lEvents = CType(GetType(frmNextEvent2).GetProperty("fgEvents", lFlags).GetValue(lForm), C1.Win.C1FlexGrid.C1FlexGrid)
            lEvents.Row = lEvents.Rows.Cast(Of C1.Win.C1FlexGrid.Row).ToList.FindIndex(Function(r) lEvent.EventID.Equals(r.UserData))
            CourtFixture.MessagesOf(Sub() GetType(frmNextEvent2).GetMethod("AddfgEventsRowTofgSelectedEvents", lFlags).Invoke(lForm, Nothing))
            Dim lSelected = CType(GetType(frmNextEvent2).GetProperty("fgSelectedEvents", lFlags).GetValue(lForm), C1.Win.C1FlexGrid.C1FlexGrid)
            ' Rows.Fixed is the count of header rows, so it is also the index of the first data
            ' row, which holds the one event just chosen.
            lSelected.Row = lSelected.Rows.Fixed
            ' The shared flag is raised only around the remove and is reset in Finally even if the
            ' remove throws, so later tests see it off again.
            CourtGlobal.Globals.DontShowError = True
            Try
                CourtFixture.MessagesOf(Sub() GetType(frmNextEvent2).GetMethod("pbRemove_Click", lFlags).Invoke(lForm, {Nothing, EventArgs.Empty}), DialogResult.Yes)
            Finally
                CourtGlobal.Globals.DontShowError = False
            End Try
            Assert.Equal(0, lForm.SelectedEvents.Count)
            ' Once the event is removed, only the header rows are left, so Count equals Fixed.
            Assert.Equal(lSelected.Rows.Fixed, lSelected.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub APartyAddedOnThePartiesTabIsStoredShownAndRemoved()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        ' The Parties tab is selected before the control is looked up in pnlCaseParties; Single
        ' fails unless exactly one ucCaseParties2 is there.
        lForm.utcCase.Tabs("ucCaseParties").Selected = True
        Dim lTab As ucCaseParties2 = lForm.pnlCaseParties.Controls.OfType(Of ucCaseParties2).Single
        ' Only this case's PLTF rows are counted, so both parties added from addparty_PLTF must be
        ' stored with that type.
        Const lCount As String = "SELECT COUNT(*) FROM tblCaseParty WHERE CaseID = @CaseID AND CasePartyType = 'PLTF'"
        For Each lName As String In {"Plaintiff One", "Plaintiff Two"}
            ' The handler name here is utmMain_toolClick with a lower-case t, unlike the events
            ' grid's utmMain_ToolClick. ToolClick finds the method by this exact name.
            NewCaseTests.WithNewParty(lName, Sub() ToolClick(lTab, lTab.AddParty.DropDownItems("addparty_PLTF"), "utmMain_toolClick"))
        Next
        Assert.Equal(2, CaseEntryTests.Count(lCount, lCase.CaseID))
        ' The grid rows are summed over every party group, so 2 means the two plaintiffs are shown
        ' and no other rows appear in any group.
        Assert.Equal(2, lTab.pnlCasePartyType.Controls.OfType(Of ucCasePartiesGroup).Sum(Function(g) g.fg.Rows.Count))

        ' The last case party becomes current so Delete Party acts on it. Answering Yes takes the
        ' plaintiff count from 2 to 1.
        lTab.CurrentCaseParty = lForm.CaseObject.CaseParties.Last
        CourtFixture.MessagesOf(Sub() ToolClick(lTab, lTab.DeleteParty, "utmMain_toolClick"), DialogResult.Yes)
        Assert.Equal(1, CaseEntryTests.Count(lCount, lCase.CaseID))
    End Sub

    ''' <summary>An attorney added from a defendant's menu, on a case with no first defendant recorded, records that defendant as the first defendant, not the attorney.</summary>
    <Fact>
    Public Sub AnAttorneyAddedToADefendantRecordsTheDefendantAsFirstDefendant()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.utcCase.Tabs("ucCaseParties").Selected = True
        Dim lTab As ucCaseParties2 = lForm.pnlCaseParties.Controls.OfType(Of ucCaseParties2).Single
        NewCaseTests.WithNewParty("Defendant One", Sub() ToolClick(lTab, lTab.AddParty.DropDownItems("addparty_DEF"), "utmMain_toolClick"))
        Dim lDefendant As cCaseParty = lForm.CaseObject.CaseParties.GetByCasePartyType("DEF")
        ' Only the loaded case object is reset to 0, after the defendant has been added. The
        ' attorney add is then what has to set the value.
        lForm.CaseObject.FirstDefendantID = 0
        ' Only the defendant has been added, so the single group that has rows is the defendant's,
        ' and its AddAttorney is called directly.
        Dim lGroup As ucCasePartiesGroup = lTab.pnlCasePartyType.Controls.OfType(Of ucCasePartiesGroup).Single(Function(g) g.fg.Rows.Count > 0)
        NewCaseTests.WithNewParty("Attorney One", Sub() lGroup.AddAttorney(lDefendant))
        Assert.Equal(lDefendant.PartyID, lForm.CaseObject.FirstDefendantID)
    End Sub

    ''' <summary>Adding an attorney to a defendant whose first attorney is deactivated and second active offers to deactivate the active one (setting PromptForDeactivateOnSecondAttorney).</summary>
    <Fact>
    Public Sub AnotherAttorneyOffersToDeactivateTheOneActiveAttorney()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        lForm.utcCase.Tabs("ucCaseParties").Selected = True
        Dim lTab As ucCaseParties2 = lForm.pnlCaseParties.Controls.OfType(Of ucCaseParties2).Single
        NewCaseTests.WithNewParty("Defendant Two", Sub() ToolClick(lTab, lTab.AddParty.DropDownItems("addparty_DEF"), "utmMain_toolClick"))
        Dim lDefendant As cCaseParty = lForm.CaseObject.CaseParties.GetByCasePartyType("DEF")
        lTab.CurrentCaseParty = lDefendant
        ' An existing setting row is reused, or a new one is created if there is none. In Finally
        ' its value is blanked again so later tests run without the prompt.
        Dim lSetting As cSetting = If(CourtGlobal.Globals.Settings.GetBySettingKey("PromptForDeactivateOnSecondAttorney"), CourtGlobal.Globals.Settings.CreateNew)
        lSetting.SettingKey = "PromptForDeactivateOnSecondAttorney"
        lSetting.SettingValue = "True"
        lSetting.Save()
        Try
            NewCaseTests.WithNewParty("Attorney Gone", Sub() lTab.AddAttorney(lDefendant))
            ' The first attorney is deactivated only after it has been added, so the second add
            ' leaves one deactivated attorney and one active one. That is the state the third add
            ' must react to.
            lDefendant.Attorneys(0).DeactivateDate = Date.Today
            lDefendant.Attorneys(0).Save()
            NewCaseTests.WithNewParty("Attorney Kept", Sub() lTab.AddAttorney(lDefendant))
            ' An attorney whose DeactivateDate is Date.MinValue counts as active here. Single
            ' proves exactly one is active before the third add.
            Dim lActive As cCaseParty = lDefendant.Attorneys.Single(Function(a) a.DeactivateDate = Date.MinValue)
            Dim lShown As List(Of String) = NewCaseTests.WithNewParty("Attorney Third", Sub() lTab.AddAttorney(lDefendant))
            ' Exactly one message must be shown, and it must name the active attorney; the text
            ' after "?: " is not checked.
            Assert.StartsWith("Deactivate " & lActive.DisplayName & "?: ", Assert.Single(lShown))
        Finally
            lSetting.SettingValue = ""
            lSetting.Save()
        End Try
    End Sub

    ''' <summary>Unticking the case box of a case party's address in the party editor unlinks it and leaves the party's active address as it was.</summary>
    <Fact>
    Public Sub UntickingAnAddressesCaseBoxKeepsTheActiveAddress()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The party gets two addresses: an active home address and a second address, not marked
        ' active, that only the case links to.
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "MOVER"
        With lParty.PartyAddresses.Add()
            .Address1 = "1 HOME ST"
            .Active = True
        End With
        lParty.PartyAddresses.Add().Address1 = "2 CASE ST"
        lParty.Save()
        Dim lCaseParty As cCaseParty = lCase.CaseParties.CreateNew()
        lCaseParty.CasePartyType = "DEF"
        lCaseParty.Party = lParty
        lCaseParty.CaseID = lCase.CaseID
        lCaseParty.Save()
        Dim lCaseAddress As cPartyAddress = lParty.PartyAddresses.Cast(Of cPartyAddress).Single(Function(a) a.Address1 = "2 CASE ST")
        ' The case's link to the second address is written directly into tblCasePartyAddress, so
        ' it already exists in the database when the editor loads.
        CourtTestData.Exec("INSERT INTO tblCasePartyAddress (CasePartyID, PartyAddressID) VALUES (@p0, @p1)", lCaseParty.CasePartyID, lCaseAddress.PartyAddressID)
        ' A freshly loaded cCase is used so the editor sees the case party and its address link as
        ' stored, not the objects built above.
        Dim lOpened As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lOpened.Load(lCase.CaseID)
        Using lForm As New frmEditParty(lOpened.CaseParties.GetByPartyID(lParty.PartyID).Party, lOpened) With {.IsCaseParty = True, .CasePartyID = lCaseParty.CasePartyID}
            lForm.LoadPartyInformation()
            lForm.Show()
            Dim lGrid As ucCasePartyAddressGrid = CType(lForm.pnlPartyAddress.Controls(0), ucCasePartyAddressGrid)
            Dim lRow As Integer = lGrid.fgCaseAddresses.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) TypeOf r.UserData Is cPartyAddress AndAlso CType(r.UserData, cPartyAddress).Address1 = "2 CASE ST").Index
            ' Column 1 is the case box. It must start ticked, which shows the inserted link was
            ' read.
            Assert.True(CBool(lGrid.fgCaseAddresses(lRow, 1)))
            lGrid.fgCaseAddresses(lRow, 1) = False
            ' The cell was set in code, so the AfterEdit handler is called by hand with the edited
            ' row and column 1.
            GetType(ucCasePartyAddressGrid).GetMethod("fgCaseAddresses_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {lGrid.fgCaseAddresses, New C1.Win.C1FlexGrid.RowColEventArgs(lRow, 1)})
            ' OK must save without showing any message.
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
        End Using
        Dim lSaved As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lSaved.Load(lParty.PartyID)
        ' After the save only the home address may be active: unlinking must neither make the case
        ' address active nor deactivate the home address.
        Assert.Equal({"1 HOME ST"}, lSaved.PartyAddresses.Cast(Of cPartyAddress).Where(Function(a) a.Active).Select(Function(a) a.Address1))
    End Sub

    ''' <summary>A case party picked in a party's Add Relationship row on the Parties tab is stored as related on both sides.</summary>
    <Fact>
    Public Sub ARelatedPartyPickedOnThePartiesTabIsStoredOnBothSides()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCaseParties").Selected = True
        Dim lTab As ucCaseParties2 = lForm.pnlCaseParties.Controls.OfType(Of ucCaseParties2).Single
        NewCaseTests.WithNewParty("Defendant Rel", Sub() ToolClick(lTab, lTab.AddParty.DropDownItems("addparty_DEF"), "utmMain_toolClick"))
        NewCaseTests.WithNewParty("Plaintiff Rel", Sub() ToolClick(lTab, lTab.AddParty.DropDownItems("addparty_PLTF"), "utmMain_toolClick"))
        lTab.CurrentCaseParty = lForm.CaseObject.CaseParties.GetByCasePartyType("DEF")
        ' CaseDocumentsTests.Every supplies the controls under the tab. Single requires exactly
        ' one child collection with type name cPartyRelationships.
        Dim lGrid As ucCasePartyChildCollection = CaseDocumentsTests.Every(lTab).OfType(Of ucCasePartyChildCollection).Single(Function(c) c.FENRIZACollectionTypeName = "cPartyRelationships")
        Dim lRow As Integer = lGrid.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) TypeOf r.UserData Is cCasePartyRelationship).Index
        lGrid.fg.Row = lRow
        ' The plaintiff's display name is put in column 0, and fg_AfterEdit is then called by hand
        ' because the value was set in code.
        lGrid.fg(lRow, 0) = lForm.CaseObject.CaseParties.GetByCasePartyType("PLTF").DisplayName
        GetType(ucCasePartyChildCollection).GetMethod("fg_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {lGrid.fg, New C1.Win.C1FlexGrid.RowColEventArgs(lRow, 0)})
        ' Only relationships of this case's parties that have a related party set are counted. The
        ' total is 2 only if both the defendant's side and the plaintiff's side were stored.
        Assert.Equal(2, CaseEntryTests.Count("SELECT COUNT(*) FROM tblCasePartyRelationship r INNER JOIN tblCaseParty cp ON cp.CasePartyID = r.CasePartyID WHERE cp.CaseID = @CaseID AND r.RelatedCasePartyID > 0", lCase.CaseID))
    End Sub

    <Fact>
    Public Sub RecentListsTheOpenedCaseByItsNumberEvenWithoutAStyle()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        CaseSearchTests.OpenCase(lCase.CaseID)
        ' Each recent case is a hosted control in the menu, named opencase_ plus the case ID;
        ' Single requires exactly one for this case.
        Dim lHost = CaseSearchTests.MainForm.mnuMostRecentCases.DropDownItems.OfType(Of ToolStripControlHost).Single(Function(h) h.Name = "opencase_" & lCase.CaseID)
        Dim lLabel As FENRIZA.DradaNo.DoubleLabel = CType(lHost.Control, FENRIZA.DradaNo.DoubleLabel)
        Assert.Equal("Case: " & lCase.CaseNumber, lLabel.FirstLineText)
        ' The first line must be at least as wide as its text measured in Verdana 8.5, less 10
        ' pixels of slack, so the case number is not cut off.
        Assert.True(lLabel.FirstLine.Width >= TextRenderer.MeasureText(lLabel.FirstLineText, New Drawing.Font("Verdana", 8.5F)).Width - 10)
    End Sub

End Class

''' <summary>
''' This class is in the same Court collection, so it never runs alongside the other classes that
''' share CourtGlobal.
''' </summary>
<Collection("Court")>
Public Class PartyDateOfBirthTests

    ''' <summary>A date of birth typed on the party editor's Party Information tab and ended with Enter is saved with the party.</summary>
    <Fact>
    Public Sub ADateOfBirthTypedOnThePartyEditorIsSaved()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        lParty.PartyNames.Add().LastOrBusinessName = "DOBSON"
        lParty.Save()
        Using lForm As New frmEditParty(lParty, False, CourtGlobal.Globals)
            lForm.LoadPartyInformation()
            lForm.Show()
            ' DoEvents runs pending window messages after Show, before the party grid is searched
            ' for.
            Application.DoEvents()
            Dim lGrid As FENRIZA.Court.CourtControls.PTGQAGrid = lForm.Controls.Find("qagParty", True).OfType(Of FENRIZA.Court.CourtControls.PTGQAGrid).Single
            ' Row 0 is the header, so rows 1 to Count - 1 are searched for the single row whose
            ' column 0 reads Date of Birth.
            Dim lRow As Integer = Enumerable.Range(1, lGrid.Rows.Count - 1).Single(Function(r) CStr(lGrid(r, 0)) = "Date of Birth")
            lGrid.Select(lRow, 1)
            Assert.True(lGrid.StartEditing(lRow, 1))
            ' While editing this row the grid's editor is a FENRIZADateBox, and keys are sent to
            ' its inner TextBox.
            Dim lBox As TextBox = CType(lGrid.Editor, FENRIZA.DradaNo.FENRIZADateBox).TextBox
            Dim lPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Each character goes through OnKeyPress as typed input. "01151980" is read as month
            ' 01, day 15, year 1980, which is the date asserted at the end.
            For Each lKey As Char In "01151980"
                lPress.Invoke(lBox, {New KeyPressEventArgs(lKey)})
            Next
            ' Enter is sent through OnKeyDown to end the edit the way a user would before clicking
            ' OK.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lBox, {New KeyEventArgs(Keys.Return)})
            Assert.Empty(CourtFixture.MessagesOf(AddressOf lForm.btnOK.PerformClick))
        End Using
        ' The saved DOB is read directly from tblParty rather than from the party object.
        Assert.Equal(New Date(1980, 1, 15), CDate(ExportsTests.Scalar("SELECT DOB FROM tblParty WHERE PartyID = @PartyID", "@PartyID", lParty.PartyID)))
    End Sub

End Class

<Collection("Court")>
Public Class PartyCasesAmountOwedTests

    ''' <summary>Case Search by party lists the party's cases, and the cases selected give their Total Amount Owed.</summary>
    <Fact>
    Public Sub CasesOfAPartySelectedGiveTheAmountTheyOwe()
        Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals) With {.PrimaryPartyType = "DEF", .Active = True}
        ' The ticks make the name unique, so the search by name finds only the two cases made
        ' here.
        Dim lName As String = "OWING" & Date.Now.Ticks
        lParty.PartyNames.Add().LastOrBusinessName = lName
        lParty.Save()
        Dim lOwed As Decimal = 0
        For lCount As Integer = 1 To 2
            ' Each case is built with two fees. The outstanding amounts of both fees on both cases
            ' are added into the expected total.
            Dim lCase As cCase = CaseFeesLienTests.CaseWithTwoFees()
            lCase.CaseParties.CreateNew("DEF").Party = lParty
            lCase.Save()
            lOwed += lCase.CaseFees.Cast(Of cCaseFee).Sum(Function(f) f.AmountOutstanding)
        Next
        Using lSearch As New frmSearchCase(Nothing) With {.SearchMode = frmSearchCase.eSearchMode.Workspace}
            lSearch.Show()
            lSearch.utcSearchCase.Tabs("searchparty").Selected = True
            lSearch.txtLastOrBusinessName.Text = lName
            lSearch.btnSearch.PerformClick()
            ' The search button is taken to be off while the search runs. The loop waits for it to
            ' come back but gives up after 20 seconds, so a stuck search fails on the row count
            ' instead of hanging.
            Dim lUntil As Date = Date.Now.AddSeconds(20)
            Do Until lSearch.btnSearch.Enabled OrElse Date.Now > lUntil
                Application.DoEvents()
            Loop
            Assert.Equal(2, lSearch.ug.Rows.Count)
            For Each lRow In lSearch.ug.Rows
                lRow.Selected = True
            Next
            ' Format "N" gives group separators and two decimals in the current culture, e.g.
            ' 1234.5 gives 1,234.50. The label has two spaces after the colon.
            Assert.Equal(String.Format("Total Amount Owed:  ${0}", Format(lOwed, "N")), lSearch.lblTotalAmountOutstanding.Text)
        End Using
    End Sub

End Class
