' Lets the user browse scheduled court events on a month calendar and pick one or more of them,
' optionally on behalf of a specific case. Each public constructor runs the private one, which
' builds the judge, event type, officer and court room filter combos, then loads an events
' DataTable from the database for a window that starts some months back. LoadFilteredData turns
' the current filter choices into a DataTable.Select expression, bolds the matching dates on the
' calendar and hands off to DisplaySelectedDateEvents, which fills the upper grid with the matches
' on the selected day. Adding a row runs duplicate, closed-event, case-load and date-range checks
' before a freshly loaded cEvent goes into SelectedEvents and the row is copied to the lower grid.
' The _loading flag keeps the combo and time-picker handlers from refiltering while the
' constructors run, and the cancel paths raise OnFormCanceled.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmNextEvent2

  ''' <summary>
  ''' Tracks the picked day, but the grid fill reads eventCal.SelectionStart, so assigning this
  ''' field alone does not change which rows are shown.
  ''' </summary>
  Private _dateSelected As New Date
  Private _judge As cPartyJudge
  Private _eventType As cEventType
  Private _courtRoom As cLookup
  ''' <summary>
  ''' Backing field for SelectedEvents, created on first read and disposed when the form is
  ''' disposed.
  ''' </summary>
  Private _selectedevents As cEvents
  ''' <summary>
  ''' True while a constructor runs, so the change handlers that check it skip LoadFilteredData
  ''' while combos are bound and preselected.
  ''' </summary>
  Private _loading As Boolean = False
  Private _dates As New List(Of Date)
  ''' <summary>
  ''' Full event table fetched once per constructor; every later filter change is applied in memory
  ''' with Select rather than by a new query.
  ''' </summary>
  Private _events As DataTable
  ''' <summary>
  ''' Result of the most recent filter, sorted by StartDateTime; both calendar bolding and the grids
  ''' read from it.
  ''' </summary>
  Private _dataRows() As DataRow
  Private _courtTypeID As Integer = 0
  Private _CaseToScheduleEventFor As cCase = Nothing
  Private _DisplayMode As eDisplayMode = eDisplayMode.SelectEvents
  ''' <summary>
  ''' Sentinel "all" items. The event type one has ID 0, which LoadFilteredData treats as no
  ''' single-type filter; the court room one uses LookupID -1.
  ''' </summary>
  Private _etAll As New cEventType(Nothing, Nothing)
  Private _crAll As New cLookup(Nothing, Nothing)
  Private Property OfficerID As Integer = 0
  Private Property ShowOfficerAvailability As Boolean = False
  ''' <summary>
  ''' Officer availability used to trim the filtered rows; assign it through PartyAvailability so
  ''' the previous instance gets disposed.
  ''' </summary>
  Private _avail As cPartyAvailability = Nothing
  Private _loadingOfficerCombo As Boolean = False
  ''' <summary>
  ''' Guards cboEventType_SelectedIndexChanged against re-entry while it is already refiltering.
  ''' </summary>
  Private _changingIndex As Boolean = False
  ''' <summary>
  ''' Last Checked state seen by dtpEventTime_ValueChanged, so that handler refilters only when the
  ''' checkbox is toggled.
  ''' </summary>
  Private _dtpEventTimeChecked As Boolean = False

  Public Event OnFormCanceled As EventHandler

  Public Enum eDisplayMode
    SelectEvents
    SelectSingleEvent
  End Enum

  ''' <summary>
  ''' Delegates to the event-based overload with the event's judge (null-safe) and no officer
  ''' filter, then re-applies visibility and empties the selected grid.
  ''' </summary>
  Public Sub New(myEvent As cEvent)
    Me.New(myEvent?.Judge, myEvent, 0, 0, False)
    SetVisibilityByDisplayMode()
    fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed
  End Sub

  ''' <summary>
  ''' Event-type entry point: events start two months back; if none come back, the judge filter is
  ''' dropped, and if the filter then yields nothing the user may drop the event type as well.
  ''' </summary>
  Public Sub New(selectedJudge As cPartyJudge, eventType As cEventType, _
                          Optional courtTypeID As Integer = 0, _
                          Optional singleEvent As Boolean = False)
    Me.New(courtTypeID, 0, False)
    ' Set again here because the private constructor clears _loading before returning.
    _loading = True
    SetGridColors(fgEvents, "")
    SetEventType(eventType)
    _dateSelected = Nothing
    ' Earliest selectable calendar day is 18 months before the database's current time.
    Me.eventCal.MinDate = DataLayer.DataBase.GetCurrentDateTime.AddMonths(-18)

    If selectedJudge IsNot Nothing Then SetJudge(selectedJudge)
    Dim partyID As Integer

    If _judge IsNot Nothing Then partyID = _judge.PartyID

    Dim eventTypeID As Integer

    If _eventType IsNot Nothing Then eventTypeID = _eventType.EventTypeID

    ' This first query passes zero for both party and event type; only when it returns no rows
    ' does a second query run, with the party cleared and the chosen event type ID.
    _events = cEvents.GetEventsByParameters(Globals.Database, DataLayer.DataBase.GetCurrentDateTime.AddMonths(-2), 0, 0)

    If _events.Rows.Count = 0 Then
      ' A persisted text replacement for cboJudges, when present and non-blank, stands in for the
      ' word Judge in the message.
      Dim cpt As cPersistText = Globals.PersistTexts.GetByParentNameControlName("frmNextEvent2", "cboJudges")

      If eventType IsNot Nothing Then

        If cpt IsNot Nothing AndAlso cpt.TextReplacement.Trim.Length > 0 Then
          MessageBox.Show(String.Format("There are no events scheduled for event type ""{0}"" AND {1} ""{2}"" All {3}s will be searched now.", eventType.EventTypeCode, cpt.TextReplacement, selectedJudge?.DisplayName, cpt.TextReplacement), "No Events Scheduled", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
          MessageBox.Show(String.Format("There are no events scheduled for event type ""{0}"" AND Judge ""{1}"" All Judges will be searched now.", eventType.EventTypeCode, selectedJudge?.DisplayName), "No Events Scheduled", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

      End If

      cpt = Nothing
      ' Moves to the first judge entry; SetupMenu places its synthetic all-judges item there when
      ' it inserts one, and _loading keeps the handler from refiltering.
      cboJudges.SelectedIndex = 0

      partyID = 0

      _judge = Nothing

      _events = cEvents.GetEventsByParameters(Globals.Database, DataLayer.DataBase.GetCurrentDateTime.AddMonths(-2), partyID, eventTypeID)
    End If

    LoadFilteredData(True)

    ' With nothing matched, answering Yes clears _eventType, so LoadFilteredData falls back to the
    ' list of event types allowed for the user's court types.
    If _dataRows.Length = 0 Then

      If MessageBox.Show("Would you like to see all events?", "Show All Events?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
        _eventType = Nothing
        LoadFilteredData(True)
      End If

    End If

    _courtTypeID = courtTypeID

    SetVisibilityByDisplayMode()

    fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed

    ' A single-event caller hides the lower split panel, leaving only the available-events grid.
    If singleEvent Then spcGrids.Panel2.Visible = False

    _loading = False
  End Sub

  ''' <summary>
  ''' Event-based entry point: loads six months of events, preselects the given event's type and
  ''' date, and seeds SelectedEvents with that event; officer arguments go to the private
  ''' constructor for SetupMenu.
  ''' </summary>
  Public Sub New(selectedJudge As cPartyJudge, myEvent As cEvent,
                 Optional courtTypeID As Integer = 0, Optional pOfficerID As Integer = 0,
                 Optional pShowOfficerAvailability As Boolean = False)
    Me.New(courtTypeID, pOfficerID, pShowOfficerAvailability)
    _loading = True

    If myEvent IsNot Nothing Then
      SetEventType(myEvent.EventType)
      SetDateSelected(myEvent.StartDateTime)

      If myEvent IsNot Nothing Then SelectedEvents.Add(myEvent)
    Else
      _dateSelected = Nothing
      Me.eventCal.MinDate = DataLayer.DataBase.GetCurrentDateTime.AddMonths(-18)
    End If

    If selectedJudge IsNot Nothing Then
      SetJudge(selectedJudge)
    End If

    ' Without an event or judge argument the matching filter field is cleared, so LoadFilteredData
    ' adds no single-type or judge clause.
    If myEvent Is Nothing Then _eventType = Nothing
    If selectedJudge Is Nothing Then _judge = Nothing

    Dim partyID As Integer

    If _judge IsNot Nothing Then partyID = _judge.PartyID

    Dim eventTypeID As Integer

    If _eventType IsNot Nothing Then eventTypeID = _eventType.EventTypeID

    ' Party and type are passed as zero, so the table covers every judge and type; narrowing
    ' happens only in LoadFilteredData.
    _events = cEvents.GetEventsByParameters(Globals.Database, DataLayer.DataBase.GetCurrentDateTime.AddMonths(-6), 0, 0)

    ' Bolds every start date in the whole table; LoadFilteredData right after replaces this with
    ' only the filtered rows' dates.
    BoldTheDates()

    SetGridColors(fgEvents, "")

    LoadFilteredData(True)

    SetVisibilityByDisplayMode()

    ' Assigned after filtering and does not move the calendar, so the grid still follows the
    ' calendar selection that SetDateSelected set from the event, if one was given.
    _dateSelected = Database.GetCurrentDateTime.Date

    DisplaySelectedDateEvents()

    fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed

    _loading = False
  End Sub

  ''' <summary>
  ''' Shared setup. The officer values must be stored before SetupMenu, because SetupMenu reads
  ''' ShowOfficerAvailability and OfficerID to build and preselect the officer combo.
  ''' </summary>
  Private Sub New(Optional ByVal courtTypeID As Integer = 0, Optional pOfficerID As Integer = 0, Optional pShowOfficerAvailability As Boolean = False)
    InitializeComponent()
    OfficerID = pOfficerID
    ShowOfficerAvailability = pShowOfficerAvailability
    ' Officer preselection in SetupMenu can fire cboOfficer_SelectedIndexChanged, but
    ' LoadFilteredData returns at once here because _events is still Nothing.
    _loading = True
    _courtTypeID = courtTypeID

    ' One row leaves only the header row in the available-events grid.
    fgEvents.Rows.Count = 1

    SetupMenu()

    SetVisibilityByDisplayMode()

    fgSelectedEvents.Rows.Count = fgSelectedEvents.Rows.Fixed
    _loading = False
  End Sub

  ''' <summary>
  ''' The setter disposes the previous availability before replacing it, including when the new
  ''' value is Nothing.
  ''' </summary>
  Private Property PartyAvailability() As cPartyAvailability
    Get
      Return _avail
    End Get
    Set(ByVal value As cPartyAvailability)
      If _avail IsNot Nothing Then _avail.Dispose()
      _avail = value
    End Set
  End Property

  ''' <summary>
  ''' Setting the mode re-applies control visibility and the splitter position straight away.
  ''' </summary>
  Public Property DisplayMode() As eDisplayMode
    Get
      Return _DisplayMode
    End Get
    Set(ByVal value As eDisplayMode)
      _DisplayMode = value
      SetVisibilityByDisplayMode()
    End Set
  End Property

  ''' <summary>
  ''' Created lazily against the form's Database and Globals, so callers always get a non-null
  ''' collection.
  ''' </summary>
  Public ReadOnly Property SelectedEvents() As cEvents
    Get
      If _selectedevents Is Nothing Then
        _selectedevents = New cEvents(Database, Globals)
      End If

      Return _selectedevents
    End Get
  End Property

  Public Property CaseToScheduleEventFor() As cCase
    Get
      Return _CaseToScheduleEventFor
    End Get
    Set(ByVal value As cCase)
      _CaseToScheduleEventFor = value
    End Set
  End Property

  ''' <summary>
  ''' In SelectEvents mode the splitter sits at half the height minus 10, e.g. a 400 pixel split
  ''' container gives Ceiling(200) - 10 = 190; any other mode pushes it to the full height so only
  ''' the upper grid shows.
  ''' </summary>
  Private Sub SetVisibilityByDisplayMode()
    Select Case DisplayMode
      Case eDisplayMode.SelectEvents
        ugbSelectedEvents.Visible = True
        pnlButtons.Visible = True
        spcGrids.SplitterDistance = System.Convert.ToInt32(Math.Ceiling((spcGrids.Height / 2)) - 10)
        lblSelectAllEvents.Visible = True
      Case Else
        ugbSelectedEvents.Visible = False
        pnlButtons.Visible = False
        spcGrids.SplitterDistance = spcGrids.Height
        lblSelectAllEvents.Visible = False
    End Select
  End Sub

  Private Sub SetupMenu()
    '------------------------------- Code added on 10/23/2009 -------------------------------
    '--- This code will load the data into the combo on this form based on event types that can
    '--- only be used for certain court types.

    _etAll.SuppressDirty = True
    _etAll.EventTypeCode = ""
    _etAll.EventTypeDescription = "<--- ALL EVENT TYPES --->"
    _etAll.EventTypeID = 0

    ' The first entry is the ALL sentinel with value 0, which the loop after binding selects.
    Dim l As New List(Of cComboItem)
    l.Add(New cComboItem(_etAll.EventTypeDescription, _etAll.EventTypeID))

    Dim types() As String = Nothing

    If Globals.Settings.FilterEventsByCourtType Then
      types = Globals.CourtTypeEventTypes.EventTypeIDsByCourtTypes(Globals.Database.CurrentUser.UserCourtTypes(False), _courtTypeID)
    Else
      types = Globals.CourtTypeEventTypes.EventTypeIDsByCourtTypes(Globals.Database.CurrentUser.UserCourtTypes(False), _courtTypeID)
    End If

    For Each et As cEventType In Globals.EventTypes

      ' Each active type also needs the user's access right, named "AccessEventType_" plus the
      ' type code.
      If et.Active AndAlso CurrentUser.Rights.CanAccess("AccessEventType_" & et.EventTypeCode) Then

        If Globals.Settings.FilterEventsByCourtType Then

          ' The court type's own event type list wins when it is non-empty and contains the type;
          ' otherwise the type is kept only if its ID, as a string, appears in types.
          If _courtTypeID > 0 AndAlso Globals.CourtTypes.Item(_courtTypeID).EventTypes.Count > 0 AndAlso _
          Globals.CourtTypes.Item(_courtTypeID).EventTypes.Contains(et.EventTypeID) Then
            l.Add(New cComboItem(et.EventTypeDescription, et.EventTypeID))
          ElseIf types.Contains(et.EventTypeID.ToString) Then
            l.Add(New cComboItem(et.EventTypeDescription, et.EventTypeID))
          End If

        Else
          l.Add(New cComboItem(et.EventTypeDescription, et.EventTypeID))
        End If

      End If

    Next

    Me.cboEventType.DataSource = l
    Dim i As Integer = 0

    ' Selects the ALL sentinel by its value "0" rather than assuming it stays at index 0.
    For i = 0 To cboEventType.Items.Count - 1
      If CType(cboEventType.Items(i), cComboItem).Value.ToString = "0" Then
        cboEventType.SelectedIndex = i
        Exit For
      End If
    Next

    '----------------------------------------------------------------------------------------

    ' Setup cbo Judge; if custom text replacement is used then we will change the "ALL JUDGES" text to the 
    ' custom text replacement
    Dim judge As cPartyJudge = New cPartyJudge(Nothing, Nothing)

    judge.SuppressDirty = True
    judge.PartyID = 0

    Dim partyName As New cPartyName(Nothing, Nothing)
    partyName.SuppressDirty = True

    Dim pct As cPersistText = Globals.PersistTexts.GetByParentNameControlName("frmNextEvent2", "cboJudges")

    If pct IsNot Nothing AndAlso pct.TextReplacement.Trim.Length > 0 Then

      ' The label is the replacement plus S in upper case, e.g. a replacement of "Magistrate"
      ' gives "<--- ALL MAGISTRATES --->".
      partyName.LastOrBusinessName = $"<--- ALL {Globals.PersistTexts.GetByParentNameControlName("frmNextEvent2", "cboJudges").TextReplacement}S --->".ToUpper

      ' Grid column 1 in both grids gets the same caption, so the headers match the combo wording.
      fgEvents.Cols(1).Caption = pct.TextReplacement
      fgSelectedEvents.Cols(1).Caption = pct.TextReplacement
    Else
      partyName.LastOrBusinessName = "<--- ALL JUDGES --->"
    End If

    partyName.PartyNameID = 0

    judge.PartyNames.Add(partyName)

    Dim judges As cPartyJudges = Nothing

    If Globals.Settings.FilterEventsByCourtType Then

      ' Uses the court type's own judge list when it has one; otherwise gathers active judges from
      ' every court-type mapping on whose court type the user has update rights.
      If _courtTypeID > 0 AndAlso Globals.CourtTypes.Item(_courtTypeID).Judges.Count > 0 Then
        judges = Globals.CourtTypes.Item(_courtTypeID).Judges
      Else
        judges = New cPartyJudges(Globals.Database, Globals)

        For Each ctj As cCourtTypeJudge In Globals.CourtTypeJudges
          If CurrentUser.Rights.CanUpdate("AccessCourtType_" & Globals.CourtTypes(ctj.CourtTypeID).CourtType) Then
            If Globals.PartyJudges_Active.Contains(ctj.JudgeID) Then
              judges.Add(Globals.PartyJudges_Active.Item(ctj.JudgeID))
            End If
          End If
        Next

      End If


    Else
      judges = Globals.PartyJudges_Active
    End If

    ' The synthetic all-judges item is inserted at the front only when this check passes; any
    ' exception is logged and the combo then binds without it.
    Try

      If judges.Items(judge.ID) IsNot Nothing Then

        If judges.Items(judge.ID).PartyID > 0 Then
          judges.Insert(0, judge)
        End If

      End If
    Catch ex As Exception
      LogMessage(ex.Message, ex, TraceEventType.Error, False)
    End Try

    Me.cboJudges.DataSource = judges

    ' Selects the first item whose PartyID is zero or below, i.e. the synthetic entry wherever it
    ' ended up.
    For i = 0 To cboJudges.Items.Count - 1

      If CType(cboJudges.Items(i), cPartyJudge).PartyID <= 0 Then
        cboJudges.SelectedIndex = i
        Exit For
      End If

    Next

    ' The officer combo appears only when both the global setting and the constructor flag are on;
    ' _loadingOfficerCombo mutes its handler during binding and the reset to -1.
    If Globals.Settings.EnableOfficerFilteringInSelectEvent AndAlso ShowOfficerAvailability Then

      Try
        _loadingOfficerCombo = True
        Dim goodJudges As List(Of cPartyComboItem) = (From x As cPartyComboItem In Globals.PartyOfficers_ActiveCombo Order By x.DisplayName).ToList
        Dim allJudge As cParty = New cParty(Nothing, Nothing)

        allJudge.SuppressDirty = True
        allJudge.PartyID = 0

        'load the cbo
        Dim partyName1 As cPartyName = Nothing

        partyName1 = New cPartyName(Nothing, Nothing)

        partyName1.SuppressDirty = True
        partyName1.LastOrBusinessName = "<--- ALL OFFICERS --->"
        partyName1.PartyNameID = 0

        allJudge.PartyNames.Add(partyName1)

        ' The all-officers item has PartyID 0 and goes to index 0, which
        ' cboOfficer_SelectedIndexChanged treats as no availability filter.
        goodJudges.Insert(0, New cPartyComboItem() With {.DisplayName = allJudge.DisplayName, .PartyID = allJudge.PartyID})

        cboOfficer.DataSource = goodJudges

        cboOfficer.SelectedIndex = -1
        utmMain.Tools("ccOfficer").SharedProps.Visible = True

      Finally
        _loadingOfficerCombo = False
      End Try

      ' Runs after the mute flag is cleared, so selecting an officer builds availability. An
      ' OfficerID not found among PartyOfficers falls back to the all-officers item.
      If OfficerID > 0 Then

        If (From x As cParty In Globals.PartyOfficers Where x.ID = OfficerID).FirstOrDefault IsNot Nothing Then
          cboOfficer.SelectedValue = OfficerID
        Else
          cboOfficer.SelectedIndex = 0
        End If

      Else
        cboOfficer.SelectedIndex = 0
      End If

    Else
      utmMain.Tools("ccOfficer").SharedProps.Visible = False
    End If

    '------------------------------- Code added on 11/18/2009 -------------------------------

    _crAll.SuppressDirty = True
    _crAll.Code = "<ALL>"
    _crAll.Description = "<--- ALL COURT ROOMS --->"
    _crAll.LookupID = -1

    Dim cr As New List(Of cComboItem)
    ' The ALL court room entry carries -1 as its value; real entries carry the lookup Code.
    cr.Add(New cComboItem(_crAll.Description, _crAll.LookupID))

    Dim lksup As New cLookups(Globals.Database, Globals)

    If Globals.Settings.FilterEventsByCourtType Then

      ' With a court type set, its own "CourtRoom" plus type lookup group is used when it exists.
      ' Otherwise the groups of all editable court types are merged in description order, each add
      ' guarded by a GetByLookupGroupCode check on the code; if any type has no group, the generic
      ' CourtRoom group replaces the whole result and the loop stops.
      If _courtTypeID > 0 AndAlso Globals.Lookups.LookupGroupExistsSQL("CourtRoom" & Globals.CourtTypes.Item(_courtTypeID).CourtType) Then
        lksup = Globals.Lookups.GetLookups("CourtRoom" & Globals.CourtTypes.Item(_courtTypeID).CourtType, "", "")
      Else
        lksup = New cLookups(Globals.Database, Globals)
        Dim cts() As String = Globals.CourtTypes.GetCommaDelimitedListOfEditableCourtTypes.Split(Convert.ToChar(","))

        For Each ct As String In cts

          If Globals.Lookups.LookupGroupExistsSQL("CourtRoom" & ct) Then
            Dim tOrdered As IEnumerable(Of cLookup) = (From x As cLookup In Globals.Lookups
                                                       Where x.LookupGroup = "CourtRoom" & ct
                                                       Order By x.Description)


            For Each lookup As cLookup In tOrdered

              If lksup.GetByLookupGroupCode("CourtRoom", lookup.Code) Is Nothing Then
                lksup.Add(lookup)
              End If

            Next

          Else
            lksup = Globals.Lookups.GetLookups("CourtRoom", "", "")
            Exit For
          End If

        Next

      End If

    Else
      lksup = Globals.Lookups.GetLookups("CourtRoom", "", "")
    End If

    lksup.Sort("Description")


    For Each lookup As cLookup In lksup

      ' Inactive court rooms are left out of the combo, though they stay in the lookup collection.
      If lookup.Active Then
        cr.Add(New cComboItem(lookup.Description, lookup.Code))
      End If

    Next

    cboCourtRooms.DataSource = cr

    For i = 0 To cboCourtRooms.Items.Count - 1

      If CType(cboCourtRooms.Items(i), cComboItem).Value.ToString = "-1" Then
        cboCourtRooms.SelectedIndex = i
        Exit For
      End If

    Next

    '----------------------------------------------------------------------------------------
    Dim startDate As Date = Now

    ' Defaults the time picker to the current hour on the hour, e.g. 14:37 becomes 14:00; left
    ' unchecked, so no time filter applies until the user ticks it.
    dtpEventTime.Value = New Date(startDate.Year, startDate.Month, startDate.Day, startDate.Hour, 0, 0)

    Me.dtpEventTime.Checked = False
  End Sub

  ''' <summary>
  ''' Fills the upper grid with every filtered row regardless of the calendar day, writing by
  ''' literal column indices that match eCol; the grid is hidden and layout suspended during the
  ''' fill.
  ''' </summary>
  Private Sub DisplayResults()

    Try

      fgEvents.Visible = False
      Me.fgEvents.SuspendLayout()
      fgEvents.Rows.Count = 1

      For Each dr As DataRow In _dataRows
        Dim row As Row = fgEvents.Rows.Add

        row.UserData = dr("EventID")
        row(1) = dr("DisplayName")
        row(2) = dr("EventTypeDescription")
        row(3) = CDateFromObj(dr("StartDateTime"))
        row(4) = CDateFromObj(dr("EndDateTime"))
        row(5) = dr("CaseCount")
        row(6) = dr("NumberPins")
        row(eCol.MaxCases) = dr("EventCountMax")
        row(7) = dr("CourtRoomCode")
      Next

      Me.fgEvents.ResumeLayout()
      fgEvents.Visible = True
    Catch ex As Exception
      LogMessage("Error Loading fgEvents", ex, TraceEventType.Error, False)
    Finally
      ' Clears the wait cursor that LoadFilteredData turned on, even when the fill throws.
      System.Windows.Forms.Application.UseWaitCursor = False
    End Try


  End Sub

  ''' <summary>
  ''' Column indices for both grids: the first member is 0, so Judge is 1, CourtRoom is 7 and
  ''' MaxCases is 9.
  ''' </summary>
  Private Enum eCol
    BooBoo
    Judge
    [Event]
    StartTime
    EndTime
    NumberCases
    NumberPins
    CourtRoom
    JudgeID
    MaxCases
  End Enum

  ''' <summary>
  ''' Builds one Select expression from the current filters, e.g. judge plus type 12 plus room "B":
  ''' "DisplayName = '...' AND Active = 1 AND EventTypeID = 12 AND CourtRoomCode = 'B'". It then
  ''' trims by officer availability, bolds the dates and refills the grid.
  ''' </summary>
  Private Sub LoadFilteredData(ByVal updateBolded As Boolean)

    If _events Is Nothing Then
      Exit Sub
    End If

    Dim partyID As Integer

    If _judge IsNot Nothing Then partyID = _judge.PartyID

    Dim eventTypeID As Integer

    If _eventType IsNot Nothing Then eventTypeID = _eventType.EventTypeID

    ' An event type ID of -1 clears _dateSelected.
    If eventTypeID = -1 Then
      _dateSelected = Nothing
    End If

    Dim courtRoom As String = String.Empty

    If _courtRoom IsNot Nothing Then
      courtRoom = _courtRoom.Code
    End If

    System.Windows.Forms.Application.UseWaitCursor = True

    Dim sb As New System.Text.StringBuilder

    If partyID > 0 Then
      ' The judge is matched by display name, with single quotes doubled for the expression
      ' literal, e.g. O'Neil becomes 'O''Neil'.
      sb.Append(String.Format("DisplayName = '{0}'", Replace(_judge.DisplayName, "'", "''")))
    End If

    If sb.Length > 0 Then
      sb.Append(" AND ")
    End If

    ' Always present, so every clause appended after it is joined with AND.
    sb.Append("Active = 1")

    If eventTypeID > 0 Then

      If sb.Length > 0 Then
        sb.Append(" AND ")
      End If

      sb.Append(String.Format("EventTypeID = {0}", eventTypeID))
    Else

      ' With no single type chosen, only the type IDs allowed for the user's court types are kept;
      ' if that list is empty no type clause is added at all.
      Dim types() As String = Nothing


      If Globals.Settings.FilterEventsByCourtType Then
        types = Globals.CourtTypeEventTypes.EventTypeIDsByCourtTypes(Database.CurrentUser.UserCourtTypes(False), _courtTypeID)
      Else
        types = Globals.CourtTypeEventTypes.EventTypeIDsByCourtTypes(Database.CurrentUser.UserCourtTypes(False), _courtTypeID)
      End If


      If types.Length > 0 Then

        If sb.Length > 0 Then
          sb.Append(" AND ")
        End If

        If cboEventType.DataSource IsNot Nothing AndAlso TypeOf cboEventType.DataSource Is List(Of cComboItem) Then
          Dim t As List(Of cComboItem) = CType(cboEventType.DataSource, List(Of cComboItem))

          ' IDs missing from the event type combo become -1 so they match no row while the IN list
          ' stays valid, e.g. {"3","7"} with 7 missing gives "EventTypeID IN (3,-1)".
          For i As Integer = 0 To types.Length - 1

            If t.Where(Function(comboItem) (Convert.ToString(comboItem.Value) = types(i))).Count = 0 Then
              types(i) = "-1"
            End If

          Next

        End If

        sb.Append(String.Format("EventTypeID IN ({0})", Join(types, ",")))
      End If

    End If

    If courtRoom.Length > 0 Then

      If sb.Length > 0 Then
        sb.Append(" AND ")
      End If

      sb.Append(String.Format("CourtRoomCode = '{0}'", Replace(courtRoom, "'", "''")))
    End If

    If dtpEventTime.Checked Then

      If sb.Length > 0 Then
        sb.Append(" AND ")
      End If

      ' Matches on the time at the end of StartDateTime's string form, e.g. a picker at 9:00 AM
      ' gives LIKE '*9:00:00 AM'; this relies on the converted string ending in that pattern.
      Dim dateString As String = Convert.ToDateTime(dtpEventTime.Value).ToString("h:mm:ss tt")

      sb.Append($"CONVERT(StartDateTime, System.String)  LIKE '*{dateString}'")

    End If

    If _events IsNot Nothing Then
      _dataRows = _events.Select(sb.ToString, "StartDateTime ASC")
    End If

    If PartyAvailability IsNot Nothing Then
      ' Keeps only rows whose start and end PartyAvailability.Contains accepts for the chosen
      ' officer.
      _dataRows = (From x As DataRow In _dataRows Where PartyAvailability.Contains(CDateFromObj(x("StartDateTime")), CDateFromObj(x("EndDateTime")))).ToArray()
    End If

    If _dataRows IsNot Nothing AndAlso _dataRows.Length = 0 Then

      ' A message is shown when the type filter is the ALL entry or none; with a specific type it
      ' appears only when a judge is also set.
      If _eventType Is Nothing OrElse String.Compare(_eventType.EventTypeDescription, _etAll.EventTypeDescription, True) = 0 Then

        If _judge IsNot Nothing Then
          MessageBox.Show("There are no events scheduled for judge " & _judge.DisplayName & ".", "No Dates Available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
          MessageBox.Show("There are no dates available.", "No Dates Available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

      Else

        If _judge IsNot Nothing Then
          MessageBox.Show("There are no dates for event type " & _eventType.EventTypeDescription & " and judge " & _judge.DisplayName & ".", "No Dates Available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

      End If

      System.Windows.Forms.Application.UseWaitCursor = False
    End If


    ' Bolds only the filtered dates, then shows the matches for the calendar's selected day.
    BoldTheDates(_dataRows)

    DisplaySelectedDateEvents()

  End Sub

  ''' <summary>
  ''' Shows rows starting on the calendar's selected day, from its midnight up to but not including
  ''' the next midnight, so 23:59 that day is in and 00:00 the next day is out.
  ''' </summary>
  Private Sub DisplaySelectedDateEvents()

    Try

      fgEvents.Visible = False
      Me.fgEvents.SuspendLayout()
      fgEvents.Rows.Count = 1
      Dim dt As Date

      ' If _dataRows is Nothing the loop throws, the Catch logs it and the Finally still clears
      ' the wait cursor.
      For Each dr As DataRow In _dataRows
        dt = CDateFromObj(dr("StartDateTime"))

        If dt >= eventCal.SelectionStart.Date AndAlso dt < eventCal.SelectionStart.Date.AddDays(1) Then
          Dim row As Row = Me.fgEvents.Rows.Add

          row.UserData = dr("EventID")
          row(eCol.Judge) = dr("DisplayName")
          row(eCol.Event) = dr("EventTypeDescription")
          row(eCol.StartTime) = dt
          row(eCol.EndTime) = CDateFromObj(dr("EndDateTime"))
          row(eCol.NumberCases) = dr("CaseCount")
          row(eCol.NumberPins) = dr("NumberPins")
          row(eCol.MaxCases) = dr("EventCountMax")
          row(eCol.CourtRoom) = dr("CourtRoomCode")
        End If

      Next

      ' Resets to no row, then selects the first data row when there is one, so Enter and Add act
      ' on the top event of the new list.
      Me.fgEvents.Row = -1
      Me.fgEvents.ResumeLayout()

      Me.fgEvents.Focus()

      If Me.fgEvents.Rows.Count > Me.fgEvents.Rows.Fixed Then
        Me.fgEvents.Row = Me.fgEvents.Rows.Fixed
      End If

      fgEvents.Visible = True

    Catch ex As Exception
      LogMessage("Error Loading fgEvents", ex, TraceEventType.Error, False)
    Finally
      System.Windows.Forms.Application.UseWaitCursor = False
    End Try

  End Sub

  Private Sub SetJudge(ByVal judge As cPartyJudge)
    _judge = judge
    ' FindStringExact returns -1 when the name is absent, which clears the combo selection.
    cboJudges.SelectedIndex = cboJudges.FindStringExact(_judge.DisplayName)
  End Sub

  Private Sub SetEventType(ByVal eventType As cEventType)
    _eventType = eventType

    If eventType IsNot Nothing Then
      cboEventType.SelectedIndex = cboEventType.FindStringExact(eventType.EventTypeDescription)
    Else
      cboEventType.SelectedIndex = cboEventType.FindStringExact(_etAll.EventTypeDescription)
    End If

  End Sub

  Private Sub SetDateSelected(ByVal d As Date)
    _dateSelected = d
    ' The grid filter reads SelectionStart, so moving it here is what changes which events are
    ' shown.
    eventCal.SelectionStart = d
  End Sub

  Private Sub eventCal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles eventCal.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' Enter on the calendar is treated as a date pick over the current selection range.
      Dim sArgs As New DateRangeEventArgs(eventCal.SelectionStart, eventCal.SelectionEnd)
      eventCal_DateSelected(Me, sArgs)
      e.Handled = True
    End If
  End Sub

  Private Sub eventCal_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles eventCal.DateSelected
    _dateSelected = e.Start.Date
    DisplaySelectedDateEvents()
  End Sub

  ''' <summary>
  ''' Collects every start date in the whole table, keeping the time part, with exact-value
  ''' duplicates skipped.
  ''' </summary>
  Private Sub BoldTheDates()
    _dates.Clear()

    Dim d As Date

    For Each dr As DataRow In _events.Rows
      d = CDateFromObj(dr("StartDateTime"))

      If _dates.IndexOf(d) < 0 Then _dates.Add(d)
    Next

    eventCal.BoldedDates = _dates.ToArray
    eventCal.UpdateBoldedDates()
  End Sub

  ''' <summary>
  ''' Collects date-only values from the given rows, so several events on one day bold it once. A
  ''' Nothing array leaves the calendar's bolded dates as they were.
  ''' </summary>
  Private Sub BoldTheDates(ByVal rows() As DataRow)
    _dates.Clear()

    Dim d As Date

    If rows IsNot Nothing Then

      For Each dr As DataRow In rows
        d = CDateFromObj(dr("StartDateTime"))

        If _dates.IndexOf(CType(d.Date, Date)) < 0 Then _dates.Add(CType(d.Date, Date))
      Next

      eventCal.BoldedDates = _dates.ToArray
      eventCal.UpdateBoldedDates()
    End If
  End Sub

  Private Sub fgEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEvents.KeyDown
    If e.KeyCode = Keys.Enter Then
      e.Handled = True

      ' A successful add sets DialogResult to OK, which closes the form when it is shown modally.
      If AddfgEventsRowTofgSelectedEvents() Then
        Me.DialogResult = DialogResult.OK
      End If
    End If
  End Sub

  Private Sub fgEvents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEvents.DoubleClick
    If AddfgEventsRowTofgSelectedEvents() Then
      Me.DialogResult = DialogResult.OK
    End If
  End Sub

  ''' <summary>
  ''' Loads the event for the grid's RowSel and adds it to SelectedEvents; for a case already
  ''' scheduled on that event, declining the duplicate prompt disposes the new object, cancels and
  ''' raises OnFormCanceled. Every branch past the row check closes the form.
  ''' </summary>
  Private Sub SelectEvent()

    If fgEvents.RowSel > 0 Then
      Dim eventID As Integer = Convert.ToInt32(fgEvents.Rows(fgEvents.RowSel).UserData)

      Dim _event As cEvent = New cEvent(Database, Globals)

      If CaseToScheduleEventFor IsNot Nothing Then
        ' Since we are scheduling this event for a specific case we need to check and see if the case has already been scheduled for the choosen event
        Dim ce As cCaseEvent = CaseToScheduleEventFor.CaseEvents.IsScheduledFor(eventID)

        If ce IsNot Nothing Then
          Dim msg As New System.Text.StringBuilder
          msg.AppendLine($"Case {CaseToScheduleEventFor.CaseNumber} has already been scheduled for {ce.ToString}{IIf(ce.CaseEventTypeCode <> ce.EventTypeCode, $" as {ce.EventTypeCode}", "").ToString}.")
          msg.AppendLine("Do you wish to schedule this event again?")
          Dim mr As DialogResult = MessageBox.Show(msg.ToString, "Duplicate Event", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

          If mr <> DialogResult.Yes Then
            _event.Dispose()
            Me.DialogResult = DialogResult.Cancel

            RaiseEvent OnFormCanceled(Me, New EventArgs)
          Else
            _event.Load(eventID)
            SelectedEvents.Add(_event)
            Me.DialogResult = DialogResult.OK
          End If

        Else
          _event.Load(eventID)
          SelectedEvents.Add(_event)
          Me.DialogResult = DialogResult.OK
        End If

        ce = Nothing
      Else
        _event.Load(eventID)
        SelectedEvents.Add(_event)
        Me.DialogResult = DialogResult.OK
      End If

      Me.Close()
    End If

  End Sub

  Private Sub cboJudges_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJudges.SelectedIndexChanged

    If _loading = False Then
      ' The synthetic all-judges item has PartyID 0, which LoadFilteredData ignores because it
      ' only filters on IDs above zero.
      _judge = CType(cboJudges.SelectedItem, cPartyJudge)

      If _judge.PartyID = -1 Then
        _judge = Nothing
      End If

      LoadFilteredData(True)
    End If
  End Sub


  Private Sub cboEventType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEventType.SelectedIndexChanged

    If _loading = False AndAlso _changingIndex = False Then  ' This line was added on 07/17/2009 because the code had the possibility of being recursive and so the IF statement stops that
      _changingIndex = True

      Dim ci As cComboItem = CType(cboEventType.SelectedItem, cComboItem)

      If ci IsNot Nothing Then

        ' Value 0 is the ALL sentinel, which keeps _eventType non-null but with ID 0, so no
        ' single-type clause is built.
        If CIntFromObj(ci.Value) = 0 Then
          _eventType = _etAll
        Else
          _eventType = Globals.EventTypes.GetByEventTypeID(CIntFromObj(ci.Value))
        End If

      Else
        _eventType = Nothing
      End If

      If _eventType.EventTypeID = -1 Then
        _eventType = Nothing
      End If

      LoadFilteredData(True)
      _changingIndex = False

    End If

  End Sub

  Private Sub cboOfficer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOfficer.SelectedIndexChanged

    If _loadingOfficerCombo = False Then

      ' Index 0 is the all-officers item, which removes the availability filter; any other choice
      ' builds availability from the selected party ID and the full connection string.
      If cboOfficer.SelectedIndex > 0 Then
        PartyAvailability = New cPartyAvailability(CIntFromObj(cboOfficer.SelectedValue), Globals.Database.GetConnectionStringFull)
      Else
        PartyAvailability = Nothing
      End If

      LoadFilteredData(True)
    End If

  End Sub

  Private Sub cboCourtRooms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtRooms.SelectedIndexChanged
    If _loading = False Then
      Dim ci As cComboItem = TryCast(cboCourtRooms.SelectedItem, cComboItem)

      If ci Is Nothing Then
        _courtRoom = Nothing
      Else
        ' The court room clause uses the Code of whatever lookup comes back here, so the filter
        ' follows this result.
        _courtRoom = Globals.Lookups.GetByCodeLookupGroup(ci.Value.ToString, "CourtRoom")

      End If

      LoadFilteredData(True)
    End If
  End Sub

  Private Sub dtpEventTime_ValueChanged(sender As Object, e As EventArgs) Handles dtpEventTime.ValueChanged

    ' Refilters only when the checkbox state flips; time edits made while checked are picked up by
    ' dtpEventTime_Validated.
    If _loading = False AndAlso _dtpEventTimeChecked <> dtpEventTime.Checked Then
      _dtpEventTimeChecked = dtpEventTime.Checked

      LoadFilteredData(True)
    End If

  End Sub

  Private Sub dtpEventTime_Validated(sender As Object, e As EventArgs) Handles dtpEventTime.Validated

    If _loading = False Then
      LoadFilteredData(True)
    End If

  End Sub

  Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
    ' Any toolbar tool click lists every filtered event across all days, not just the selected
    ' day.
    DisplayResults()
  End Sub

  Private Sub frmNextEvent2_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

    ' Releases the selected events and the events table; any exception during teardown is
    ' swallowed.
    Try
      _judge = Nothing
      _eventType = Nothing

      If Not _selectedevents Is Nothing Then _selectedevents.Dispose()

      _dates.Clear()
      _dates = Nothing

      If _events IsNot Nothing Then _events.Dispose()

      _dataRows = Nothing
      _CaseToScheduleEventFor = Nothing
    Catch ex As Exception

    End Try

  End Sub

  Private Sub pbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRemove.Click

    Try

      If fgSelectedEvents.Row >= fgSelectedEvents.Rows.Fixed AndAlso fgSelectedEvents.Row <= fgSelectedEvents.Rows.Count - 1 Then
        ' Grid rows carry the event ID in UserData, which is the key SelectedEvents.GetByID and
        ' Remove use.
        Dim eventListID As Integer = CIntFromObj(fgSelectedEvents.Rows(fgSelectedEvents.Row).UserData)
        Dim dr As DialogResult = MessageBox.Show($"Are you sure you wish to unselect {SelectedEvents.GetByID(eventListID).JudgeName}'s {SelectedEvents.GetByID(eventListID).EventTypeCode} event on {SelectedEvents.GetByID(eventListID).StartDateTime.ToShortDateString}?", "Confirm Removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If dr = DialogResult.Yes Then
          ' The cEvent is disposed before it leaves the collection, then the grid row goes too,
          ' keeping grid and collection in step.
          SelectedEvents.GetByID(eventListID).Dispose()
          SelectedEvents.Remove(eventListID)
          fgSelectedEvents.Rows.Remove(fgSelectedEvents.Row)
          fgSelectedEvents.Invalidate()
          fgSelectedEvents.Update()
        End If

      Else
        MessageBox.Show("Please choose an event from Selected Events", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    Catch ex As Exception
      ShowError(ex, "")
    End Try

  End Sub

  Private Sub pbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdd.Click
    ' Ignores the result, so the form stays open for more selections.
    AddfgEventsRowTofgSelectedEvents()
  End Sub

  ''' <summary>
  ''' Each check can clear okToSave; only when all pass is a freshly loaded cEvent added and the row
  ''' copied, and True returned. The closed, case-load and date-range checks run only when a case is
  ''' being scheduled.
  ''' </summary>
  Private Function AddfgEventsRowTofgSelectedEvents() As Boolean

    Dim bASuccess As Boolean = False

    Try

      If fgEvents.Row >= fgEvents.Rows.Fixed AndAlso fgEvents.Row <= fgEvents.Rows.Count - 1 Then
        Dim eventID As Integer = CIntFromObj(fgEvents.Rows(fgEvents.Row).UserData)
        Dim okToSave As Boolean = True

        'First check and see if the event is already chosen (from our list of chosen events)
        For Each chosenEvent As cEvent In SelectedEvents.Items

          If chosenEvent.EventID = eventID Then
            MessageBox.Show("That event is already chosen", "Duplicate Event", MessageBoxButtons.OK, MessageBoxIcon.Information)
            okToSave = False
          End If

        Next

        ' Column 5 is the number of cases already on the event.
        Dim CaseCount As Integer = CIntFromObj(fgEvents.Rows(fgEvents.Row)(5))

        Dim eventBeingScheduled As cEvent = New cEvent(Database, Globals)
        eventBeingScheduled.Load(eventID)

        If CaseToScheduleEventFor IsNot Nothing AndAlso okToSave = True Then

          If eventBeingScheduled.Closed Then
            Dim baseItem = eventBeingScheduled.ToBaseItem

            Using frm = New frmOverride(baseItem, "Allow scheduling to closed Event.")

              If frm.ShowDialog <> DialogResult.OK Then
                okToSave = False
              End If

            End Using

          End If

          '--- Check to see if max case count would be exceed and ask for permission to run over (if needed) 
          If okToSave AndAlso CaseCount >= eventBeingScheduled.EventCountMax AndAlso eventBeingScheduled.EventCountMax > 0 Then
            Dim message As String = "The Case Count for this event is " & CaseCount & ". The limit for this court event is " & eventBeingScheduled.EventCountMax & vbCrLf & vbCrLf & "Do you wish to exceed this limit?"

            If CurrentUser.Rights.OnlyCanAccess("AllowScheduleAboveMaxCaseLoad") Then

              If System.Windows.Forms.MessageBox.Show(message, "Confirm Court Event Exceed Limit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                okToSave = False
              Else
                okToSave = True
              End If

            Else
              '----------------------------------------------------------------------------------
              '--- Overriding running over the max allow case count for an event.
              Dim baseItem = eventBeingScheduled.ToBaseItem
              Using frm = New frmOverride(baseItem, message)

                If frm.ShowDialog <> DialogResult.OK Then
                  okToSave = False
                Else
                  okToSave = True
                End If

              End Using

            End If

          End If

        End If

        If okToSave AndAlso Not CaseToScheduleEventFor Is Nothing AndAlso eventBeingScheduled.EventTypeID > 0 Then

          Dim et As New cEventType(DataLayer.DataBase, DataLayer.Globals)

          et.Load(eventBeingScheduled.EventTypeID)

          If et.EventDateRangeRequirement > 0 Then

            ' CaseAge is days from case open to event start, e.g. requirement 30 and age 20 gives
            ' -10, so an after-rule warns; with a before-rule, age 45 gives 15 and warns.
            Dim CaseAge As Integer = (eventBeingScheduled.StartDateTime - CaseToScheduleEventFor.CaseOpenDate).Days
            Dim DaysDifference As Integer = CaseAge - et.EventDateRangeRequirement

            If et.ScheduleBeforeRequirement = False AndAlso DaysDifference < 0 Then

              If MessageBox.Show($"The selected event must be scheduled after {CaseToScheduleEventFor.CaseOpenDate.AddDays(et.EventDateRangeRequirement):MM/dd/yyyy}. Do you wish to schedule anyway?", "Invalid Event Range", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
                okToSave = False
              Else
                okToSave = True
              End If

            ElseIf et.ScheduleBeforeRequirement AndAlso DaysDifference >= 0 Then

              If MessageBox.Show($"The selected event must be scheduled before {CaseToScheduleEventFor.CaseOpenDate.AddDays(et.EventDateRangeRequirement):MM/dd/yyyy}. Do you wish to schedule anyway?", "Invalid Event Range", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
                okToSave = False
              Else
                okToSave = True
              End If

            End If

          End If

          et = Nothing
        End If

        If okToSave Then

          If CaseToScheduleEventFor IsNot Nothing Then
            ' Since we are scheduling this event for a specific case we need to check and see if the case has already been scheduled for the choosen event
            Dim ce As cCaseEvent = CaseToScheduleEventFor.CaseEvents.IsScheduledFor(eventID)

            If ce IsNot Nothing Then
              Dim msg As New System.Text.StringBuilder
              msg.AppendLine($"Case {CaseToScheduleEventFor.CaseNumber} has already been scheduled for {ce.ToString}{IIf(ce.CaseEventTypeCode <> ce.EventTypeCode, $" as {ce.EventTypeCode}", "").ToString}.")
              msg.AppendLine("Do you wish to schedule this event again?")
              Dim mr As DialogResult = MessageBox.Show(msg.ToString, "Duplicate Event", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

              If mr <> DialogResult.Yes Then
                okToSave = False
              Else
                okToSave = True
              End If

            Else
              okToSave = True
            End If

            ce = Nothing
          End If

        End If

        If okToSave Then
          Dim r As Row = fgSelectedEvents.Rows.Add

          ' Copies every column and the event ID, which RowAlreadyChosen and removal read later.
          For i As Integer = 0 To fgEvents.Cols.Count - 1
            r(i) = fgEvents.Rows(fgEvents.Row)(i)
          Next

          r.UserData = fgEvents.Rows(fgEvents.Row).UserData
          Dim _event As cEvent = New cEvent(Database, Globals)
          _event.Load(eventID)
          SelectedEvents.Add(_event)
          fgSelectedEvents.Invalidate()
          fgSelectedEvents.Update()
          bASuccess = True
        End If

      Else
        MessageBox.Show("Please select an event from the Available Events", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    Catch ex As Exception
      ShowError(ex, "")
    End Try

    Return bASuccess
  End Function

  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

    ' Confirming with nothing selected is treated as a cancel and raises OnFormCanceled.
    If SelectedEvents.Count > 0 Then
      Me.DialogResult = DialogResult.OK
    Else
      Me.DialogResult = DialogResult.Cancel

      RaiseEvent OnFormCanceled(Me, New EventArgs)
    End If


  End Sub

  Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    Me.DialogResult = DialogResult.Cancel

    RaiseEvent OnFormCanceled(Me, New EventArgs)

  End Sub

  Private Sub lblSelectAllEvents_Click(sender As Object, e As EventArgs) Handles lblSelectAllEvents.Click

    ' Adds each listed event not already in the lower grid; unlike the single add, none of the
    ' case, closed or case-load checks run on this path.
    If Not BugOff_fgSelectedEvents() AndAlso Not BugOff_fgEvent() Then
      Dim eventID As Integer = 0

      For i As Integer = fgEvents.Rows.Fixed To fgEvents.Rows.Count - 1
        eventID = CIntFromObj(fgEvents.Rows(i).UserData)

        If eventID > 0 AndAlso Not RowAlreadyChosen(eventID) Then
          Dim r As Row = fgSelectedEvents.Rows.Add

          For j As Integer = 0 To fgEvents.Cols.Count - 1
            r(j) = fgEvents.Rows(i)(j)
          Next

          r.UserData = fgEvents.Rows(i).UserData
          Dim _event As cEvent = New cEvent(Database, Globals)
          _event.Load(eventID)
          SelectedEvents.Add(_event)
          fgSelectedEvents.Invalidate()
          fgSelectedEvents.Update()
          r = Nothing
        End If

      Next

    End If

  End Sub

  ''' <summary>
  ''' Reports True when the selected grid is disposed, so nothing is added to it; otherwise matches
  ''' the event ID against each row's UserData.
  ''' </summary>
  Private Function RowAlreadyChosen(eventID As Integer) As Boolean

    RowAlreadyChosen = False

    If BugOff_fgSelectedEvents() Then
      RowAlreadyChosen = True
      Exit Function
    End If

    For i As Integer = fgSelectedEvents.Rows.Fixed To fgSelectedEvents.Rows.Count - 1

      If CIntFromObj(fgSelectedEvents.Rows(i).UserData) = eventID Then
        RowAlreadyChosen = True
        Exit Function
      End If

    Next

  End Function

  ''' <summary>
  ''' True once the grid is disposed or being disposed.
  ''' </summary>
  Private Function BugOff_fgEvent() As Boolean
    Return (fgEvents.IsDisposed OrElse fgEvents.Disposing)
  End Function

  Private Function BugOff_fgSelectedEvents() As Boolean
    Return (fgSelectedEvents.IsDisposed OrElse fgSelectedEvents.Disposing)
  End Function

End Class
