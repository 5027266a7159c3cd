' Tests of the calendar, docket and event rules (022_FENRIZACourtBusiness/src/Calendar) against the
' SQL Server stand-in, through the fixture of BusinessTests.vb.
Imports System.Data
Imports FENRIZA.Court.Business

Public Class CalendarTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    ''' <summary>
    ''' Data layer taken from the shared fixture; every business object in these tests is built from
    ''' its DataBase and Globals, so all of them read and write the same test database.
    ''' </summary>
    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>
    ''' Each test starts from a freshly saved case, so the case has a CaseID before dockets, events
    ''' or compliances are attached to it.
    ''' </summary>
    Private Function NewCase() As cCase
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals)
        ' The "N" format gives 32 hex digits without hyphens, and 12 of them keep case numbers
        ' apart across tests and reruns, e.g. "C-" plus 12 characters.
        lCase.CaseNumber = "C-" & Guid.NewGuid.ToString("N").Substring(0, 12)
        lCase.CourtTypeID = 1
        lCase.Save()
        Return lCase
    End Function

    ''' <summary>
    ''' Reads the number straight from tblCaseDocket rather than from the object, so the assertions
    ''' below show what the move methods actually stored.
    ''' </summary>
    Private Function Reloaded(ByVal pDocket As cCaseDocket) As Integer
        Return CInt(_DL.DataBase.ExecuteScalar("SELECT DocketSequenceNumber FROM tblCaseDocket WHERE CaseDocketID = " & pDocket.CaseDocketID))
    End Function

    <Fact>
    Public Sub DocketsAreNumberedWithinTheirDayMovedAndRenumbered()
        Dim lCase As cCase = NewCase()
        Dim lDay As New Date(2026, 3, 2)
        ' Numbers are handed out per date in the order dockets are added, not by time of day: 9:00
        ' gets 1, 15:00 gets 2, the next day starts again at 1, and midnight of the first day,
        ' added last, gets 3.
        Dim lFirst As cCaseDocket = lCase.CaseDockets.AddCaseDocket(lDay.AddHours(9), 1, "first")
        Dim lSecond As cCaseDocket = lCase.CaseDockets.AddCaseDocket(lDay.AddHours(15), 1, "second")
        Dim lOtherDay As cCaseDocket = lCase.CaseDockets.AddCaseDocket(lDay.AddDays(1), 1, "next day")
        Dim lThird As cCaseDocket = lCase.CaseDockets.AddCaseDocket(lDay, 1, "third")
        Assert.Equal({1, 2, 1, 3}, {lFirst.DocketSequenceNumber, lSecond.DocketSequenceNumber, lOtherDay.DocketSequenceNumber, lThird.DocketSequenceNumber})
        ' Saving gives each docket its CaseDocketID, which the exclusion below and Reloaded need.
        lCase.CaseDockets.Save()
        ' A stored docket's own number does not count against it.
        Assert.Equal(3, lCase.CaseDockets.NextSequenceNumber(lDay, lThird.CaseDocketID))
        ' With ID 0 nothing is excluded, so the day's highest number 3 gives 4; with the third
        ' docket excluded, the highest left is 2, giving 3. GetMaxSequenceNumber returns the
        ' highest without adding one.
        Assert.Equal(4, lCase.CaseDockets.NextSequenceNumber(lDay, 0))
        Assert.Equal(3, lCase.CaseDockets.GetMaxSequenceNumber(lDay))

        ' Moving up swaps with the next docket of the day and is stored; the last one stays.
        lFirst.IncreaseSequence()
        ' First (1) and second (2) have swapped.
        Assert.Equal({2, 1}, {Reloaded(lFirst), Reloaded(lSecond)})
        ' The third docket already holds the day's highest number, 3, so moving it up leaves it
        ' where it is.
        lThird.IncreaseSequence()
        Assert.Equal(3, Reloaded(lThird))
        ' Moving down swaps 3 with whichever docket now holds 2, which is the first docket after
        ' the earlier swap; the docket on the other day keeps its 1.
        lThird.DecreaseSequence()
        Assert.Equal({2, 3}, {Reloaded(lThird), Reloaded(lFirst)})
        Assert.Equal(1, Reloaded(lOtherDay))

        ' Renumbering the day closes the gap a deleted docket leaves, in the day's order.
        lSecond.Delete()
        Dim lEvents As New List(Of String)
        ' The handlers read ReSequencingDate while each event fires: it is True when the start
        ' event runs and False by the finish event.
        AddHandler lCase.CaseDockets.ReSequencingDateStarted, Sub(s, e) lEvents.Add("started " & lCase.CaseDockets.ReSequencingDate)
        AddHandler lCase.CaseDockets.ReSequencingDateFinished, Sub(s, e) lEvents.Add("finished " & lCase.CaseDockets.ReSequencingDate)
        ' After the second docket (1) is deleted, the day holds third = 2 and first = 3;
        ' renumbering keeps that order and gives 1 and 2.
        lCase.CaseDockets.ReSequenceDate(lDay)
        Assert.Equal({"started True", "finished False"}, lEvents.ToArray)
        Assert.Equal({1, 2}, {Reloaded(lThird), Reloaded(lFirst)})
    End Sub

    <Fact>
    Public Sub AutoDocketsAreFoundByTheirSourceAndKey()
        Dim lCase As cCase = NewCase()
        Dim lAction As cCaseProcessAction = lCase.CaseProcessActions.CreateNew
        lAction.CaseID = lCase.CaseID
        lAction.Save()
        ' Only this docket is tied to the action through its source table name and ID; the next
        ' one has the same date and type 7 but no source, so it must not be matched.
        Dim lWarrant As cCaseDocket = lCase.CaseDockets.AddCaseDocket(New Date(2026, 3, 2), 7, "warrant")
        lWarrant.SourceTableName = lAction.GetTableName
        lWarrant.SourceTableID = lAction.ID
        lCase.CaseDockets.AddCaseDocket(New Date(2026, 3, 2), 7, "keyed by hand")
        lCase.CaseDockets.Save()

        ' A match needs both the source and the docket type: type 8 finds nothing.
        Assert.Same(lWarrant, lCase.CaseDockets.FindAutoDocket(lAction, 7))
        Assert.Null(lCase.CaseDockets.FindAutoDocket(lAction, 8))
        Assert.Same(lWarrant, lCase.CaseDockets.GetBySourceTableNameSourceTableID("tblCaseProcessAction", lAction.ID))
        ' Without a key, a source with no docket gets a new one, outside the collection.
        Dim lOther As cCaseProcessAction = lCase.CaseProcessActions.CreateNew
        lOther.CaseID = lCase.CaseID
        lOther.Save()
        ' The overload without a type, for a source that has no docket, returns an unsaved docket
        ' (ID 0) already carrying the source ID, and leaves it out of the collection.
        Dim lNew As cCaseDocket = lCase.CaseDockets.FindAutoDocket(lOther)
        Assert.Equal(0, lNew.CaseDocketID)
        Assert.Equal(lOther.ID, lNew.SourceTableID)
        Assert.False(lCase.CaseDockets.Contains(lNew))
    End Sub

    ''' <summary>
    ''' By default the pattern ends after four occurrences; EndNumber is a string. Each test then
    ''' overrides the fields it needs.
    ''' </summary>
    Private Function Pattern(ByVal pType As cRecurrence.eRecurrenceType, ByVal pStart As Date) As cRecurrence
        Return New cRecurrence(_DL.DataBase, _DL.Globals) With {.enumRecurrenceType = pType, .StartDate = pStart, .enumRecurrenceEndType = cRecurrence.eRecurrenceEndType.EndNumber, .EndNumber = "4"}
    End Function

    <Fact>
    Public Sub RecurrenceGivesTheDatesOfItsPattern()
        ' Every second week on Monday and Wednesday, from a Wednesday.
        Dim lWeekly As cRecurrence = Pattern(cRecurrence.eRecurrenceType.Weekly, New Date(2026, 3, 4))
        lWeekly.NumberWeeks = "2"
        ' Seven flags, one per day, with Monday and Wednesday set. Starting on Wednesday 4 March,
        ' that date counts first, Monday 2 March falls before the start, and with every second
        ' week the next dates are 16, 18 and 30 March, which makes four.
        lWeekly.Weekdays = cRecurrence.IntegerFromWeekdays({False, True, False, True, False, False, False}).ToString
        Assert.Equal({New Date(2026, 3, 4), New Date(2026, 3, 16), New Date(2026, 3, 18), New Date(2026, 3, 30)}, lWeekly.AllDates.Values.ToArray)

        ' The last weekday of every month, until an end date.
        Dim lMonthly As cRecurrence = Pattern(cRecurrence.eRecurrenceType.Monthly, New Date(2026, 1, 10))
        lMonthly.enumRecurrenceMonthType = cRecurrence.eRecurrenceMonthType.Formula
        lMonthly.enumRecurrenceMonthDay = cRecurrence.eRecurrenceMonthDay.Last
        lMonthly.enumRecurrenceMonthDayType = cRecurrence.eRecurrenceMonthDayType.WeekDay
        lMonthly.NumberMonths = 1
        lMonthly.enumRecurrenceEndType = cRecurrence.eRecurrenceEndType.EndDate
        ' The end date wins over the count of four: the last weekday of April is Thursday 30
        ' April, after the end date, so only January 30, February 27 (28 February is a Saturday)
        ' and March 31 remain.
        lMonthly.EndDate = New Date(2026, 4, 29)
        Assert.Equal({New Date(2026, 1, 30), New Date(2026, 2, 27), New Date(2026, 3, 31)}, lMonthly.AllDates.Values.ToArray)

        ' The 31st of every month, clamped to short months; a weekend date moves to Monday.
        Dim lDay As cRecurrence = Pattern(cRecurrence.eRecurrenceType.Monthly, New Date(2026, 1, 1))
        lDay.DayOfMonth = "31"
        lDay.NumberMonths = 1
        lDay.ExcludeWeekends = True
        ' Saturday 31 January moves to Monday 2 February; February is clamped to Saturday the
        ' 28th, which moves to 2 March; 31 March and the clamped 30 April are weekdays.
        Assert.Equal({New Date(2026, 1, 31).AddDays(2), New Date(2026, 2, 28).AddDays(2), New Date(2026, 3, 31), New Date(2026, 4, 30)}, lDay.AllDates.Values.ToArray)

        ' Daily, leaving out a court holiday.
        _DL.DataBase.ExecuteNonQuery("DELETE FROM tblHoliday WHERE HolidayDate = '2031-07-04'; INSERT INTO tblHoliday (HolidayDate, Description) VALUES ('2031-07-04', 'test')")
        ' The holiday row is deleted before it is inserted, so reruns do not duplicate it.
        Dim lDaily As cRecurrence = Pattern(cRecurrence.eRecurrenceType.Daily, New Date(2031, 7, 3))
        lDaily.ExcludeHolidays = True
        lDaily.EndNumber = "2"
        ' With two occurrences, 4 July is skipped as a holiday and Saturday 5 July is kept,
        ' because weekends are not excluded here.
        Assert.Equal({New Date(2031, 7, 3), New Date(2031, 7, 5)}, lDaily.AllDates.Values.ToArray)
    End Sub

    <Fact>
    Public Sub EventsAreListedByDateJudgeAndTypeAndCasesScheduledOnThem()
        Dim lJudge As New cParty(_DL.DataBase, _DL.Globals)
        lJudge.Save()
        ' Random.Next(1000) returns 0 to 999, so the type lies between 900 and 1899, which keeps
        ' other rows in the shared database out of these queries.
        Dim lTypeID As Integer = 900 + New Random().Next(1000)
        Dim lStart As New Date(2030, 5, 6, 9, 0, 0)
        Dim lEvent As New cEvent(_DL.DataBase, _DL.Globals) With {.StartDateTime = lStart, .EventTypeID = lTypeID, .JudgeID = lJudge.PartyID, .Active = True, .CourtRoomCode = "A"}
        lEvent.Save()
        Dim lOther As New cEvent(_DL.DataBase, _DL.Globals) With {.StartDateTime = lStart.AddDays(1), .EventTypeID = lTypeID, .Active = True}
        lOther.Save()

        Dim lByJudge As DataTable = cEvents.GetEventsByParameters(_DL.DataBase, lStart.Date, lJudge.PartyID, lTypeID)
        Assert.Equal({lEvent.EventID}, lByJudge.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("EventID"))).ToArray)
        Assert.Equal(cParty.GetPartyDisplayName(lJudge.PartyID, _DL.DataBase), CStr(lByJudge.Rows(0)("DisplayName")))
        ' Judge 0 applies no judge filter. Both events are found from the start date, but only the
        ' later one from the next day, so the date works as a lower bound.
        Assert.Equal(2, cEvents.GetEventsByParameters(_DL.DataBase, lStart.Date, 0, lTypeID).Rows.Count)
        Assert.Equal(1, cEvents.GetEventsByParameters(_DL.DataBase, lStart.Date.AddDays(1), 0, lTypeID).Rows.Count)

        Dim lCase As cCase = NewCase()
        Dim lCaseEvent As cCaseEvent = lCase.ScheduleCaseEvent(lEvent)
        lCaseEvent.CaseStartDateTime = lStart
        ' IsScheduledFor finds the case event by EventID and returns Nothing for an event that is
        ' not scheduled.
        Assert.Same(lCaseEvent, lCase.CaseEvents.IsScheduledFor(lEvent.EventID))
        Assert.Null(lCase.CaseEvents.IsScheduledFor(lOther.EventID))
        Assert.Empty(lCase.CaseEvents.Validate(Nothing))
        lCase.CaseEvents.Add(New cCaseEvent(_DL.DataBase))
        ' A bare case event with no event or start time adds two validation results, while the
        ' scheduled one adds none.
        Assert.Equal(2, lCase.CaseEvents.Validate(Nothing).Count)
    End Sub

    <Fact>
    Public Sub ARecurringComplianceIsCopiedOnEachDateOfItsPattern()
        Dim lCase As cCase = NewCase()
        Dim lCompliance As cCaseCompliance = lCase.CaseCompliances.CreateNew
        lCompliance.CaseID = lCase.CaseID
        lCompliance.RequiredBy = New Date(2026, 3, 2).ToShortDateString
        lCompliance.RequiredAmount = 50D
        lCompliance.Save()
        ' Weekly on Monday from Monday 2 March, three occurrences: 2, 9 and 16 March.
        Dim lPattern As cRecurrence = Pattern(cRecurrence.eRecurrenceType.Weekly, New Date(2026, 3, 2))
        lPattern.NumberWeeks = "1"
        lPattern.Weekdays = cRecurrence.IntegerFromWeekdays({False, True, False, False, False, False, False}).ToString
        lPattern.EndNumber = "3"
        ' The pattern is tied to the compliance by table name and ID, and that is how
        ' CreateRecurringCompliances finds it.
        lPattern.SourceTableName = lCompliance.GetTableName
        lPattern.SourceTableID = lCompliance.ID
        lPattern.Save()

        Dim lCopies As List(Of cCaseCompliance) = lCompliance.CreateRecurringCompliances()
        Assert.Equal({New Date(2026, 3, 9), New Date(2026, 3, 16)}, lCopies.Select(Function(c) CDate(c.RequiredBy)).ToArray)
        Assert.All(lCopies, Sub(c) Assert.Equal(50D, c.RequiredAmount))
        ' The first date is the compliance itself, so only 9 and 16 March are copied; the
        ' collection holds the original plus the two copies, and the original's balance stays 50.
        Assert.Equal(3, lCase.CaseCompliances.Count)
        Assert.Equal(50D, lCompliance.RequiredBalance)
    End Sub

    <Fact>
    Public Sub TheInCourtQueryMapsGridColumnsToItsFields()
        ' MappedFieldName turns a grid caption, compared without regard to case, into the field
        ' behind its alias ("Case ID" to CaseID). OrginalQueryFieldMappedTo goes the other way,
        ' from field to alias. A column without an alias maps to "".
        Using lManager As New cCourtDocketManager With {.ICPQuery = "SELECT c.CaseID AS [Case ID], ce.CourtResult AS Result, c.CaseNumber FROM tblCase c JOIN tblCaseEvent ce ON ce.CaseID = c.CaseID"}
            Assert.Equal("CaseID", lManager.MappedFieldName("case id"))
            Assert.Equal("Result", lManager.OrginalQueryFieldMappedTo("CourtResult"))
            Assert.Equal("", lManager.MappedFieldName("CaseNumber"))
        End Using
    End Sub

End Class
