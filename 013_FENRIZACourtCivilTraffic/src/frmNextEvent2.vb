' A dialog for picking one or more scheduled court events, narrowed by judge and event type,
' through a month calendar and two grids. Each public constructor chains to the private one first,
' which builds the form and fills both combos. Each then loads a table of events from some months
' back into _events. LoadFilteredData turns _judge and _eventType into a DataTable.Select filter
' stored in _dataRows, bolds those dates and lists the rows for the calendar's selected day in
' fgEvents. Adding a row copies it into fgSelectedEvents and loads a cEvent into SelectedEvents,
' which the caller reads once DialogResult is OK. While _loading is True the combo handlers return
' at once, so setting combos from code does not reload.
Imports FENRIZA.Court.Business
Imports System.Text
Imports C1.Win.C1FlexGrid

Public Class frmNextEvent2

    ''' <summary>
    ''' Passes the event's judge, or Nothing when the event is Nothing, to the judge-and-event
    ''' constructor, then resets the display mode layout and empties the selected-events grid down
    ''' to its header rows.
    ''' </summary>
    Public Sub New(ByVal myEvent As FENRIZA.Court.Business.cEvent)
        Me.New(myEvent?.Judge, myEvent)
        SetVisibilityByDisplayMode()
        fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Preselects an event type and optional judge, loads two months of events, and falls back
    ''' first to all judges and then, if the user agrees, to all event types when nothing matches.
    ''' </summary>
    Public Sub New(ByVal selectedJudge As FENRIZA.Court.Business.cPartyJudge, ByVal eventType As FENRIZA.Court.Business.cEventType, Optional ByVal courtTypeID As Integer = 0)
        Me.New(courtTypeID)
        _loading = True

        SetGridColors(fgEvents)
        SetEventType(eventType)
        _dateSelected = Date.MinValue

        ' The calendar cannot move earlier than 18 months before the database clock, so the
        ' database clock, not the local one, sets the lower bound.
        eventCal.MinDate = Globals.Database.GetCurrentDateTime.AddMonths(-18)

        If Not (selectedJudge Is Nothing) Then
            SetJudge(selectedJudge)
        End If

        Dim judgeID As Integer
        If Not (_judge Is Nothing) Then
            judgeID = _judge.PartyID
        End If

        Dim eventTypeID As Integer
        If Not (_eventType Is Nothing) Then
            eventTypeID = _eventType.EventTypeID
        End If

        ' Judge and event type go in as 0, and the narrowing by judge and type happens afterwards
        ' on this in-memory table in LoadFilteredData.
        _events = FENRIZA.Court.Business.cEvents.GetEventsByParameters(Globals.Database, Globals.Database.GetCurrentDateTime.AddMonths(-2), 0, 0)

        ' When the table is empty, the judge selection is dropped: the combo moves to its first
        ' entry, and because _loading is True that change does not trigger a reload; _judge is
        ' cleared by hand instead.
        If _events.Rows.Count = 0 Then

            MessageBox.Show(String.Format("There are no events scheduled for event type ""{0}"" AND Judge ""{1}"" All Judges will be searched now.", _
                                                eventType?.EventTypeCode, selectedJudge?.DisplayName), "No Events Scheduled", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Me.cboJudges.SelectedIndex = 0
            judgeID = 0
            _judge = Nothing
            _events = FENRIZA.Court.Business.cEvents.GetEventsByParameters(Globals.Database, Globals.Database.GetCurrentDateTime.AddMonths(-2), judgeID, eventTypeID)

        End If

        LoadFilteredData(True)

        ' LoadFilteredData has already shown its own message here, and its direct call to the
        ' event type handler returns at once during loading, so dropping the type filter is
        ' offered here and rerun with _eventType cleared.
        If _dataRows.Length = 0 Then

            If MessageBox.Show("Would you like to see all events?", "Show All Events?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                _eventType = Nothing
                LoadFilteredData(True)
            End If
        End If

        '   Save the court type ID
        _courtTypeID = courtTypeID
        SetVisibilityByDisplayMode()
        fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed
        _loading = False

    End Sub


    ''' <summary>
    ''' Opens on a known event: its type is selected, the calendar jumps to its start date, and the
    ''' event is placed in SelectedEvents; without an event no date is chosen. Six months of events
    ''' are loaded for filtering.
    ''' </summary>
    Public Sub New(ByVal selectedJudge As FENRIZA.Court.Business.cPartyJudge, ByVal myEvent As FENRIZA.Court.Business.cEvent, Optional ByVal courtTypeID As Integer = 0)
        Me.New(courtTypeID)
        _loading = True

        If Not (myEvent Is Nothing) Then

            SetEventType(myEvent.EventType)
            SetDateSelected(myEvent.StartDateTime)

            If Not (myEvent Is Nothing) Then
                Me.SelectedEvents.Add(myEvent)
            End If

        Else : _dateSelected = Date.MinValue
            eventCal.MinDate = Globals.Database.GetCurrentDateTime.AddMonths(-18)

        End If

        If Not (selectedJudge Is Nothing) Then
            SetJudge(selectedJudge)
        End If

        If myEvent Is Nothing Then
            _eventType = Nothing
        End If

        If selectedJudge Is Nothing Then
            _judge = Nothing
        End If

        Dim judgeID As Integer
        If Not (_judge Is Nothing) Then
            judgeID = _judge.PartyID
        End If

        Dim eventTypeID As Integer
        If Not (_eventType Is Nothing) Then
            eventTypeID = _eventType.EventTypeID
        End If

        ' get 6 months worth of events
        _events = Business.cEvents.GetEventsByParameters(Globals.Database, Globals.Database.GetCurrentDateTime.AddMonths(-6), 0, 0)

        ' Bolds every loaded event date; LoadFilteredData just below replaces this with the dates
        ' of the filtered rows only.
        BoldTheDates()

        SetGridColors(fgEvents)
        LoadFilteredData(True)

        SetVisibilityByDisplayMode()
        fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed


        _loading = False

    End Sub

    ''' <summary>
    ''' Shared setup for every constructor. _courtTypeID must be stored before SetupMenu, which
    ''' reads it to choose court-type-specific lists for both combos.
    ''' </summary>
    Private Sub New(Optional ByVal courtTypeID As Integer = 0)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _loading = True

        _courtTypeID = courtTypeID  '   SAVE courtTypeID, we'll need it later.... 

        ' Leaves only the header row, the same reset the grid fill routines use before adding
        ' rows.
        fgEvents.Rows.Count = 1

        SetupMenu()

        SetVisibilityByDisplayMode()
        fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed
        _loading = False

    End Sub

    ' Criteria of the events the user wants to schedule.
    ' Judge & event type can both be nothing
    Private _dateSelected As DateTime = Date.MinValue
    ''' <summary>
    ''' Nothing, or a judge whose PartyID is 0 or less, means no judge filter in LoadFilteredData.
    ''' </summary>
    Private _judge As Business.cPartyJudge
    ''' <summary>
    ''' Nothing, or an ID of 0 or less, means the filter falls back to the event types of the user's
    ''' court types.
    ''' </summary>
    Private _eventType As Business.cEventType
    ''' <summary>
    ''' Created on first use by SelectedEvents, disposed with the form.
    ''' </summary>
    Private _selectedevents As cEvents
    ''' <summary>
    ''' Set True while constructors run so the combo SelectedIndexChanged handlers exit without
    ''' reloading.
    ''' </summary>
    Private _loading As Boolean = False
    ''' <summary>
    ''' Reused by both BoldTheDates overloads and cleared at the start of each.
    ''' </summary>
    Private _dates As New List(Of DateTime)
    ''' <summary>
    ''' Rows read here need the columns EventID, DisplayName, EventTypeDescription, StartDateTime,
    ''' EndDateTime, CaseCount, EventCountMax, Active and EventTypeID.
    ''' </summary>
    Private _events As DataTable
    ''' <summary>
    ''' Result of the last Select in LoadFilteredData; an empty array when nothing matches.
    ''' </summary>
    Private _dataRows() As DataRow
    ''' <summary>
    ''' Zero means no court type, so SetupMenu uses the global lists.
    ''' </summary>
    Private _courtTypeID As Integer = 0

    ''' <summary>
    ''' When Nothing, both selection paths skip the check for the case already being scheduled for
    ''' the chosen event.
    ''' </summary>
    Private _CaseToScheduleEventFor As cCase = Nothing
    ''' <summary>
    ''' Holds reference to case in case we're scheduling a duplicate event when importing
    ''' </summary>
    Public Property CaseToScheduleEventFor() As cCase
        Get
            Return _CaseToScheduleEventFor
        End Get
        Set(ByVal value As cCase)
            _CaseToScheduleEventFor = value
        End Set
    End Property

#Region "Controls"

    ''' <summary>
    ''' Defaults to SelectEvents, the multi-select layout.
    ''' </summary>
    Private _DisplayMode As eDisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
    Public Property DisplayMode() As eDisplayMode
        Get
            Return _DisplayMode
        End Get
        Set(ByVal value As eDisplayMode)
            ' The layout is applied at once, so changing the mode after construction takes effect
            ' without other calls.
            _DisplayMode = value
            SetVisibilityByDisplayMode()
        End Set
    End Property

    ''' <summary>
    ''' SelectEvents shows the selected-events group and buttons; SelectSingleEvent hides them and
    ''' gives the whole splitter to the event list.
    ''' </summary>
    Public Enum eDisplayMode
        SelectEvents
        SelectSingleEvent
    End Enum

    Private Sub SetVisibilityByDisplayMode()
        If Me.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents Then
            Me.ugbSelectedEvents.Visible = True
            Me.pnlButtons.Visible = True
            ' Splits the container roughly in half: a height of 400 gives Ceiling(200 - 10), a
            ' splitter at 190.
            Me.spcGrids.SplitterDistance = Convert.ToInt32(Math.Ceiling(Me.spcGrids.Height / 2 - 10))
        Else
            Me.ugbSelectedEvents.Visible = False
            Me.pnlButtons.Visible = False
            Me.spcGrids.SplitterDistance = Me.spcGrids.Height
        End If
    End Sub

    Public ReadOnly Property SelectedEvents() As cEvents
        Get
            ' Lazily created, so callers always get a collection, empty if nothing was chosen.
            If _selectedevents Is Nothing Then
                _selectedevents = New cEvents(Nothing, Globals)

            End If
            Return _selectedevents
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Fills the event type and judge combos, each headed by an "all" placeholder with ID 0, which
    ''' LoadFilteredData treats as no filter.
    ''' </summary>
    Private Sub SetupMenu()
        ' Set the event types available
        Dim newType As New Business.cEventType(Nothing, Nothing)
        ' SuppressDirty is set before the property assignments so building the placeholder does
        ' not mark it changed.
        newType.SuppressDirty = True

        newType.EventTypeCode = ""
        newType.EventTypeDescription = "<--- ALL EVENT TYPES --->"
        newType.EventTypeID = 0

        Dim eventTypes As cEventTypes
        ' The court type's own list is used only when that setting is on, a court type is given
        ' and that list has at least one entry.
        If (Globals.Settings.FilterEventsByCourtType AndAlso _courtTypeID > 0 AndAlso Globals.CourtTypes(_courtTypeID).EventTypes.Count() > 0) Then
            eventTypes = Globals.CourtTypes(_courtTypeID).EventTypes
        Else
            eventTypes = Globals.EventTypes
        End If

        ' Inserted only when the first entry has a positive ID, so a list that already starts with
        ' the placeholder does not get a second one.
        If eventTypes.Items(0).EventTypeID > 0 Then
            eventTypes.Insert(0, newType)
        End If

        cboEventType.DataSource = eventTypes


        Dim newJudge As New cPartyJudge(Nothing, Nothing)
        newJudge.SuppressDirty = True
        newJudge.PartyID = 0

        Dim newPartyName As New cPartyName(Nothing, Nothing)
        newPartyName.SuppressDirty = True
        newPartyName.LastOrBusinessName = "<--- ALL JUDGES --->"
        newPartyName.PartyNameID = 0

        newJudge.PartyNames.Add(newPartyName)


        ' Set the judge drop down
        Dim activeJudges As cPartyJudges = Nothing
        ' Unlike event types, the court type's judge list is used here without checking that it
        ' has entries.
        If (Globals.Settings.FilterEventsByCourtType AndAlso _courtTypeID > 0) Then
            activeJudges = Globals.CourtTypes(_courtTypeID).Judges
        Else
            activeJudges = Globals.PartyJudges_Active
        End If
        ' Any exception from the lookup or insert is logged without a message box, and the list is
        ' bound anyway, then perhaps without the placeholder.
        Try
            If activeJudges.Items(newJudge.ID).PartyID > 0 Then
                activeJudges.Insert(0, newJudge)
            End If
        Catch ex As Exception
            Globals.LogMessage(ex.Message, ex, TraceEventType.Error, False)
        End Try
        cboJudges.DataSource = activeJudges


    End Sub
    ''' <summary>
    ''' Lists every filtered row in fgEvents whatever its date, unlike DisplaySelectedDateEvents,
    ''' which keeps only the selected day.
    ''' </summary>
    Private Sub DisplayResults()

        Try

            ' The grid is hidden and its layout suspended during the fill so rows are not redrawn
            ' one by one.
            fgEvents.Visible = False
            fgEvents.SuspendLayout()
            fgEvents.Rows.Count = 1
            For Each row As DataRow In _dataRows
                With fgEvents.Rows.Add
                    .UserData = row.Item("EventID")
                    .Item(flxDisplayName) = row.Item("DisplayName")
                    .Item(flxEventType) = row.Item("EventTypeDescription")
                    .Item(flxStartDateTime) = FENRIZALib.Conversion.CDateFromObj(row.Item("StartDateTime"))
                    .Item(flxEndDateTIme) = FENRIZALib.Conversion.CDateFromObj(row.Item("EndDateTime"))
                    .Item(flxCaseCount) = row.Item("CaseCount")
                End With

            Next row
            fgEvents.ResumeLayout()
            fgEvents.Visible = True

        Catch ex As Exception
            Globals.LogMessage("Error Loading fgEvents", ex, TraceEventType.Error, False)
        Finally
            ' Clears the wait cursor that LoadFilteredData turned on, even when the fill fails.
            Application.UseWaitCursor = False

        End Try

    End Sub

    ''' <summary>
    ''' Builds a filter from the current judge and event type, selects the matching rows from
    ''' _events, bolds their dates and shows the rows for the selected calendar day.
    ''' </summary>
    Private Sub LoadFilteredData(ByVal updateBolded As Boolean)

        Dim judgeID As Integer
        If Not (_judge Is Nothing) Then
            judgeID = _judge.PartyID
        End If

        Dim eventTypeID As Integer
        If Not (_eventType Is Nothing) Then
            eventTypeID = _eventType.EventTypeID
        End If

        ' An event type ID of -1 clears the remembered selected date.
        If eventTypeID = -1 Then
            _dateSelected = Date.MinValue

        End If

        Application.UseWaitCursor = True

        Dim sqlFilter As New StringBuilder
        If judgeID > 0 Then
            ' Judges are matched by display name, with quotes doubled: a judge named O'Neil with
            ' type 5 gives "DisplayName = 'O''Neil' AND Active = 1 AND EventTypeID = 5".
            sqlFilter.Append(String.Format("DisplayName = '{0}'", Replace(_judge.DisplayName, "'", "''")))
        End If
        If sqlFilter.Length > 0 Then sqlFilter.Append(" AND ")
        ' Always present, so inactive events are never listed.
        sqlFilter.Append("Active = 1")
        If eventTypeID > 0 Then
            If sqlFilter.Length > 0 Then sqlFilter.Append(" AND ")
            sqlFilter.Append(String.Format("EventTypeID = {0}", eventTypeID))
        Else
            Dim eventTypeIds() As String = Nothing
            If (Globals.Settings.FilterEventsByCourtType) Then
                ' Without a type, events are limited to the IDs returned for the user's court
                ' types and this form's court type; an empty list adds no type condition at all.
                eventTypeIds = Globals.CourtTypeEventTypes.EventTypeIDsByCourtTypes(Globals.Database.CurrentUser.UserCourtTypes(False), _courtTypeID)
            Else
                eventTypeIds = Globals.CourtTypeEventTypes.EventTypeIDsByCourtTypes(Globals.Database.CurrentUser.UserCourtTypes(False), _courtTypeID)
            End If
            If eventTypeIds.Length > 0 Then
                If sqlFilter.Length > 0 Then sqlFilter.Append(" AND ")
                sqlFilter.Append(String.Format("EventTypeID IN ({0})", Join(eventTypeIds, ",")))
            End If
        End If

        _dataRows = _events.Select(sqlFilter.ToString)

        ' With no matching rows the user is told why; if a type filter was set, the combo goes
        ' back to its first entry and the handler is called directly, which outside loading reruns
        ' this method with no type filter.
        If _dataRows.Length = 0 Then
            If _eventType Is Nothing Then
                If Not (_judge Is Nothing) Then
                    MessageBox.Show(String.Format("There are no events scheduled for judge {0}", (_judge.DisplayName & ".")), _
                                    "No Dates Available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("There are no dates available.", "No Dates Available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If


            Else
                MessageBox.Show(String.Format("There are no dates for event type {0}.", _eventType.EventTypeDescription), "No Dates Available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboEventType.SelectedIndex = 0
                cboEventType_SelectedIndexChanged(Me, EventArgs.Empty)
            End If
            Application.UseWaitCursor = False
        End If

        ' Only the dates of the filtered rows end up bold, so the calendar shows where the current
        ' filter has events.
        BoldTheDates(_dataRows)

        DisplaySelectedDateEvents()

    End Sub

    ''' <summary>
    ''' Shows only the filtered rows that start on the calendar's selected day, with EventCountMax
    ''' filled in as well.
    ''' </summary>
    Private Sub DisplaySelectedDateEvents()

        Try

            fgEvents.Visible = False
            fgEvents.SuspendLayout()
            fgEvents.Rows.Count = 1
            For Each row As DataRow In _dataRows
                Dim startDateTime As Date = FENRIZALib.Conversion.CDateFromObj(row.Item("StartDateTime"))
                ' A half-open day window: with the selected day at midnight, an event at 09:00
                ' that day is kept and one at midnight the next day is not.
                If startDateTime >= eventCal.SelectionStart AndAlso startDateTime < eventCal.SelectionStart.AddDays(1) Then
                    With fgEvents.Rows.Add
                        .UserData = row.Item("EventID")
                        .Item(flxDisplayName) = row.Item("DisplayName")
                        .Item(flxEventType) = row.Item("EventTypeDescription")
                        .Item(flxStartDateTime) = startDateTime
                        .Item(flxEndDateTIme) = FENRIZALib.Conversion.CDateFromObj(row.Item("EndDateTime"))
                        .Item(flxCaseCount) = row.Item("CaseCount")
                        .Item(flxEventCountMax) = row.Item("EventCountMax")
                    End With
                End If
            Next row
            ' No row stays current after a refill, so Add and Enter require the user to choose a
            ' row first.
            fgEvents.Row = -1
            fgEvents.ResumeLayout()
            ' Focus goes to the grid so Enter can add the chosen event at once.
            fgEvents.Focus()
            fgEvents.Visible = True

        Catch ex As Exception
            Globals.LogMessage("Error Loading fgEvents", ex, TraceEventType.Error, False)
        Finally
            Application.UseWaitCursor = False

        End Try

    End Sub

    ''' <summary>
    ''' Needs a non-Nothing judge. If no combo entry matches the display name exactly,
    ''' FindStringExact returns -1 and the combo is left with no selection.
    ''' </summary>
    Private Sub SetJudge(ByVal judge As Business.cPartyJudge)
        _judge = judge
        cboJudges.SelectedIndex = cboJudges.FindStringExact(_judge.DisplayName)
    End Sub

    Private Sub SetEventType(ByVal eventType As Business.cEventType)
        _eventType = eventType
        If Not (_eventType Is Nothing) Then
            ' Matched by description text, not ID, so two types with the same description select
            ' the first one.
            cboEventType.SelectedIndex = cboEventType.FindStringExact(eventType.EventTypeDescription)
        End If
    End Sub
    ''' <summary>
    ''' Moving the calendar selection is what decides the day DisplaySelectedDateEvents lists.
    ''' </summary>
    Private Sub SetDateSelected(ByVal d As DateTime)
        _dateSelected = d
        eventCal.SelectionStart = d
    End Sub

    Private Sub eventCal_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles eventCal.KeyDown
        ' Enter on the calendar acts like picking a date, running the same handler with the
        ' current selection range.
        If e.KeyCode = Keys.Enter Then
            Dim dre As New DateRangeEventArgs(eventCal.SelectionStart, eventCal.SelectionEnd)
            eventCal_DateSelected(Me, dre)
            e.Handled = True
        End If
    End Sub

    Private Sub eventCal_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles eventCal.DateSelected
        ' Only records the date; the listing itself reads eventCal.SelectionStart.
        _dateSelected = e.Start
        DisplaySelectedDateEvents()
    End Sub

    ''' <summary>
    ''' Bolds the start dates of every loaded event, before any filter.
    ''' </summary>
    Private Sub BoldTheDates()

        _dates.Clear()

        For Each row As DataRow In _events.Rows
            Dim startDateTime As Date = FENRIZALib.Conversion.CDateFromObj(row.Item("StartDateTime"))
            ' Duplicates are checked on the full date and time, so events at 09:00 and 13:00 on
            ' one day give two entries, though the day is bolded once.
            If _dates.IndexOf(startDateTime) < 0 Then _dates.Add(startDateTime)
        Next

        eventCal.BoldedDates = _dates.ToArray
        eventCal.UpdateBoldedDates()
    End Sub


    ''' <summary>
    ''' Same as the overload above but over the given rows, normally the filtered set.
    ''' </summary>
    Private Sub BoldTheDates(ByVal rows() As DataRow)

        'clear the bolded dates cache... 
        _dates.Clear()

        For Each row As DataRow In rows
            Dim startDateTime As Date = FENRIZALib.Conversion.CDateFromObj(row.Item("StartDateTime"))
            If _dates.IndexOf(startDateTime) < 0 Then _dates.Add(startDateTime)
        Next

        eventCal.BoldedDates = _dates.ToArray
        eventCal.UpdateBoldedDates()
    End Sub

    Private Sub fgEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEvents.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter adds the current row and closes the dialog with OK only when the add
            ' succeeded.
            If AddfgEventsRowTofgSelectedEvents() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double click works like Enter on the event grid.
    ''' </summary>
    Private Sub fgEvents_DoubleClick(sender As Object, e As System.EventArgs) Handles fgEvents.DoubleClick
        If AddfgEventsRowTofgSelectedEvents() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Loads the event in the selected row, adds it to SelectedEvents and closes with OK; a
    ''' declined duplicate-scheduling prompt disposes the loaded event and closes with Cancel
    ''' instead.
    ''' </summary>
    Private Sub SelectEvent()
        Dim eventSelected As Integer
        If fgEvents.RowSel > 0 Then
            eventSelected = Convert.ToInt32(fgEvents.Rows(fgEvents.RowSel).UserData)
            Dim tmpEvent As New cEvent(Globals.Database, Globals)

            If CaseToScheduleEventFor IsNot Nothing Then
                'check if case has been already assigned to this event
                'if it has already been scheduled, confirm scheduling with user
                Dim ce As cCaseEvent = CaseToScheduleEventFor.CaseEvents.IsScheduledFor(eventSelected)
                If ce IsNot Nothing Then
                    Dim sb As New System.Text.StringBuilder
                    ' Appends " as" plus the event type code when the case was scheduled under a
                    ' different event type code than the event's own.
                    sb.AppendLine(String.Format("Case {0} has already been scheduled for {1}{2}.", CaseToScheduleEventFor.CaseNumber, ce.ToString, IIf(ce.CaseEventTypeCode <> ce.EventTypeCode, " as " & ce.EventTypeCode, "").ToString))
                    sb.AppendLine("Do you wish to schedule this event again?")
                    If MessageBox.Show(sb.ToString, "Duplicate Event", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                        tmpEvent.Dispose()
                        DialogResult = Windows.Forms.DialogResult.Cancel
                    Else
                        tmpEvent.Load(eventSelected)
                        Me.SelectedEvents.Add(tmpEvent)
                        DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Else
                    tmpEvent.Load(eventSelected)
                    Me.SelectedEvents.Add(tmpEvent)
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
                ce = Nothing
            Else
                tmpEvent.Load(eventSelected)
                Me.SelectedEvents.Add(tmpEvent)
                DialogResult = Windows.Forms.DialogResult.OK
            End If
            ' Closes whether the result was OK or Cancel; no row selected means nothing happens.
            Me.Close()
        End If
    End Sub


    Private Sub cboJudges_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJudges.SelectedIndexChanged
        If _loading = True Then Exit Sub

        _judge = CType(cboJudges.SelectedItem, Business.cPartyJudge)

        ' A PartyID of -1 counts as no judge; the placeholder's ID of 0 also gives no judge
        ' filter, since only IDs above 0 are filtered on.
        If _judge.PartyID = -1 Then
            _judge = Nothing
        End If

        LoadFilteredData(True)

    End Sub

    Private Sub cboEventType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEventType.SelectedIndexChanged

        If _loading = True Then Exit Sub

        ' During construction this is skipped, which is why the constructors set _eventType
        ' themselves.
        _eventType = CType(cboEventType.SelectedItem, Business.cEventType)

        ' The event type placeholder has EventTypeID 0 and is cleared here, so no type filter applies.
        If _eventType.EventTypeID <= 0 Then
            _eventType = Nothing
        End If

        LoadFilteredData(True)

    End Sub

    ''' <summary>
    ''' Any toolbar tool lists all filtered rows, not just the selected day.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' button on the toolbar, so refresh the results
        DisplayResults()

    End Sub

    ''' <summary>
    ''' Releases held references and disposes the selected-events collection and the event table;
    ''' any exception during cleanup is ignored.
    ''' </summary>
    Private Sub frmNextEvent2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            _judge = Nothing
            _eventType = Nothing
            If Not (_selectedevents Is Nothing) Then
                _selectedevents.Dispose()
            End If
            _dates.Clear()
            _dates = Nothing
            If Not _events Is Nothing Then _events.Dispose()
            _dataRows = Nothing
            _CaseToScheduleEventFor = Nothing
        Catch ex As Exception

        End Try
    End Sub

#Region "AddRemovefgSelectedEvents"
    'Columns on the fgEvents grid
    Private Const flxDisplayName As Integer = 1
    ''' <summary>
    ''' Column indexes shared by fgEvents and fgSelectedEvents, since rows are copied column by
    ''' column between the two grids.
    ''' </summary>
    Private Const flxEventType As Integer = 2
    Private Const flxStartDateTime As Integer = 3
    Private Const flxEndDateTIme As Integer = 4
    Private Const flxCaseCount As Integer = 5
    ''' <summary>
    ''' Filled only by DisplaySelectedDateEvents; DisplayResults leaves this column empty.
    ''' </summary>
    Private Const flxEventCountMax As Integer = 7

    ''' <summary>
    ''' After confirmation, the event is disposed, removed from SelectedEvents by its EventID, and
    ''' its row removed from the grid; any exception is ignored with no message.
    ''' </summary>
    Private Sub pbRemove_Click(sender As System.Object, e As System.EventArgs) Handles pbRemove.Click
        Try
            If fgSelectedEvents.Row >= fgSelectedEvents.Rows.Fixed AndAlso _
               fgSelectedEvents.Row <= fgSelectedEvents.Rows.Count - 1 Then

                ' UserData here is the EventID copied from fgEvents, and it is the value passed to
                ' SelectedEvents.GetByID and to Remove.
                Dim selectedRowEventIndex As Integer = FENRIZALib.Conversion.CIntFromObj(fgSelectedEvents.Rows(fgSelectedEvents.Row).UserData)
                If MessageBox.Show(String.Format("Are you sure you wish to unselect {0}'s {1} event on {2}?", Me.SelectedEvents.GetByID(selectedRowEventIndex).JudgeName, Me.SelectedEvents.GetByID(selectedRowEventIndex).EventTypeCode, Me.SelectedEvents.GetByID(selectedRowEventIndex).StartDateTime.ToShortDateString), "Confirm Removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Me.SelectedEvents.GetByID(selectedRowEventIndex).Dispose()
                    Me.SelectedEvents.Remove(selectedRowEventIndex)
                    fgSelectedEvents.Rows.Remove(fgSelectedEvents.Row)
                    fgSelectedEvents.Invalidate()
                    fgSelectedEvents.Update()
                End If
            Else : MessageBox.Show("Please choose an event from Selected Events", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch xEvx As Exception

        End Try
    End Sub

    Private Sub pbAdd_Click(sender As System.Object, e As System.EventArgs) Handles pbAdd.Click
        AddfgEventsRowTofgSelectedEvents()
    End Sub

    ''' <summary>
    ''' Returns True only when the current fgEvents row was copied to fgSelectedEvents and its event
    ''' loaded into SelectedEvents; duplicates, a declined limit warning or a declined rescheduling
    ''' leave both unchanged.
    ''' </summary>
    Private Function AddfgEventsRowTofgSelectedEvents() As Boolean
        Dim success As Boolean = False
        Try
            If fgEvents.Row >= fgEvents.Rows.Fixed AndAlso _
               fgEvents.Row <= fgEvents.Rows.Count - 1 Then

                Dim selectedEventID As Integer = FENRIZALib.Conversion.CIntFromObj(fgEvents.Rows(fgEvents.Row).UserData)


                'check if it already in the collection of selected events
                Dim unique As Boolean = True
                ' The loop is not cut short at the first match; the message appears once for each
                ' matching event.
                For Each chosenEvent As cEvent In Me.SelectedEvents.Items
                    If chosenEvent.EventID = selectedEventID Then
                        MessageBox.Show("That event is already chosen", "Duplicate Event", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        unique = False
                    End If
                Next


                'check the case limit for this court event
                'if the court event limit has been reached, ask for validation from user before choosing the event
                Dim CaseCount As Integer = FENRIZALib.Conversion.CIntFromObj(fgEvents.Rows(fgEvents.Row).Item(flxCaseCount))
                Dim se As New cEvent(Nothing, Globals)
                se.Load(selectedEventID)
                ' A limit of 0 or less means no limit; with 12 cases and a limit of 12 the user is
                ' asked, with a limit of 0 nobody is.
                If CaseCount >= se.EventCountMax AndAlso _
                    se.EventCountMax > 0 Then
                    If MessageBox.Show("The Case Count for this event is " & CaseCount & ". The limit for this court" & _
                        " event is " & se.EventCountMax & vbNewLine & vbNewLine & "Do you wish to exceed this limit?", _
                        "Confirm Court Event Exceed Limit", MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        unique = False
                    End If
                End If


                'check if case has been already assigned to this event
                'if it has already been scheduled, confirm scheduling with user
                If unique = True AndAlso CaseToScheduleEventFor IsNot Nothing Then
                    Dim ce As cCaseEvent = CaseToScheduleEventFor.CaseEvents.IsScheduledFor(selectedEventID)
                    If ce IsNot Nothing Then
                        Dim sb As New System.Text.StringBuilder
                        sb.AppendLine(String.Format("Case {0} has already been scheduled for {1}{2}.", CaseToScheduleEventFor.CaseNumber, ce.ToString, IIf(ce.CaseEventTypeCode <> ce.EventTypeCode, " as " & ce.EventTypeCode, "").ToString))
                        sb.AppendLine("Do you wish to schedule this event again?")
                        If MessageBox.Show(sb.ToString, "Duplicate Event", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                            unique = False
                        Else
                            unique = True
                        End If
                    Else
                        unique = True
                    End If
                    ce = Nothing
                End If


                If unique = True Then
                    Dim newGridRow As C1.Win.C1FlexGrid.Row = fgSelectedEvents.Rows.Add
                    ' Copies every fgEvents column, including column 0, plus UserData holding the
                    ' EventID that pbRemove uses later.
                    For gridCol As Integer = 0 To fgEvents.Cols.Count - 1
                        newGridRow.Item(gridCol) = fgEvents.Rows(fgEvents.Row).Item(gridCol)
                    Next
                    newGridRow.UserData = fgEvents.Rows(fgEvents.Row).UserData
                    Dim tmpEvent As New cEvent(Nothing, Globals)
                    tmpEvent.Load(selectedEventID)
                    Me.SelectedEvents.Add(tmpEvent)

                    fgSelectedEvents.Invalidate()
                    fgSelectedEvents.Update()

                    success = True
                End If


            Else : MessageBox.Show("Please select an event from the Available Events", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch xEvx As Exception
            Globals.LogMessage(xEvx.Message, xEvx, TraceEventType.Error, False)
        End Try
        Return success
    End Function

#End Region

#Region "OK_Cancel"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty selection returns Cancel, so callers treat OK as meaning at least one event was
        ' chosen.
        If Me.SelectedEvents.Count > 0 Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else : DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

    ''' <summary>
    ''' Applies the shared grid look: alternate rows and empty area in AliceBlue, flat borders in
    ''' the court border colour; styling errors are only logged.
    ''' </summary>
    Private Sub SetGridColors(ByRef pFG As C1FlexGrid)
        Try

            With pFG.Styles
                .Alternate.BackColor = Color.AliceBlue
                .Alternate.Border.Color = CourtConstants.Colors.FlexGridCellBorder
                .Alternate.Border.Style = BorderStyleEnum.Flat

                .EmptyArea.BackColor = Color.AliceBlue
                .EmptyArea.Border.Style = BorderStyleEnum.None

                .Fixed.BackColor = CourtConstants.Colors.FlexGridFixedBackground
                .Fixed.Border.Color = CourtConstants.Colors.FlexGridCellBorder
                .Fixed.Border.Style = BorderStyleEnum.Flat

                .Editor.Border.Color = CourtConstants.Colors.FlexGridCellBorder
                .Editor.Border.Style = BorderStyleEnum.Flat
                .Normal.Border.Color = CourtConstants.Colors.FlexGridCellBorder
                .Normal.Border.Style = BorderStyleEnum.Flat

            End With
        Catch xEv As Exception
            Globals.LogMessage(xEv.Message, xEv, TraceEventType.Error, False)
        End Try

    End Sub

End Class
