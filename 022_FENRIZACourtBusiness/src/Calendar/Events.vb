' The court's calendar: events (hearings) with their judge, clerks and court room, the lists the
' calendar screens read, the case events scheduled on them and the event types' scheduling rules.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvent

        <Attributes.DBColumn("int")>
        Public Property PrimaryClerkID As Integer
            Get
                Return CIntFromObj(GetValue("PrimaryClerkID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PrimaryClerkID", value)
                PrimaryClerkDisplayName = ClerkName(value)
            End Set
        End Property

        <Attributes.DBColumn("int")>
        Public Property SecondaryClerkID As Integer
            Get
                Return CIntFromObj(GetValue("SecondaryClerkID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SecondaryClerkID", value)
                SecondaryClerkDisplayName = ClerkName(value)
            End Set
        End Property

        ''' <summary>The name of the clerk (a user) that the docket's clerk buttons show.</summary>
        Private Function ClerkName(ByVal pPartyID As Integer) As String
            Dim lClerk As cPartyUser = If(pPartyID > 0, TryCast(GlobalClass, cGlobal)?.PartyUsers.GetByID(pPartyID), Nothing)
            Return If(lClerk Is Nothing, "", lClerk.DisplayName)
        End Function

        ''' <summary>A closed event takes no more cases without an override.</summary>
        <Attributes.DBColumn("bit")>
        Public Property Closed As Boolean
            Get
                Return CBoolFromObj(GetValue("Closed"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Closed", value)
            End Set
        End Property

        ''' <summary>The event's judge; setting it sets JudgeID and the judge's name.</summary>
        Public Property Judge As cPartyJudge
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing OrElse JudgeID <= 0, Nothing, CType(lGlobals.PartyJudges.GetByID(JudgeID), cPartyJudge))
            End Get
            Set(ByVal value As cPartyJudge)
                JudgeID = If(value Is Nothing, 0, value.PartyID)
                JudgeName = If(value Is Nothing, "", value.DisplayName)
            End Set
        End Property

        ''' <summary>The court room lookup of the event's court room code.</summary>
        Public Property CourtRoom As cLookup
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing OrElse String.IsNullOrEmpty(CourtRoomCode) Then Return Nothing
                Return lGlobals.Lookups.GetByCodeLookupGroup(CourtRoomCode, "CourtRoom")
            End Get
            Set(ByVal value As cLookup)
                CourtRoomCode = If(value Is Nothing, "", value.Code)
            End Set
        End Property

    End Class

    Partial Public Class cEvents

        ''' <summary>
        ''' The events from that date on, of the judge and event type when given (0 for any), with
        ''' the judge's display name (DisplayName), the cases scheduled on each (CaseCount) and their
        ''' defendants (NumberPins), by start time.
        ''' </summary>
        Public Shared Function GetEventsByParameters(ByVal pDB As FENRIZADataBase, ByVal pFromDate As Date, ByVal pJudgeID As Integer, ByVal pEventTypeID As Integer) As DataTable
            Dim lTable As DataTable = Table(DB(pDB), "SELECT e.*, (SELECT COUNT(*) FROM tblCaseEvent ce WHERE ce.EventID = e.EventID) AS CaseCount, (SELECT COUNT(DISTINCT c.FirstDefendantID) FROM tblCaseEvent ce JOIN tblCase c ON c.CaseID = ce.CaseID WHERE ce.EventID = e.EventID) AS NumberPins FROM tblEvent e WHERE StartDateTime >= @From AND (@JudgeID = 0 OR JudgeID = @JudgeID) AND (@EventTypeID = 0 OR EventTypeID = @EventTypeID) ORDER BY StartDateTime, EventID",
                                            "@From", pFromDate.Date, "@JudgeID", pJudgeID, "@EventTypeID", pEventTypeID)
            If Not lTable.Columns.Contains("DisplayName") Then lTable.Columns.Add("DisplayName", GetType(String))
            Dim lNames As New Dictionary(Of Integer, String)
            For Each lRow As DataRow In lTable.Rows
                Dim lJudgeID As Integer = CIntFromObj(lRow("JudgeID"))
                If lJudgeID <= 0 Then
                    lRow("DisplayName") = CStrFromObj(lRow("JudgeName"))
                    Continue For
                End If
                If Not lNames.ContainsKey(lJudgeID) Then lNames(lJudgeID) = cParty.GetPartyDisplayName(lJudgeID, DB(pDB))
                lRow("DisplayName") = lNames(lJudgeID)
            Next
            Return lTable
        End Function

        ''' <summary>The active events of the judge (all judges for 0), by start time.</summary>
        Public Shared Function GetEventsForJudge(ByVal pJudgeID As Integer) As cEvents
            Dim lEvents As New cEvents(DB)
            lEvents.LoadBySQL("SELECT * FROM tblEvent WHERE Active = 1 AND (" & If(pJudgeID > 0, "JudgeID = @JudgeID", "@JudgeID = 0") & ") ORDER BY StartDateTime, EventID", DB.Param("@JudgeID", pJudgeID))
            Return lEvents
        End Function

        ''' <summary>The years that have events, and the given year, as a table of one column, Year.</summary>
        Public Shared Function GetYearsFromEvents(ByVal pYear As Integer) As DataTable
            Dim lYears As New SortedSet(Of Integer) From {pYear}
            For Each lRow As DataRow In Table(DB, "SELECT DISTINCT YEAR(StartDateTime) FROM tblEvent WHERE StartDateTime IS NOT NULL").Rows
                lYears.Add(CIntFromObj(lRow(0)))
            Next
            Dim lTable As New DataTable
            lTable.Columns.Add("Year", GetType(Integer))
            For Each lYear As Integer In lYears
                lTable.Rows.Add(lYear)
            Next
            Return lTable
        End Function

    End Class

    Partial Public Class cEventType

        ''' <summary>The event type as the calendar's grids and lists show it: its description.</summary>
        Public Overrides Function ToString() As String
            Return EventTypeDescription
        End Function

        ''' <summary>The key of the query that lists the cases of an event of this type in court.</summary>
        <Attributes.DBColumn("nvarchar")>
        Public Property CourtDocketListKey As String
            Get
                Return CStrFromObj(GetValue("CourtDocketListKey"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtDocketListKey", value)
            End Set
        End Property

        ''' <summary>Days from the case's opening before which (or, with ScheduleBeforeRequirement, after which) an event of this type is out of range; 0 for no rule.</summary>
        <Attributes.DBColumn("int")>
        Public Property EventDateRangeRequirement As Integer
            Get
                Return CIntFromObj(GetValue("EventDateRangeRequirement"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventDateRangeRequirement", value)
            End Set
        End Property

        <Attributes.DBColumn("bit")>
        Public Property ScheduleBeforeRequirement As Boolean
            Get
                Return CBoolFromObj(GetValue("ScheduleBeforeRequirement"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ScheduleBeforeRequirement", value)
            End Set
        End Property

    End Class

    Partial Public Class cEventTypes

        ''' <summary>How many event types carry the key (their code or their key code).</summary>
        Public Function CountByEventTypeKey(ByVal pKey As String) As Integer
            Return Me.AsEnumerable.Count(Function(t) String.Equals(t.EventTypeCode, pKey, StringComparison.OrdinalIgnoreCase) OrElse (t.FieldExists("EventTypeKey") AndAlso String.Equals(CStrFromObj(t.FieldByName("EventTypeKey")), pKey, StringComparison.OrdinalIgnoreCase)))
        End Function

        Public Sub Insert(ByVal pIndex As Integer, ByVal pEventType As cEventType)
            If Contains(pEventType) Then Exit Sub
            Add(pEventType)
            _Items.Remove(pEventType)
            _Items.Insert(Math.Max(0, Math.Min(pIndex, _Items.Count)), pEventType)
        End Sub

    End Class

    Partial Public Class cCaseEvent

        ''' <summary>The case's event as messages name it: its type and start.</summary>
        Public Overrides Function ToString() As String
            Return String.Format("{0} {1:g}", EventTypeDescription, CaseStartDateTime).Trim
        End Function

        ''' <summary>Whether the event's court result is a disposition (the lookup's key in group CourtResult is "D"/disposed).</summary>
        Public ReadOnly Property CourtResultIsDisposed As Boolean
            Get
                If String.IsNullOrEmpty(CourtResult) Then Return False
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lResult As cLookup = If(lGlobals Is Nothing, Nothing, lGlobals.Lookups.GetByCodeLookupGroup(CourtResult, "CourtResult"))
                Return lResult IsNot Nothing AndAlso lResult.FieldExists("LookupKey") AndAlso CStrFromObj(lResult.FieldByName("LookupKey")).StartsWith("D", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        ''' <summary>The judge of the event the case is on.</summary>
        Public ReadOnly Property Judge As cPartyJudge
            Get
                Return If(ParentEvent Is Nothing, Nothing, ParentEvent.Judge)
            End Get
        End Property

        ''' <summary>The judge's name of the event the case is on.</summary>
        Public ReadOnly Property EventJudge As String
            Get
                If ParentEvent Is Nothing Then Return ""
                Return If(ParentEvent.Judge Is Nothing, ParentEvent.JudgeName, ParentEvent.Judge.DisplayName)
            End Get
        End Property

        ''' <summary>To whom the event's notice was mailed.</summary>
        <Attributes.DBColumn("nvarchar")>
        Public Property NoticeMailedTo As String
            Get
                Return CStrFromObj(GetValue("NoticeMailedTo"))
            End Get
            Set(ByVal value As String)
                SetValue("NoticeMailedTo", value)
            End Set
        End Property

        ''' <summary>The check-in time that the court's check-in function (named by the in-court settings) gives the case; Date.MinValue for none.</summary>
        Public Function CheckinDate(ByVal pCheckInFunction As String) As Date
            If String.IsNullOrEmpty(pCheckInFunction) OrElse Not pCheckInFunction.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c) Then Return Date.MinValue
            Return CDateFromObj(Scalar(_DB, "SELECT " & pCheckInFunction & "(@CaseID, @EventID)", "@CaseID", CaseID, "@EventID", EventID))
        End Function

    End Class

    Partial Public Class cCaseEvents

        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property

        ''' <summary>The case's own NewChildSaved, passed on for its case events only.</summary>
        Public Custom Event NewChildSaved As EventHandler(Of ItemAddedEventArgs)
            AddHandler(ByVal value As EventHandler(Of ItemAddedEventArgs))
                _NewChildSavedHandlers.Add(value)
                If _NewChildSavedHandlers.Count = 1 AndAlso ParentItem IsNot Nothing Then AddHandler ParentItem.NewChildSaved, AddressOf OnParentNewChildSaved
            End AddHandler
            RemoveHandler(ByVal value As EventHandler(Of ItemAddedEventArgs))
                _NewChildSavedHandlers.Remove(value)
                If _NewChildSavedHandlers.Count = 0 AndAlso ParentItem IsNot Nothing Then RemoveHandler ParentItem.NewChildSaved, AddressOf OnParentNewChildSaved
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
                For Each lHandler As EventHandler(Of ItemAddedEventArgs) In _NewChildSavedHandlers.ToList
                    lHandler(sender, e)
                Next
            End RaiseEvent
        End Event

        Private ReadOnly _NewChildSavedHandlers As New List(Of EventHandler(Of ItemAddedEventArgs))

        Private Sub OnParentNewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
            If TypeOf sender Is cCaseEvent Then RaiseEvent NewChildSaved(sender, e)
        End Sub

        ''' <summary>Loads the case's events in place of the present ones, by start time.</summary>
        Public Sub LoadByCaseID(ByVal pCaseID As Integer)
            LoadBySQL("SELECT * FROM tblCaseEvent WHERE CaseID = @CaseID ORDER BY CaseStartDateTime, CaseEventID", DB(_DB).Param("@CaseID", pCaseID))
        End Sub

        ''' <summary>The case's event on that court event, if the case is scheduled on it.</summary>
        Public Function IsScheduledFor(ByVal pEventID As Integer) As cCaseEvent
            Return Me.FirstOrDefault(Function(c) Not c.IsDeleted AndAlso c.EventID = pEventID)
        End Function

        ''' <summary>The case event that the process action was issued for (its CaseEventID).</summary>
        Public Function GetByCaseProcessAction(ByVal pAction As cCaseProcessAction) As cCaseEvent
            If pAction Is Nothing Then Return Nothing
            Dim lCaseEventID As Integer = If(pAction.FieldExists("CaseEventID"), CIntFromObj(pAction.FieldByName("CaseEventID")), 0)
            Return If(lCaseEventID > 0, GetByID(lCaseEventID), Nothing)
        End Function

        ''' <summary>The faults of the case's new events: each needs a court event and a start time.</summary>
        Public Function Validate(ByVal pItem As Object) As List(Of String)
            Dim lFaults As New List(Of String)
            For Each lEvent As cCaseEvent In Me.Where(Function(c) Not c.IsDeleted AndAlso (pItem Is Nothing OrElse c Is pItem))
                If lEvent.EventID <= 0 Then lFaults.Add("An event has no court event chosen.")
                If lEvent.CaseStartDateTime = Date.MinValue Then lFaults.Add("An event has no start time.")
            Next
            Return lFaults
        End Function

    End Class

    Partial Public Class cCourtDocketManager

        ''' <summary>The events of the session that the user chose (all of them when none was chosen).</summary>
        Public ReadOnly Property SelectedEvents As List(Of cEvent)
            Get
                Return If(_SelectedEvent Is Nothing, AllEvents.ToList, New List(Of cEvent) From {_SelectedEvent})
            End Get
        End Property

        ''' <summary>The column (alias) names of the in-court query's select list and the fields they name.</summary>
        Private Function QueryFieldMap() As List(Of KeyValuePair(Of String, String))
            Dim lMap As New List(Of KeyValuePair(Of String, String))
            Dim lSQL As String = If(ICPQuery, "")
            Dim lSelect As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(lSQL, "select\s+(?:top\s+\d+\s+)?(.*?)\s+from\s", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
            If Not lSelect.Success Then Return lMap
            For Each lItem As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(lSelect.Groups(1).Value, "([\w\.\[\]]+)\s+as\s+(\[[^\]]+\]|'[^']+'|\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase)
                Dim lField As String = lItem.Groups(1).Value.Split("."c).Last.Trim("["c, "]"c)
                lMap.Add(New KeyValuePair(Of String, String)(lItem.Groups(2).Value.Trim("["c, "]"c, "'"c), lField))
            Next
            Return lMap
        End Function

        ''' <summary>The field of the in-court query that a grid column (alias) shows; "" when it names none.</summary>
        Public Function MappedFieldName(ByVal pColumnName As String) As String
            Return If(QueryFieldMap.Where(Function(m) String.Equals(m.Key, pColumnName, StringComparison.OrdinalIgnoreCase)).Select(Function(m) m.Value).FirstOrDefault, "")
        End Function

        ''' <summary>The grid column (alias) that shows a field of the in-court query; "" when none does.</summary>
        Public Function OrginalQueryFieldMappedTo(ByVal pFieldName As String) As String
            Return If(QueryFieldMap.Where(Function(m) String.Equals(m.Value, pFieldName, StringComparison.OrdinalIgnoreCase)).Select(Function(m) m.Key).FirstOrDefault, "")
        End Function

    End Class

End Namespace
