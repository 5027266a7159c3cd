' The calendars, the Reports menu's reports and the dashboard, each through its screen as frmMain
' opens it, on rows that the tests write.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Helpers that write rows straight into the database and answer the query parameter dialog. As
''' module members they are called unqualified from every test class below, so a change to their SQL
''' or parameter names reaches all of them.
''' </summary>
Friend Module CourtTestData
    ''' <summary>
    ''' Runs pSql with pValues bound by position and returns the first column of the first row of
    ''' the last result table. The same helper serves INSERT, UPDATE and DELETE, whose value is
    ''' ignored, and scalar SELECTs.
    ''' </summary>
    Public Function Exec(ByVal pSql As String, ParamArray pValues() As Object) As Object
        Dim lCmd = CourtGlobal.Database.GetCommand(pSql)
        For i As Integer = 0 To pValues.Length - 1
            ' Names follow position: the first value binds to @p0, the third to @p2. The SQL text
            ' must use exactly these names, and a value may be used more than once, as @p1 is in
            ' NewCase.
            lCmd.Parameters.Add(CourtGlobal.Database.Param("@p" & i, pValues(i)))
        Next
        ' The last table is read, so a batch that ends in a SELECT yields that SELECT's value. The
        ' null-conditional operators turn a missing table or an empty result into Nothing instead
        ' of an exception. The docket removal test asserts Nothing through this path.
        Return CourtGlobal.Database.GetDataSet(lCmd).Tables.Cast(Of DataTable).LastOrDefault?.Rows.Cast(Of DataRow).FirstOrDefault?.Item(0)
    End Function

    ''' <summary>A new party of the type with that name; its ID.</summary>
    Public Function NewParty(ByVal pType As String, ByVal pLastName As String) As Integer
        ' Twelve hex characters from a new GUID make the party code unique on every run, so the
        ' new row can be found again by that code below.
        Dim lCode As String = Guid.NewGuid.ToString("N").Substring(0, 12)
        Exec("INSERT INTO tblParty (PartyCode, PrimaryPartyType, Active, CreateDate) VALUES (@p0, @p1, 1, GETDATE())", lCode, pType)
        Dim lID As Integer = CInt(Exec("SELECT PartyID FROM tblParty WHERE PartyCode = @p0", lCode))
        ' The name type '0' and the first name 'Test' are fixed. Only the last name varies, and
        ' that is the text the calendar, report and link tests look for.
        Exec("INSERT INTO tblPartyName (PartyID, PartyNameType, LastOrBusinessName, FirstName, CreateDate) VALUES (@p0, '0', @p1, 'Test', GETDATE())", lID, pLastName)
        ' Reloads the cached party globals so that screens built afterwards, which read parties
        ' from the globals, can see the new party.
        CourtGlobal.Globals.ReloadGlobals("tblParty")
        Return lID
    End Function

    ''' <summary>A case with that number and status, and (for a judge) an event of the judge on the case.</summary>
    Public Sub NewCase(ByVal pNumber As String, ByVal pStatus As String, Optional ByVal pJudgeID As Integer = 0, Optional ByVal pStart As Date = Nothing, Optional ByVal pEventType As String = "")
        ' Every case written here gets court type 1 and the current server time as its create
        ' date.
        Exec("INSERT INTO tblCase (CaseNumber, CaseStatus, CourtTypeID, CreateDate) VALUES (@p0, @p1, 1, GETDATE())", pNumber, pStatus)
        ' With no judge, only the case row is written; no event and no link are made.
        If pJudgeID = 0 Then Exit Sub
        ' The event starts and ends at pStart, since both columns bind @p1, and it sits in room
        ' CR1. The judge calendar test expects its day list to end in "CR1" because of this.
        Exec("INSERT INTO tblEvent (JudgeID, StartDateTime, EndDateTime, EventTypeDescription, CourtRoomCode, Active) VALUES (@p0, @p1, @p1, @p2, 'CR1', 1)", pJudgeID, pStart, pEventType)
        ' Links the judge's highest EventID to the highest CaseID with that number through MAX
        ' over a cross join, so the event and case just inserted are paired. The case's start time
        ' is taken from pStart.
        Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime) SELECT MAX(e.EventID), MAX(c.CaseID), @p1 FROM tblEvent e, tblCase c WHERE e.JudgeID = @p0 AND c.CaseNumber = @p2", pJudgeID, pStart, pNumber)
    End Sub

    ''' <summary>Runs pAction; when the query's parameter dialog shows, pFill fills it and Perform Search is clicked.</summary>
    Public Sub WithSearchDialog(ByVal pFill As Action(Of frmSearch), ByVal pAction As Action)
        ' The timer runs on the UI thread. When pAction opens the search modally, the ticks still
        ' fire inside that dialog's message loop, which is how the dialog gets filled while
        ' pAction is blocked.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lSearch = Application.OpenForms.OfType(Of frmSearch).FirstOrDefault(Function(f) f.Visible)
                                    ' Nothing is done while the dialog is missing or while any
                                    ' message box (matched by type name) is open. A refusal
                                    ' message is then left for MessagesOf to collect instead of
                                    ' being buried under a second search.
                                    If lSearch Is Nothing OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm") Then Exit Sub
                                    ' Stops before filling so the dialog is handled once, even if
                                    ' the click below pumps messages and another tick would
                                    ' otherwise arrive.
                                    lTimer.Stop()
                                    pFill(lSearch)
                                    lSearch.btnSearch.PerformClick()
                                    ' A refused search, such as a blank required field or a
                                    ' reversed date range, leaves the dialog open with no result.
                                    ' Cancel then closes it so that pAction can return.
                                    If lSearch.DialogResult = DialogResult.None Then lSearch.btnCancel.PerformClick()
                                End Sub
        lTimer.Start()
        Try
            pAction()
        Finally
            lTimer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the parameter control for pFieldName among the dialog's parameter panel. First throws
    ''' if the query has no parameter with that field name.
    ''' </summary>
    Public Function Param(ByVal pSearch As frmSearch, ByVal pFieldName As String) As SearchItemInterface
        Return pSearch.tlpParameters.Controls.OfType(Of SearchItemInterface).First(Function(i) i.ParamFieldName = pFieldName)
    End Function
End Module

''' <summary>
''' Being in the "Court" collection, these classes share one xUnit collection, so their tests run
''' one at a time against the same database and open forms.
''' </summary>
<Collection("Court")>
Public Class CalendarsAndReportsTests

    ''' <summary>
    ''' Depth-first search for the first CrystalReportViewer at or below pControl. It returns
    ''' Nothing when there is none.
    ''' </summary>
    Friend Shared Function Viewer(ByVal pControl As Control) As Control
        If TypeOf pControl Is CrystalDecisions.Windows.Forms.CrystalReportViewer Then Return pControl
        ' Select is lazy, so FirstOrDefault stops at the first child branch that holds a viewer
        ' and doesn't search the rest.
        Return pControl.Controls.Cast(Of Control).Select(Function(c) Viewer(c)).FirstOrDefault(Function(c) c IsNot Nothing)
    End Function

    ''' <summary>
    ''' Runs the report with key pQueryKey through frmReport, answering its parameter dialog with
    ''' pFill. Returns the viewer's text, or Nothing when the run was refused. pShown receives the
    ''' message boxes shown meanwhile.
    ''' </summary>
    Friend Shared Function RunReport(ByVal pQueryKey As String, ByVal pFill As Action(Of frmSearch), ByRef pShown As List(Of String)) As String
        ' Points the current directory at the test output folder before the report runs, as each
        ' report test in this file does first.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' The query is looked up by its key together with the type "Report".
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType(pQueryKey, "Report")
        Using lReport As New frmReport
            Dim lRan As Boolean
            Dim lShown As List(Of String) = Nothing
            ' lRan is RunReport's own answer on whether the report ran. MessagesOf gathers the
            ' message boxes the run raises, while WithSearchDialog fills the parameter dialog the
            ' run opens.
            WithSearchDialog(pFill, Sub() lShown = CourtFixture.MessagesOf(Sub() lRan = lReport.RunReport(lQuery.QueryID, False, True, "", False)))
            ' Copied out through a local because a lambda can't capture a ByRef parameter.
            pShown = lShown
            ' A refused run returns Nothing without looking for a viewer. Otherwise the viewer
            ' must hold exactly one TextBox, since Single throws on none or several, and its lines
            ' are joined with LF.
            Return If(lRan, String.Join(vbLf, Viewer(lReport).Controls.OfType(Of TextBox).Single.Lines), Nothing)
        End Using
    End Function

    <Fact>
    Public Sub AReportFromTheMenuRunsWithItsParametersAndRefusesABlankOne()
        ' "S" plus the current ticks gives a status no earlier run used, so exactly the two cases
        ' written here match whatever rows older runs left.
        Dim lStatus As String = "S" & Now.Ticks
        NewCase("RPT-1", lStatus)
        NewCase("RPT-2", lStatus)
        ' A case with a different status, which must not be listed.
        NewCase("RPT-3", "OPEN")
        Dim lShown As List(Of String) = Nothing

        ' A blank required Case Status is refused: the report doesn't run, and exactly one
        ' validation message is shown.
        Assert.Null(RunReport("CasesByStatus", Sub(s) Param(s, "CaseStatus").ParamValue = "", lShown))
        Assert.Equal({"Valid Search Criteria Required: Case Status is a required field and cannot be left blank." & vbLf}, lShown)

        Dim lText As String = RunReport("CasesByStatus", Sub(s) Param(s, "CaseStatus").ParamValue = lStatus, lShown)
        Assert.Empty(lShown)
        Assert.Contains("CaseStatus: " & lStatus, lText)
        ' Counts the lines that start with "RPT-". RPT-1 and RPT-2 share the fresh status and
        ' RPT-3 is OPEN, so the count is 2.
        Assert.Equal(2, lText.Split(CChar(vbLf)).Count(Function(l) l.StartsWith("RPT-")))
    End Sub

    ''' <summary>
    ''' Builds a fill action that types pBegin and pEnd, as given, into the BeginDate and EndDate
    ''' parameters.
    ''' </summary>
    Friend Shared Function Dates(ByVal pBegin As String, ByVal pEnd As String) As Action(Of frmSearch)
        Return Sub(s)
                   Param(s, "BeginDate").ParamValue = pBegin
                   Param(s, "EndDate").ParamValue = pEnd
               End Sub
    End Function

    <Fact>
    Public Sub TheCourtEventsReportListsTheEventsOfItsDatesAndRefusesAReversedRange()
        Dim lJudge As Integer = NewParty("JDG", "Reportjudge")
        NewCase("EVR-1", "OPEN", lJudge, #3/2/2031 9:00:00 AM#, "Arraignment")
        NewCase("EVR-2", "OPEN", lJudge, #3/3/2031 1:30:00 PM#, "Pretrial")
        NewCase("EVR-3", "OPEN", lJudge, #3/9/2031 9:00:00 AM#, "Trial")
        Dim lShown As List(Of String) = Nothing
        ' Begin 3/3 is after end 3/2, so the range is refused with exactly this message and no
        ' report text.
        Assert.Null(RunReport("CourtEventsByDate", Dates("3/3/2031", "3/2/2031"), lShown))
        Assert.Equal({"Invalid Date Range: Begin Date must be less than or equal to the End Date."}, lShown)

        ' The range 3/2–3/3 takes EVR-1 (3/2 at 9:00 AM) and EVR-2 (3/3 at 1:30 PM), so the end
        ' date covers its whole afternoon. EVR-3 on 3/9 falls outside.
        Dim lText As String = RunReport("CourtEventsByDate", Dates("3/2/2031", "3/3/2031"), lShown)
        Assert.Contains("EVR-1", lText)
        Assert.Contains("EVR-2", lText)
        Assert.DoesNotContain("EVR-3", lText)
    End Sub

    <Fact>
    Public Sub ThePrintMenusReportShowsTheOpenCasesEvents()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lJudge As Integer = NewParty("JDG", "Printjudge")
        ' The judge's new party ID is put into the case number so the number is unique on each
        ' run.
        NewCase("PR-" & lJudge, "OPEN", lJudge, #7/1/2031 9:00:00 AM#, "Arraignment")
        Dim lCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CInt(Exec("SELECT CaseID FROM tblCase WHERE CaseNumber = @p0", "PR-" & lJudge)))
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CaseEvents", "Report")
        ' Printed as the Print menu prints for an open case: the case is handed in directly and no
        ' parameter dialog is answered, so the case alone must satisfy the report.
        Assert.Empty(CourtFixture.MessagesOf(Sub() frmMain.PrintReport(lQuery.QueryID, lCase, Nothing)))
        ' The last open frmReport is the window just shown; Using closes and disposes it at the
        ' end.
        Using lReport As frmReport = Application.OpenForms.OfType(Of frmReport).Last
            Dim lText As String = String.Join(vbLf, Viewer(lReport).Controls.OfType(Of TextBox).Single.Lines)
            Assert.Contains("CaseNumber: PR-" & lJudge, lText)
            Assert.Contains("Arraignment", lText)
            ' Index 0 in the parent's control collection is the front of the z-order, so no
            ' sibling is drawn over the viewer.
            Assert.Equal(0, Viewer(lReport).Parent.Controls.GetChildIndex(Viewer(lReport)))
        End Using
    End Sub

    <Fact>
    Public Sub TheJudgesCalendarListsTheJudgesEventsOfTheChosenDay()
        Dim lJudge As Integer = NewParty("JDG", "Calendarjudge")
        ' Two events on 5/6 and one on 5/7 for the same judge; only the 5/6 pair should reach the
        ' day list.
        NewCase("JC-1", "OPEN", lJudge, #5/6/2031 9:00:00 AM#, "Arraignment")
        NewCase("JC-2", "OPEN", lJudge, #5/6/2031 1:30:00 PM#, "Pretrial")
        NewCase("JC-3", "OPEN", lJudge, #5/7/2031 9:00:00 AM#, "Trial")
        Using lCalendar As New frmYearlyCalendar
            lCalendar.Show()
            ' The judge is chosen by PartyID; Single throws unless the combo holds exactly one
            ' entry for that party.
            lCalendar.cboJudge.SelectedItem = lCalendar.cboJudge.Items.Cast(Of cPartyJudge).Single(Function(j) j.PartyID = lJudge)
            lCalendar.nudYear.Value = 2031
            ' The day that holds events is bolded once the year is set.
            Assert.Contains(#5/6/2031#, lCalendar.calYear.BoldedDates)
            ' Choosing the day fills the day list with that day's events.
            lCalendar.calYear.SetDate(#5/6/2031#)
            Dim lItems = lCalendar.lstDay.Items.Cast(Of String).ToList
            Assert.Equal(2, lItems.Count)
            ' Each item ends in the event type, two spaces and the room. The 9:00 AM Arraignment
            ' comes before the 1:30 PM Pretrial, and JC-3 on 5/7 is absent.
            Assert.EndsWith("Arraignment  CR1", lItems(0))
            Assert.EndsWith("Pretrial  CR1", lItems(1))
        End Using
    End Sub

    <Fact>
    Public Sub ThePartyCalendarAddsAPartysEventsToTheChosenDay()
        Dim lParty As Integer = NewParty("DEF", "Calendarparty")
        Using lCalendar As New frmPartiesCalendar
            lCalendar.Show()
            ' Party Search hands its party to the calendar, which loads the chosen day.
            GetType(frmPartiesCalendar).GetProperty("CurrentParty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lCalendar, CourtGlobal.Globals.OpenGlobalParty(lParty))
            ' Clearing first leaves 6/10/2031 as the only selected day, so the day view holds only
            ' the events added here.
            lCalendar.uciYear.SelectedDateRanges.Clear()
            lCalendar.uciYear.SelectedDateRanges.Add(#6/10/2031#)
            ' Two events are added the same way, differing only in title.
            For Each lTitle As String In {"Hearing", "Meeting"}
                lCalendar.TitleTextBox.Text = lTitle
                lCalendar.DescriptionTextBox.Text = "on the case"
                lCalendar.dtpEndTime.Value = #6/10/2031 11:00:00 AM#
                lCalendar.AddEventButton.PerformClick()
            Next
            ' Each appointment's subject is the title, " - ", then the description, in the order
            ' the events were added.
            Assert.Equal({"Hearing - on the case", "Meeting - on the case"}, lCalendar.uciDay.Appointments.Cast(Of Infragistics.Win.UltraWinSchedule.Appointment).Select(Function(a) a.Subject))
            ' Both events were stored for the party, starting on or after 6/10/2031.
            Assert.Equal(2, CInt(Exec("SELECT COUNT(*) FROM tblPersonalEvent WHERE PartyID = @p0 AND StartDateTime >= @p1", lParty, #6/10/2031#)))
        End Using
    End Sub

    <Fact>
    Public Sub ThePartyCalendarLinksListTheEditorsPartiesAndDeleteTheChosenOne()
        ' The signed-in user's party acts as the editor in the links.
        Dim lAdmin As Integer = CourtGlobal.CurrentUser.PartyID
        ' Removes this editor's earlier links so the grid shows only the two written next.
        Exec("DELETE FROM tblPersonalEventPartyLink WHERE EditorPartyID = @p0", lAdmin)
        For Each lName As String In {"Linkone", "Linktwo"}
            ' Each link makes the editor able to edit a new party.
            Exec("INSERT INTO tblPersonalEventPartyLink (EditorPartyID, EditingPartyID, CreateDate) VALUES (@p0, @p1, GETDATE())", lAdmin, NewParty("DEF", lName))
        Next
        Using lLinks As New frmPersonalEventsPartyEditLinks
            lLinks.Show()
            Dim lGrid = lLinks.MainC1FlexGrid
            ' Rows from 1 skip the header row. The part of the Party cell before the first comma
            ' is compared with the last names written above.
            Assert.Equal({"Linkone", "Linktwo"}, Enumerable.Range(1, lGrid.Rows.Count - 1).Select(Function(r) CStr(lGrid(r, "Party")).Split(","c)(0)))
            ' Row 0 is the header row, which Delete refuses with a message.
            lGrid.Row = 0
            Assert.Equal({"Delete Party Calendar Edit: Please select a valid row to delete!"}, CourtFixture.MessagesOf(Sub() lLinks.MainUltraToolbarsManager.Tools("DeletePartyCalendarEdit").PerformClick()))
            ' Deleting row 1 leaves the header and one row in the grid, and one link in the table.
            lGrid.Row = 1
            lLinks.MainUltraToolbarsManager.Tools("DeletePartyCalendarEdit").PerformClick()
            Assert.Equal(2, lGrid.Rows.Count)
            Assert.Equal(1, CInt(Exec("SELECT COUNT(*) FROM tblPersonalEventPartyLink WHERE EditorPartyID = @p0", lAdmin)))
        End Using
    End Sub

    <Fact>
    Public Sub TheOfficerCalendarShowsTheChosenOfficersSpansAndRefusesADeleteOfNone()
        Dim lOfficer As Integer = NewParty("OFF", "Calendarofficer")
        ' Two availability spans on consecutive days for the new officer.
        Exec("INSERT INTO tblPartyAvailability (PartyID, StartDateTime, EndDateTime) VALUES (@p0, @p1, @p2)", lOfficer, #8/4/2031 8:00:00 AM#, #8/4/2031 5:00:00 PM#)
        Exec("INSERT INTO tblPartyAvailability (PartyID, StartDateTime, EndDateTime) VALUES (@p0, @p1, @p2)", lOfficer, #8/5/2031 8:00:00 AM#, #8/5/2031 12:00:00 PM#)
        Using lForm As New frmOfficerCalendar
            lForm.Show()
            Dim lCalendar = lForm.pnlMain.Controls.OfType(Of ucOfficerCalendar).Single
            ' The officer is picked by the value of the combo item; Single throws unless exactly
            ' one item matches.
            lCalendar.cboOfficer.SelectedItem = lCalendar.cboOfficer.Items.OfType(Of cComboItem).Single(Function(i) CInt(i.Value) = lOfficer)
            ' Each span shows as an appointment whose subject is its start and end time, for
            ' example 8:00 to 17:00 as "08:00 AM - 05:00 PM", in start order.
            Assert.Equal({"08:00 AM - 05:00 PM", "08:00 AM - 12:00 PM"}, lCalendar.uciMain.Appointments.Cast(Of Infragistics.Win.UltraWinSchedule.Appointment).Select(Function(a) a.Subject))
            ' OnItemClicked is protected, so it is invoked by reflection to raise ItemClicked for
            ' Delete as a click would. With no range selected, only this message shows.
            Assert.Equal({"No Range(s) Selected: Please select a date range(s)."}, CourtFixture.MessagesOf(Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lCalendar.utmMain, {New ToolStripItemClickedEventArgs(lCalendar.btnDelete)})))
        End Using
    End Sub

    <Fact>
    Public Sub TheFilteredOfficersSpanChosenInTheTreeIsDeleted()
        Dim lOfficer As Integer = NewParty("OFF", "Spanofficer")
        Exec("INSERT INTO tblPartyAvailability (PartyID, StartDateTime, EndDateTime) VALUES (@p0, @p1, @p2)", lOfficer, #9/4/2031 8:00:00 AM#, #9/4/2031 5:00:00 PM#)
        Exec("INSERT INTO tblPartyAvailability (PartyID, StartDateTime, EndDateTime) VALUES (@p0, @p1, @p2)", lOfficer, #9/5/2031 8:00:00 AM#, #9/5/2031 12:00:00 PM#)
        Using lForm As New frmOfficerCalendar
            lForm.Show()
            Dim lCalendar = lForm.pnlMain.Controls.OfType(Of ucOfficerCalendar).Single
            lCalendar.cboOfficer.SelectedItem = lCalendar.cboOfficer.Items.OfType(Of cComboItem).Single(Function(i) CInt(i.Value) = lOfficer)
            ' Selects the first child of the first tree node when it has children, otherwise the
            ' node itself, before Delete is clicked.
            Dim lNode As TreeNode = lCalendar.tvOfficer.Nodes(0)
            lCalendar.tvOfficer.SelectedNode = If(lNode.Nodes.Count > 0, lNode.Nodes(0), lNode)
            ' The delete's confirmation is answered with DialogResult.Yes through MessagesOf's
            ' second argument.
            CourtFixture.MessagesOf(Sub() GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lCalendar.utmMain, {New ToolStripItemClickedEventArgs(lCalendar.btnDelete)}), DialogResult.Yes)
            ' One of the two spans remains.
            Assert.Equal(1, CInt(Exec("SELECT COUNT(*) FROM tblPartyAvailability WHERE PartyID = @p0", lOfficer)))
        End Using
    End Sub

    <Fact>
    Public Sub TheDashboardLoadsItsCountsAndRefreshesItsCases()
        NewCase("DB-1", "OPEN")
        NewCase("DB-2", "CLOS")
        ' The expected count is read after the inserts and covers every case not "CLOS", including
        ' rows from other tests and runs.
        Dim lOpen As Integer = CInt(Exec("SELECT COUNT(*) FROM tblCase WHERE CaseStatus <> 'CLOS'"))
        Using lDashboard As New frmDashboard
            lDashboard.Show()
            Dim lDash As ucDashboard = lDashboard.pnlBase.Controls.OfType(Of ucDashboard).Single
            ' The summary grid must hold exactly one row; Assert.Single returns it.
            Dim lResult = Assert.Single(CType(lDash.ugDash.DataSource, List(Of DashboardResult)))
            Assert.Equal("Open Cases", lResult.Description)
            Assert.Equal(lOpen, lResult.CaseCount)
            ' The case is added after the dashboard loaded, so only RefreshData can make the
            ' detail list grow by one.
            NewCase("DB-3", "OPEN")
            lDash.RefreshData()
            Assert.Equal(lOpen + 1, CType(lDash.ugDetails.DataSource, GridItems_Lower).Count)
        End Using
    End Sub

    <Fact>
    Public Sub AHearingAddedOnTheCaseAtItsTimeCarriesItsTypeToTheCalendarAndRefusesNoType()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The case window's events grid, found anywhere below the form.
        Dim lGrid As ucCaseEventsGrid = CaseSearchTests.OpenCase(lCase.CaseID).Controls.Find("ucCaseEventsGrid", True).OfType(Of ucCaseEventsGrid).Single
        Dim lRefused As List(Of String) = Nothing
        ' In the add-event dialog, OK is first clicked with no event type, which is refused. Then
        ' type 1, room CR2 and the times are set and OK is clicked again.
        WithDialog(Of frmAddSpecialEvent)(Sub(d)
                                              lRefused = CourtFixture.MessagesOf(Sub() d.btnOK.PerformClick())
                                              d.SpecialEventsControl.cboEventType.SelectedValue = 1
                                              d.SpecialEventsControl.cboCourtRoom.SelectedValue = "CR2"
                                              d.SpecialEventsControl.dtpEnd.Value = #4/8/2031 10:00:00 AM#
                                              d.SpecialEventsControl.dtpStart.Value = #4/8/2031 9:30:00 AM#
                                              d.btnOK.PerformClick()
                                          End Sub, Sub() PartiesEventsTests.ToolClick(lGrid, lGrid.btnAddSpecialEvent, "utmMain_ToolClick"))
        Assert.Equal({"Event Type Missing: You must choose an event type first."}, lRefused)
        ' Joins the event's type, its room and the case event's type. "Hearing CR2 Hearing" shows
        ' that the chosen type reached both rows and that the room reached the event.
        Assert.Equal("Hearing CR2 Hearing", Exec("SELECT e.EventTypeDescription + ' ' + e.CourtRoomCode + ' ' + ce.EventTypeDescription FROM tblCaseEvent ce JOIN tblEvent e ON e.EventID = ce.EventID WHERE ce.CaseID = @p0 AND e.StartDateTime = @p1", lCase.CaseID, #4/8/2031 9:30:00 AM#))
    End Sub

    <Fact>
    Public Sub ACaseAddedToTheCourtDocketIsScheduledAtTheHearingAndRemovedAgain()
        ' A hearing today at 14:00.
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(14))
        Dim lOnDocket As cCase = CaseSearchTests.NewCase()
        ' A first case is scheduled on the hearing so the docket opens with a row in it.
        lOnDocket.ScheduleCaseEvent(lEvent)
        lOnDocket.CaseEvents.Save()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' By Court Docket asks for the hearing in frmNextEvent2, which is answered with this
        ' event; the docket opens as an MDI child.
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Dim lDocket As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        WithDialog(Of frmSearchCase)(Sub(s)
                                         s.txtYear.Text = CStr(lCase.CaseOpenYear)
                                         s.txtSequence.Text = CStr(lCase.CaseSequenceNumber)
                                         s.btnSearch.PerformClick()
                                         ' The search may still be running after the click. The
                                         ' loop waits up to 20 seconds until the dialog has closed
                                         ' itself or Search is enabled again.
                                         Dim lUntil As Date = Date.Now.AddSeconds(20)
                                         Do Until Not s.Visible OrElse s.btnSearch.Enabled OrElse Date.Now > lUntil
                                             Application.DoEvents()
                                         Loop
                                         ' If the dialog is still open, the first result is
                                         ' selected, added to the list, and Done closes it.
                                         If s.Visible Then s.ug.Rows(0).Selected = True : s.btnAddToList.PerformClick() : s.btnDone.PerformClick()
                                     End Sub, Sub() PartiesEventsTests.ToolClick(lDocket, lDocket.btnAddCase, "ToolStrip_ItemClicked"))
        Const lScheduled As String = "SELECT CaseEventTypeDescription FROM tblCaseEvent WHERE CaseID = @p0 AND EventID = @p1 AND CaseStartDateTime = @p2"
        ' The added case is scheduled on the hearing's event at its start time, with the case
        ' event type "Hearing".
        Assert.Equal("Hearing", Exec(lScheduled, lCase.CaseID, lEvent.EventID, lEvent.StartDateTime))
        Dim lRow = lDocket.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) CStr(r("CaseNumber")) = lCase.CaseNumber)

        lDocket.fgList.Row = lRow.Index
        ' Remove is answered Yes. The scheduling row is gone, so Exec returns Nothing.
        CourtFixture.MessagesOf(Sub() PartiesEventsTests.ToolClick(lDocket, lDocket.btnRemoveCase, "ToolStrip_ItemClicked"), DialogResult.Yes)
        Assert.Null(Exec(lScheduled, lCase.CaseID, lEvent.EventID, lEvent.StartDateTime))
    End Sub

    <Fact>
    Public Sub AHearingsTimeChangedOnTheCaseIsMovedOnceConfirmed()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.ScheduleCaseEvent(PartiesEventsTests.NewEvent(#10/6/2031 9:00:00 AM#))
        lCase.CaseEvents.Save()
        Dim lGrid As ucCaseEventsGrid = CaseSearchTests.OpenCase(lCase.CaseID).Controls.Find("ucCaseEventsGrid", True).OfType(Of ucCaseEventsGrid).Single
        ' The private AfterEdit handler is invoked for row 1, column 5, as the grid raises it
        ' after an edit of that cell.
        Dim lAfterEdit = Sub() GetType(ucCaseEventsGrid).GetMethod("fgCaseEvents_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {lGrid.fgCaseEvents, New C1.Win.C1FlexGrid.RowColEventArgs(1, 5)})
        lGrid.fgCaseEvents.Row = 1
        ' Answering No leaves the time at 9:00 AM; answering Yes moves it to 3:30 PM. The cell is
        ' written again before each pass.
        For Each lAnswer In {DialogResult.No, DialogResult.Yes}
            lGrid.fgCaseEvents(1, 5) = "3:30 PM"
            ' The confirmation shows the new date and time in the current culture's default
            ' format.
            Assert.Equal({"Confirm Time Change: Change Case Event Date/Time to: " & #10/6/2031 3:30:00 PM#.ToString}, CourtFixture.MessagesOf(lAfterEdit, lAnswer))
            Assert.Equal(If(lAnswer = DialogResult.Yes, #10/6/2031 3:30:00 PM#, #10/6/2031 9:00:00 AM#), CDate(Exec("SELECT CaseStartDateTime FROM tblCaseEvent WHERE CaseID = @p0", lCase.CaseID)))
        Next
    End Sub

    ''' <summary>A court result that switches to a charge location is taken on the events of a case with no charges.</summary>
    <Fact>
    Public Sub ACourtResultWithASwitchLocationIsTakenOnACaseWithNoCharges()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        lCase.ScheduleCaseEvent(PartiesEventsTests.NewEvent(#10/7/2031 9:00:00 AM#))
        lCase.CaseEvents.Save()
        ' The cached CONT result of court type 1 is given a switch location. Finally sets it back
        ' to an empty string so other tests don't see it.
        Dim lResult = CourtGlobal.Globals.CourtTypes(1).CourtTypeCourtResults.GetByCourtResult("CONT")
        ' The location names a charge by @CaseChargeID, but the case has no charges, so there is
        ' none to fill in.
        lResult.SwitchToLocation = "frmCaseInformation(@CaseID).ucCharges(@CaseChargeID)"
        Try
            Dim lGrid As ucCaseEventsGrid = CaseSearchTests.OpenCase(lCase.CaseID).Controls.Find("ucCaseEventsGrid", True).OfType(Of ucCaseEventsGrid).Single
            lGrid.fgCaseEvents.Row = 1
            lGrid.CaseEvents.Cast(Of cCaseEvent).Single.CourtResult = "CONT"
            Dim lChanged = GetType(ucCaseEventsGrid).GetMethod("CourtResultChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Record.Exception returns Nothing when the call throws nothing. Anything thrown
            ' inside reaches it wrapped by reflection, and the assertion then fails.
            Assert.Null(Record.Exception(Sub() lChanged.Invoke(lGrid, Nothing)))
        Finally
            lResult.SwitchToLocation = ""
        End Try
    End Sub

    ''' <summary>A signature chosen from a report's Remote Signature menu by a user who may manage no signature is refused, as one signed in person is.</summary>
    <Fact>
    Public Sub ARemoteSignatureIsRefusedWithoutTheSignatureRights()
        ' The user's two signature rights are collected, and their permissions are kept in the
        ' same order so that Finally can restore each by index.
        Dim lRights As List(Of FENRIZALib.FENRIZARight) = {"ManageSignatures", "ManageOwnSignature"}.Select(Function(n) CourtGlobal.CurrentUser.Rights(n)).ToList
        Dim lKept As List(Of FENRIZALib.FENRIZARight.PermissionEnum) = lRights.Select(Function(r) r.RightPermission).ToList
        ' Both rights are set to NoAccess for the click below.
        lRights.ForEach(Sub(r) r.RightPermission = FENRIZALib.FENRIZARight.PermissionEnum.NoAccess)
        Try
            Using lReport As New frmReport
                ' A Remote Signature tool is built by hand with the "remotesignature" category and
                ' added to the report window's toolbar. Its click must show only the permissions
                ' message.
                Dim lTool As New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoteSignature1")
                lTool.SharedProps.Category = "remotesignature"
                lReport.utmMain.Tools.Add(lTool)
                Assert.Equal({"Insufficient Permissions: You do not have sufficient permissions to manage signatures."}, CourtFixture.MessagesOf(AddressOf lTool.PerformClick))
            End Using
        Finally
            ' Puts back each right's kept permission, pairing them by index.
            For i As Integer = 0 To lRights.Count - 1
                lRights(i).RightPermission = lKept(i)
            Next
        End Try
    End Sub
End Class

' The calendars, reports, dashboard, options and in-court screens.
<Collection("Court")>
Public Class CalendarsReportsAndInCourtTests

    <Fact>
    Public Sub TheCourtEventsReportListsTheWholeDaysEventsWhenItsDatesCarryTheTimeOfDay()
        Dim lJudge As Integer = NewParty("JDG", "Daytimejudge")
        ' A single 9:00 AM event on 3/4.
        NewCase("EVD-1", "OPEN", lJudge, #3/4/2031 9:00:00 AM#, "Arraignment")
        Dim lShown As List(Of String) = Nothing
        ' The date pickers hold the time of day at which the report was asked for.
        Assert.Contains("EVD-1", CalendarsAndReportsTests.RunReport("CourtEventsByDate", CalendarsAndReportsTests.Dates("3/4/2031 2:00:00 PM", "3/4/2031 2:00:00 PM"), lShown))
    End Sub

    <Fact>
    Public Sub MyCourtsNotificationsNameTheirSenderAsTheMessageDoes()
        Dim lSender As Integer = NewParty("DEF", "Notifysender")
        ' A notification to the current user, with CreateByUserID holding the new party's ID and
        ' the create date set twenty years ahead; row 1 of the grid is expected to be this one.
        Exec("INSERT INTO tblPartyNotification (NotificationSeverity, PartyID, NotificationTitle, CreateDate, CreateByUserID, NotificationMessage) VALUES ('0', @p0, 'Signed', @p1, @p2, 'Signed by the judge.')", CourtGlobal.CurrentUser.PartyID, Date.Now.AddYears(20), lSender)
        Using lMyCourt As New frmMyCourt
            Dim lGrid = lMyCourt.pnlNotifications.Controls.OfType(Of ucMyNotifications).Single.sc.Panel1.Controls.OfType(Of ucNotificationsGrid).Single.fg
            ' The From column shows the sender party's display name.
            Assert.Equal(CourtGlobal.Globals.OpenGlobalParty(lSender).DisplayName, lGrid(1, "From"))
        End Using
    End Sub

    ''' <summary>
    ''' Every control below pControl, each parent before its own children.
    ''' </summary>
    Private Shared Function Descendants(ByVal pControl As Control) As IEnumerable(Of Control)
        Return pControl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>Case > By Court Docket on a new hearing today that holds a new case; the docket.</summary>
    Private Shared Function OpenHearingDocket(ByRef pCase As cCase) As frmCaseInformation
        ' A hearing today at 8:00; the ByRef pCase hands the new case back to the caller.
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
        pCase = CaseSearchTests.NewCase()
        ' The case is put on the hearing directly in the table, with the case event type
        ' "Hearing".
        Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, pCase.CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        ' The newest frmCaseInformation in CourtDocket mode is the docket just opened.
        Return lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
    End Function

    <Fact>
    Public Sub InCourtEachDocketCodeEnteredIsFiledOnce()
        Dim lCase As cCase = Nothing
        Dim lDocket As frmCaseInformation = OpenHearingDocket(lCase)
        ' In Court is opened from the docket's toolbar and comes up as a separate form, not as an
        ' MDI child.
        PartiesEventsTests.ToolClick(lDocket, lDocket.btnInCourt, "ToolStrip_ItemClicked")
        Dim lInCourt As Form = Application.OpenForms.OfType(Of FENRIZA.Court.InCourt.frmMain).Last
        Try
            Dim lTabs = CType(lInCourt.Controls.Find("utcMain", True).Single, Infragistics.Win.UltraWinTabControl.UltraTabControl)
            ' The Details tab holds the quick-link buttons.
            lTabs.SelectedTab = lTabs.Tabs("Details")
            CType(lInCourt.Controls.Find("DocketsButton", True).Single, Button).PerformClick()
            ' The entry line is the first visible DocketEntryTextBox with auto-complete on, among
            ' all the window's descendants.
            Dim lEntry = Descendants(lInCourt).OfType(Of FENRIZA.Court.CourtControls.DocketEntryTextBox).First(Function(d) d.Visible AndAlso d.EnableAutoComplete)
            Dim lDockets As Control = lEntry
            ' Walks up the parents to the ucDockets that owns the entry line; its DocketCase holds
            ' the dockets filed.
            Do Until TypeOf lDockets Is FENRIZA.Court.InCourt.ucDockets
                lDockets = lDockets.Parent
            Loop
            ' The code typed in the entry line and Return, twice.
            For i As Integer = 1 To 2
                lEntry.Text = "MF"
                ' OnKeyDown is protected, so Return is raised by reflection as a keypress would
                ' raise it, once in each pass.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lEntry, {New KeyEventArgs(Keys.Return)})
            Next
            Dim lMF As Integer = CourtGlobal.Globals.DocketCodes.First(Function(c) c.DocketCode = "MF").DocketCodeID
            ' Two entries give exactly two dockets, each with MF's code ID.
            Assert.Equal({lMF, lMF}, CType(lDockets, FENRIZA.Court.InCourt.ucDockets).DocketCase.CaseDockets.Select(Function(d) d.DocketCodeID))
        Finally
            ' Closed through MessagesOf so any prompt on close is collected and doesn't block.
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

    <Fact>
    Public Sub TheCourtDocketsIndigentStatusFormShowsTheSelectedCasesDefendant()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lCase As cCase = Nothing
        Dim lDocket As frmCaseInformation = OpenHearingDocket(lCase)
        ' The defendant is written after the docket opened, so the form has to read it when it is
        ' printed.
        Exec("UPDATE tblCase SET FirstDefendantID = @p0 WHERE CaseID = @p1", NewParty("DEF", "Indigentdefendant"), lCase.CaseID)
        ' FindIndex over all rows, header included, gives the grid row index of the case.
        lDocket.fgList.Row = lDocket.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).ToList.FindIndex(Function(r) CStr(r("CaseNumber")) = lCase.CaseNumber)
        Dim lText As String = Nothing
        ' The form shows in the report viewer, as a dialog.
        WithDialog(Of frmReport)(Sub(r)
                                     ' The text is read and the window closed inside the handler,
                                     ' because the report is shown modally.
                                     lText = String.Join(vbLf, CalendarsAndReportsTests.Viewer(r).Controls.OfType(Of TextBox).Single.Lines)
                                     r.Close()
                                 End Sub, Sub() PartiesEventsTests.ToolClick(lDocket, lDocket.btnIndigentStatusForm, "ToolStrip_ItemClicked"))
        Assert.Contains("CaseID: " & lCase.CaseID, lText)
        ' The case number, two spaces and the defendant's last name, as the form lays them out.
        Assert.Contains(lCase.CaseNumber & "  Indigentdefendant", lText)
    End Sub

    <Fact>
    Public Sub AdminCalendarGridListsTheCalendarsEvents()
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(#9/9/2031 9:00:00 AM#)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        ' The calendar grid is opened through its menu item, found by the name "frmCalendarGrid";
        ' no message may be shown.
        Assert.Empty(CourtFixture.MessagesOf(Sub() lMain.mnuCalendar.DropDownItems("frmCalendarGrid").PerformClick()))
        Using lGrid As frmCalendarGrid = lMain.MdiChildren.OfType(Of frmCalendarGrid).Last
            ' The grid's data source is a cEvents list that must include the new event.
            Assert.Contains(CType(lGrid.ugEvents.DataSource, cEvents), Function(e) e.EventID = lEvent.EventID)
        End Using
    End Sub

End Class

' The court docket's Plea Form and the calendar grid.
<Collection("Court")>
Public Class PleaFormAndCalendarGridTests

    <Fact>
    Public Sub TheCourtDocketsPleaFormFilesThePleasEnteredAndShowsTheForm()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' One charge on the first statute, so the plea dialog has one row.
        With lCase.CaseCharges.CreateNew()
            .ChargeCount = 1
            .InitialStatuteID = CourtGlobal.Globals.Statutes.First.StatuteID
        End With
        lCase.Save()
        Dim lDefendant As Integer = NewParty("DEF", "Pleadefendant")
        ' The defendant is both a case party and the case's first defendant.
        Exec("INSERT INTO tblCaseParty (CaseID, PartyID, CasePartyType) VALUES (@p0, @p1, 'DEF')", lCase.CaseID, lDefendant)
        Exec("UPDATE tblCase SET FirstDefendantID = @p0 WHERE CaseID = @p1", lDefendant, lCase.CaseID)
        Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Dim lDocket As frmCaseInformation = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        ' The docket row of the case is made current before Plea Form is clicked.
        lDocket.fgList.Row = lDocket.fgList.Rows.Cast(Of C1.Win.C1FlexGrid.Row).ToList.FindIndex(Function(r) CStr(r("CaseNumber")) = lCase.CaseNumber)
        ' Guilty on every charge in the plea dialog; the form then shows in a report window.
        WithDialog(Of frmEnterPlea2)(Sub(p)
                                         p.chkGuilty.Checked = True
                                         p.btnOk.PerformClick()
                                     End Sub, Sub() PartiesEventsTests.ToolClick(lDocket, lDocket.btnPleaForm, "ToolStrip_ItemClicked"))
        Dim lText As String
        ' This time the report opens as an MDI child of the main window.
        Using lReport As frmReport = lMain.MdiChildren.OfType(Of frmReport).Last
            lText = String.Join(vbLf, CalendarsAndReportsTests.Viewer(lReport).Controls.OfType(Of TextBox).Single.Lines)
        End Using
        ' "1 - Guilty" pairs the charge count with the plea, and the same text is filed on the
        ' case's docket.
        Assert.Contains("InCourtPlea: 1 - Guilty", lText)
        Assert.Contains(lCase.CaseNumber & "  Pleadefendant", lText)
        Assert.Equal("PLEA ENTERED: 1 - Guilty", Exec("SELECT DocketText FROM tblCaseDocket WHERE CaseID = @p0", lCase.CaseID))
    End Sub

    <Fact>
    Public Sub APleaFormsProsecutorStatusIsSavedAlsoWhenItIsTheChargesCourtStatus()
        Dim lCase As cCase = CaseSearchTests.NewCase()
        With lCase.CaseCharges.CreateNew()
            .ChargeCount = 1
            .InitialStatuteID = CourtGlobal.Globals.Statutes.First.StatuteID
            ' The charge's court status is FILED, the same value then given as the prosecutor
            ' status.
            .ChargeStatus = "FILED"
        End With
        lCase.Save()
        Using lPlea As New frmEnterPlea2(lCase.CaseCharges)
            lPlea.Show()
            ' The prosecutor charge status column.
            lPlea.fgCharges(1, 5) = "FILED"
            ' OK saves the plea dialog.
            lPlea.btnOk.PerformClick()
        End Using
        ' ToString because Exec returns the raw column value as Object.
        Assert.Equal("FILED", Exec("SELECT ProsecutorChargeStatus FROM tblCaseCharge WHERE CaseID = @p0", lCase.CaseID).ToString)
    End Sub

    <Fact>
    Public Sub TheCalendarGridShowsEachEventsTypeByItsDescription()
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(#9/10/2031 9:00:00 AM#)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        Assert.Empty(CourtFixture.MessagesOf(Sub() lMain.mnuCalendar.DropDownItems("frmCalendarGrid").PerformClick()))
        Using lGrid As frmCalendarGrid = lMain.MdiChildren.OfType(Of frmCalendarGrid).Last
            ' The event's row is found through its bound cEvent; Single throws unless exactly one
            ' row matches.
            Dim lRow = lGrid.ugEvents.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Single(Function(r) CType(r.ListObject, cEvent).EventID = lEvent.EventID)
            ' The EventType cell shows the type's description, not its code.
            Assert.Equal("Hearing", lRow.Cells("EventType").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheFinalPleaListIsTheCourtTypesOwn()
        ' A court type code unique to this run: "Z" followed by up to five digits.
        Dim lCourtType As String = "Z" & Environment.TickCount Mod 100000
        ' The lookup group is "CourtFinalPlea" followed by the court type, holding one active
        ' entry, ZP.
        Exec("INSERT INTO tblLookup (LookupGroup, Code, Description, Active) VALUES (@p0, 'ZP', 'Pleaded as the court type asks', 1)", "CourtFinalPlea" & lCourtType)
        ' Clears the cached lookups so the new group is read.
        CourtGlobal.Globals.ClearGlobals("tblLookup")
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(CaseSearchTests.NewCase().CaseID)
        ' The two columns the style needs are added to the grid by hand.
        lForm.fgList.Cols.Add.Name = "CourtFinalPlea"
        lForm.fgList.Cols.Add.Name = "CaseChargeID"
        lForm.InitializeCourtFinalPleaStyle()
        ' The private setter is invoked with the new court type and the value 1.
        GetType(frmCaseInformation).GetMethod("SetComboListForCourtFinalPleaStyle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lForm, {lCourtType, 1})
        ' The list begins with a blank choice, then the group's description, with entries
        ' separated by "|".
        Assert.Equal(" |Pleaded as the court type asks", lForm.fgList.Styles("CourtFinalPleaStyle").ComboList)
    End Sub

End Class

' The in-court window's court results, statute lookup, dispositions and sentencing codes.
<Collection("Court")>
Public Class InCourtWindowTests

    ''' <summary>
    ''' The first visible control named pName at any depth below pParent that is a T; First throws
    ''' if there is none.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal pParent As Control, ByVal pName As String) As T
        Return pParent.Controls.Find(pName, True).OfType(Of T).First(Function(c) c.Visible)
    End Function

    ''' <summary>The tapped choice's codes in a touch list (frmPopLookups); taps pCode's button.</summary>
    Private Shared Function Tap(ByVal pForm As Form, ByVal pCode As String) As String()
        ' The touch list's choices are the LookupButtons in its pnlButtons panel.
        Dim lButtons = pForm.Controls.Find("pnlButtons", True).Single.Controls.OfType(Of FENRIZA.Court.CourtControls.Touch.LookupButton).ToList
        ' A code with no button taps nothing; the offered codes are still returned.
        lButtons.FirstOrDefault(Function(b) b.Lookup.Code = pCode)?.PerformClick()
        ' Closes the list when the tap didn't, so the modal dialog returns.
        If pForm.Visible Then pForm.Close()
        ' The codes in the order of the buttons in the panel.
        Return lButtons.Select(Function(b) b.Lookup.Code).ToArray
    End Function

    ''' <summary>A hearing today holding a new case, its docket opened from Case > By Court Docket and
    ''' In Court from the docket, the case chosen and the Details tab shown; pQuickLink is clicked.</summary>
    Friend Shared Function OpenInCourt(ByRef pCase As cCase, ByVal pQuickLink As String) As Form
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(8))
        pCase = CaseSearchTests.NewCase()
        ' The case is put on today's 8:00 hearing directly in the table, as "Hearing".
        Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, pCase.CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Dim lDocket = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        PartiesEventsTests.ToolClick(lDocket, lDocket.btnInCourt, "ToolStrip_ItemClicked")
        Dim lInCourt As Form = Application.OpenForms.OfType(Of FENRIZA.Court.InCourt.frmMain).Last
        ' The Details tab holds the quick-link buttons such as Sentencing, Events and Prosecutor
        ' Phase.
        Dim lTabs = CType(lInCourt.Controls.Find("utcMain", True).Single, Infragistics.Win.UltraWinTabControl.UltraTabControl)
        lTabs.SelectedTab = lTabs.Tabs("Details")
        ' Single throws unless exactly one control has that quick-link name.
        CType(lInCourt.Controls.Find(pQuickLink, True).Single, Button).PerformClick()
        Return lInCourt
    End Function

    ''' <summary>Sentencing's Add Charge; the statute lookup's visible column captions, the first statute picked.</summary>
    Private Shared Function AddCharge(ByVal pInCourt As Form) As String()
        Dim lCaptions As String() = Nothing
        WithDialog(Of FENRIZA.DradaNo.frmLookup)(Sub(l)
                                                     ' The statute lookup's grid, read while the dialog
                                                     ' is open.
                                                     Dim lGrid = CType(l.Controls.Find("ug", True).Single, Infragistics.Win.UltraWinGrid.UltraGrid)
                                                     lCaptions = lGrid.DisplayLayout.Bands(0).Columns.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridColumn).Where(Function(c) Not c.Hidden).Select(Function(c) c.Header.Caption).ToArray
                                                     ' The lowest StatuteID is picked, and setting
                                                     ' DialogResult closes the modal lookup.
                                                     l.SelectedValue = CInt(Exec("SELECT MIN(StatuteID) FROM tblStatute"))
                                                     l.DialogResult = DialogResult.OK
                                                 End Sub, Sub() CType(pInCourt.Controls.Find("btnAddCharge", True).Single, Button).PerformClick())
        Return lCaptions
    End Function

    <Fact>
    Public Sub InCourtAddChargesStatuteLookupShowsEachStatutesCodeAndDescription()
        Dim lCase As cCase = Nothing
        Dim lInCourt As Form = OpenInCourt(lCase, "SentencingButton")
        Try
            Assert.Equal({"Code", "Statute"}, AddCharge(lInCourt))
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

    <Fact>
    Public Sub InCourtAHearingsCourtResultIsChosenFromTheCourtTypesResults()
        Dim lCase As cCase = Nothing
        Dim lInCourt As Form = OpenInCourt(lCase, "EventsButton")
        Try
            Dim lEvents = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lInCourt, "EventsGrid")
            ' Row is set to -1 first so that setting 1 is a change of row even when row 1 was
            ' already current.
            lEvents.Row = -1
            lEvents.Row = 1
            Dim lOffered As String() = Nothing
            WithDialog(Of FENRIZA.Court.CourtControls.frmPopLookups)(Sub(p) lOffered = Tap(p, "CONT"), Sub() Find(Of Button)(lInCourt, "btnCourtResult").PerformClick())
            ' Only CONT and DISP are offered for this court type, in that order.
            Assert.Equal({"CONT", "DISP"}, lOffered)
            Assert.Equal("CONT", Exec("SELECT CourtResult FROM tblCaseEvent WHERE CaseID = @p0", lCase.CaseID))
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

    <Fact>
    Public Sub InCourtAChargesDispositionIsOfferedAndDisposingItGivesTheHearingItsDisposedResult()
        Dim lCase As cCase = Nothing
        Dim lInCourt As Form = OpenInCourt(lCase, "SentencingButton")
        Try
            AddCharge(lInCourt)
            Dim lOffered As String() = Nothing
            ' The Court Action Taken button opens the touch list, where ADJ is tapped.
            WithDialog(Of FENRIZA.Court.CourtControls.frmPopLookups)(Sub(p) lOffered = Tap(p, "ADJ"), Sub() Find(Of Button)(lInCourt, "btnCourtActionTaken").PerformClick())
            Assert.Contains("ADJ", lOffered)
            Assert.Equal("ADJ", Exec("SELECT CourtActionTaken FROM tblCaseCharge WHERE CaseID = @p0", lCase.CaseID))
            ' Disposing the only charge sets the hearing's court result to DISP.
            Assert.Equal("DISP", Exec("SELECT CourtResult FROM tblCaseEvent WHERE CaseID = @p0", lCase.CaseID))
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

    <Fact>
    Public Sub InCourtAddingAnEventTheCaseIsOnAlreadyNamesThatHearingAndItsTime()
        Dim lCase As cCase = Nothing
        Dim lInCourt As Form = OpenInCourt(lCase, "EventsButton")
        Try
            Dim lEvent As New cEvent(CourtGlobal.Database, CourtGlobal.Globals)
            ' The case's own hearing, loaded by the EventID of its case event.
            lEvent.Load(CInt(Exec("SELECT EventID FROM tblCaseEvent WHERE CaseID = @p0", lCase.CaseID)))
            Dim lShown As List(Of String) = Nothing
            WithDialog(Of frmNextEvent2)(Sub(f) lShown = PartiesEventsTests.PickEvent(f, lEvent), Sub() Find(Of Button)(lInCourt, "btnAddEvent").PerformClick())
            ' The message names the event type and its start time in the general short format, for
            ' example "Hearing" then the date and time.
            Assert.Contains(String.Format("has already been scheduled for Hearing {0:g}", lEvent.StartDateTime), String.Join(vbLf, lShown))
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

    <Fact>
    Public Sub InCourtSentencingOffersTheProbationTypesAndStoresTheOneTapped()
        Dim lCase As cCase = Nothing
        Dim lInCourt As Form = OpenInCourt(lCase, "SentencingButton")
        Try
            AddCharge(lInCourt)
            ' The Probation panel's type lookup; its description button opens the touch list.
            Dim lType As Control = lInCourt.Controls.Find("Probation", True).Single.Controls.Find("lkpType", True).Single
            Dim lOffered As String() = Nothing
            WithDialog(Of FENRIZA.Court.CourtControls.frmPopLookups)(Sub(p) lOffered = Tap(p, "SUP"), Sub() CType(lType.Controls.Find("btnDescription", True).Single, Button).PerformClick())
            ' Exactly the two probation types, SUP and UNSUP, are offered.
            Assert.Equal({"SUP", "UNSUP"}, lOffered)
            Assert.Equal("SUP", Exec("SELECT ProbationTypeCode FROM tblCaseCharge WHERE CaseID = @p0", lCase.CaseID))
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

End Class

' The calendars and the in-court window from a docket.
<Collection("Court")>
Public Class InCourtProsecutorChargeTests

    <Fact>
    Public Sub InCourtAChargeTheProsecutorAddsShowsItsCaseNumber()
        Dim lCase As cCase = Nothing
        Dim lInCourt As Form = InCourtWindowTests.OpenInCourt(lCase, "ProsecutorPhaseButton")
        Try
            ' The first visible control with that name, at any depth below the in-court window.
            Dim lShown = Function(pName As String) lInCourt.Controls.Find(pName, True).First(Function(c) c.Visible)
            WithDialog(Of FENRIZA.DradaNo.frmLookup)(Sub(l)
                                                         l.SelectedValue = CInt(Exec("SELECT MIN(StatuteID) FROM tblStatute"))
                                                         l.DialogResult = DialogResult.OK
                                                     End Sub, Sub() CType(lShown("btnAdd"), Button).PerformClick())
            Dim lGrid = CType(lShown("ChargesGrid"), C1.Win.C1FlexGrid.C1FlexGrid)
            ' The first row after the fixed rows is the charge just added, and its CaseNumber cell
            ' shows the case's number.
            Assert.Equal(lCase.CaseNumber, CStr(lGrid(lGrid.Rows.Fixed, "CaseNumber")))
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

End Class

''' <summary>The label reports that the code prints by their keys, each shown on screen.</summary>
<Collection("Court")>
Public Class LabelReportsTests

    ''' <summary>The text of the report window that pAction opens, modal or not, which is closed; its message boxes and error windows (closed) must be none.</summary>
    Private Shared Function ShownReport(ByVal pAction As Action) As String
        ' Points the current directory at the test output folder before any report opens.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' Report windows already open are remembered so only the new ones are read and closed.
        Dim lBefore As List(Of frmReport) = Application.OpenForms.OfType(Of frmReport).ToList
        Dim lShown As New List(Of String)
        ' Takes the text of each new visible report window and of each visible error window,
        ' closing each so a modal one hands control back.
        Dim lTake As Action = Sub()
                                  For Each lReport In Application.OpenForms.OfType(Of frmReport).Except(lBefore).Where(Function(f) f.Visible).ToList
                                      lShown.Add(String.Join(vbLf, CalendarsAndReportsTests.Viewer(lReport).Controls.OfType(Of TextBox).Single.Lines))
                                      lReport.Close()
                                  Next
                                  For Each lError In Application.OpenForms.OfType(Of FENRIZA.Court.CourtControls.frmExceptionMessage).Where(Function(f) f.Visible).ToList
                                      lShown.Add("Error: " & lError.Text)
                                      lError.Close()
                                  Next
                              End Sub
        Dim lTimer As New Timer With {.Interval = 100}
        ' The timer catches windows shown modally while pAction runs. The call after it catches
        ' any that were left open without being modal.
        AddHandler lTimer.Tick, Sub() lTake()
        lTimer.Start()
        Try
            Assert.Empty(CourtFixture.MessagesOf(pAction))
        Finally
            lTimer.Dispose()
        End Try
        lTake()
        ' Exactly one window is expected: a single report and no error window.
        Return Assert.Single(lShown)
    End Function

    ''' <summary>
    ''' Depth-first search, in child order, for the first control of type T below pControl; it
    ''' returns Nothing if there is none.
    ''' </summary>
    Private Shared Function Inside(Of T As Control)(ByVal pControl As Control) As T
        For Each lChild As Control In pControl.Controls
            Dim lFound As T = If(TryCast(lChild, T), Inside(Of T)(lChild))
            If lFound IsNot Nothing Then Return lFound
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub AnExhibitsPrintLabelShowsItsEvidenceRecordsLabel()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lTab As ucCaseEvidences = CaseTabsTests.Tab(Of ucCaseEvidences)(lCase, "ucCaseEvidences", lHost)
            ' Add Exhibit opens the evidence detail inside the tab.
            CaseTabsTests.ToolClick(lTab, lTab.btnAddExhibit, "utmCaseEvidence_ToolClick")
            Dim lDetail As ucCaseEvidence = Inside(Of ucCaseEvidence)(lTab)
            ' New creates the evidence record whose label is printed.
            lDetail.utmEvidence.Tools("New").PerformClick()
            Dim lText As String = ShownReport(Sub() lDetail.utmEvidence.Tools("PrintLabel").PerformClick())
            ' The label carries the evidence record's ID.
            Assert.Contains(CStr(lDetail.CaseEvidence.EvidenceID), lText)
        End Using
    End Sub

    <Fact>
    Public Sub ACaseLabelIsPrintedToTheLabelPrinter()
        Dim lCase As cCase = CaseTabsTests.NewCase()
        ' The LabelPrinter setting is set to "Screen" so the label shows in a report window. The
        ' previous value is restored in Finally.
        Dim lPrinter As String = FENRIZA.Court.Windows.My.MySettings.Default.LabelPrinter
        FENRIZA.Court.Windows.My.MySettings.Default.LabelPrinter = "Screen"
        Try
            Assert.Contains(lCase.CaseNumber, ShownReport(Sub() Printing.PrintCaseLabel(lCase)))
        Finally
            FENRIZA.Court.Windows.My.MySettings.Default.LabelPrinter = lPrinter
        End Try
    End Sub

    <Fact>
    Public Sub ADocketAddedUnderACodeThatPrintsItsLabelShowsTheDocketLabel()
        ' A docket code unique to this run: "L" followed by up to eight digits.
        Dim lCode As String = "L" & Now.Ticks Mod 100000000
        ' The code belongs to court type 1, is active, has AutoPrintDocketLabel set and files the
        ' text "LABELLED FILING".
        Exec("INSERT INTO tblDocketCode (DocketCode, Description, DocketText, Active, DocketCodeGroup, CourtTypeID, AutoPrintDocketLabel) VALUES (@p0, @p0, 'LABELLED FILING', 1, '', 1, 1)", lCode)
        ' Both caches are reloaded so the case's court type knows the new code.
        CourtGlobal.Globals.ReloadGlobals("tblDocketCode")
        CourtGlobal.Globals.ReloadGlobals("tblCourtType")
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Dim lForm As frmCaseInformation = CaseSearchTests.OpenCase(lCase.CaseID)
        lForm.utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        ' Lets the tab build its content before the docket grid is searched.
        Application.DoEvents()
        Dim lGrid As ucCaseDocketGrid2 = Inside(Of ucCaseDocketGrid2)(lForm.utcCase.Tabs("ucCaseDocketGridControl").TabPage)
        Dim lText As String = ShownReport(Sub()
                                              ' Row 1, column 5 of the new-docket grid is edited
                                              ' with the code. When CheckDocketCode returns False
                                              ' for Return, the edit is finished by hand.
                                              lGrid.fgNewDocket.Select(1, 5)
                                              lGrid.fgNewDocket.StartEditing(1, 5)
                                              lGrid.DocketTextBox.Text = lCode
                                              If Not lGrid.DocketTextBox.CheckDocketCode(New KeyEventArgs(Keys.Return)) Then lGrid.fgNewDocket.FinishEditing()
                                          End Sub)
        Assert.Contains(lCase.CaseNumber, lText)
        ' The docket label shows the case number and the code's docket text.
        Assert.Contains("LABELLED FILING", lText)
    End Sub

End Class

<Collection("Court")>
Public Class ReportsMenuTests

    <Fact>
    Public Sub TheReportsMenuListsOnlyReportsItHandsWhatTheyNeed()
        ' frmMain.PrintReport hands a report the open case (and docket event) for these program controls;
        ' a tab's report (a hearing's, a bond's, a plan's) gets what it needs from its tab's Print menu.
        Dim lItems = CaseSearchTests.MainForm.mnuReports.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) i.AccessibleName = "Report").ToList
        Assert.Contains(lItems, Function(i) i.Text = "Court Events")
        ' The query ID is the third "_"-separated part of the item name; for example, "a_b_42"
        ' names query 42. Each listed report's ProgramControl must be blank, "case", "caselist" or
        ' "courtdocket", ignoring case. The text of any other item is listed in the failure.
        Assert.Empty(lItems.Where(Function(i) Not {"", "case", "caselist", "courtdocket"}.Contains(CourtGlobal.Globals.Queries(CInt(i.Name.Split("_"c)(2))).ProgramControl.ToLower)).Select(Function(i) i.Text))
    End Sub

End Class

' A hearing day walked across the docket, the in-court window and the case window.
<Collection("Court")>
Public Class DocketToolbarOverflowTests

    ''' <summary>In Court clicked in the court docket toolbar's overflow closes the overflow (under Mono it stayed drawn over the next window).</summary>
    <Fact>
    Public Sub InCourtInTheDocketToolbarsOverflowClosesTheOverflow()
        ' A hearing today at 10:00 with a new case on it, opened as the court docket.
        Dim lEvent As cEvent = PartiesEventsTests.NewEvent(Date.Today.AddHours(10))
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Exec("INSERT INTO tblCaseEvent (EventID, CaseID, CaseStartDateTime, EventTypeDescription) VALUES (@p0, @p1, @p2, 'Hearing')", lEvent.EventID, lCase.CaseID, lEvent.StartDateTime)
        Dim lMain As frmMain = CaseSearchTests.MainForm
        WithDialog(Of frmNextEvent2)(Sub(f) PartiesEventsTests.PickEvent(f, lEvent), Sub() lMain.btnByCourtDocket.PerformClick())
        Dim lDocket = lMain.MdiChildren.OfType(Of frmCaseInformation).Last(Function(f) f.OpenMode = frmCaseInformation.eOpenMode.CourtDocket)
        ' The docket toolbar's overflow drop-down is shown, as if the toolbar were too narrow.
        Dim lOverflow As ToolStripDropDown = lDocket.utbCourtDocket.OverflowButton.DropDown
        lOverflow.Show()
        ' OnItemClicked is protected, so it is raised by reflection on the overflow for In Court,
        ' as a click there would.
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lOverflow, {New ToolStripItemClickedEventArgs(lDocket.btnInCourt)})
        Dim lInCourt As Form = Application.OpenForms.OfType(Of FENRIZA.Court.InCourt.frmMain).Last
        Try
            ' After In Court opens, the overflow drop-down must be hidden.
            Assert.False(lOverflow.Visible)
        Finally
            CourtFixture.MessagesOf(Sub() lInCourt.Close())
        End Try
    End Sub

End Class
