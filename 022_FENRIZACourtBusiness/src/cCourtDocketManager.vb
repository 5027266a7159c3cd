' The court session of the in-court screens: the court events (hearings) being held, the cases
' on them, the selected event, case and case event, and the changes of results, remarks, pleas
' and actions taken that the screens follow.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtDocketManager
        Implements IDisposable

        Public Event CourtResultChanged(ByVal pCaseEvent As cCaseEvent, ByVal e As EventArgs)
        Public Event RemarkChanged(ByVal pCaseEvent As cCaseEvent, ByVal e As EventArgs)
        Public Event CourtActionTakenChanged(ByVal pCaseCharge As cCaseCharge, ByVal e As EventArgs)
        Public Event CourtFinalPleaChanged(ByVal pCaseCharge As cCaseCharge, ByVal e As EventArgs)

        Private _SelectedEvent As cEvent
        Private ReadOnly _CaseEvents As New List(Of cCaseEvent)

        Public ReadOnly Property AllEvents As New List(Of cEvent)
        Public ReadOnly Property Cases As New List(Of cCase)
        ''' <summary>The cases added during the session (a result that opens a new case).</summary>
        Public Property NewCaseIds As New List(Of Integer)
        Public ReadOnly Property SelectedCaseEventsIDs As New List(Of Integer)
        Public Property SelectedCaseEventID As Integer
        Private _SelectedCase As cCase
        ''' <summary>The case chosen; unless one was set, the session's case that holds the selected case event.</summary>
        Public Property SelectedCase As cCase
            Get
                If _SelectedCase IsNot Nothing OrElse SelectedCaseEventID <= 0 Then Return _SelectedCase
                Return Cases.FirstOrDefault(Function(c) c.CaseEvents.Any(Function(ce) ce.CaseEventID = SelectedCaseEventID))
            End Get
            Set(ByVal value As cCase)
                _SelectedCase = value
            End Set
        End Property
        Public Property MultiSelectedCases As Boolean
        Public Property CurrentDataSet As DataSet
        Public Property CourtDocketQuery As cQuery
        Private _ICPQuery As String = ""

        ''' <summary>
        ''' The query of the in-court case list: the one set, else the court docket's query (the
        ''' session's, else CourtDocket_System) for the session's events and the user's court types.
        ''' </summary>
        Public Property ICPQuery As String
            Get
                If _ICPQuery <> "" Then Return _ICPQuery
                Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
                Dim lQuery As cQuery = If(CourtDocketQuery, lGlobals?.Queries.GetQueryByKey("CourtDocket_System"))
                If lQuery Is Nothing Then Return ""
                Return If(lQuery.QueryText, "").Replace("@CourtTypeIDs", lGlobals.CourtTypes.GetCommaDelimitedListOfAccesibleCourtTypeIDs).Replace("@EventIDs", GetCommaDelimitedListOfEventIDs)
            End Get
            Set(ByVal value As String)
                _ICPQuery = If(value, "")
            End Set
        End Property
        ''' <summary>The name of the check-in function the case list calls for a case; "" for none.</summary>
        Public Property CheckInFunction As String = ""
        Public Property ShowEditTimesButton As Boolean

        ''' <summary>The event the screens work on; the first of the session's events until another is chosen.</summary>
        Public Property SelectedEvent As cEvent
            Get
                Return If(_SelectedEvent, AllEvents.FirstOrDefault)
            End Get
            Set(ByVal value As cEvent)
                _SelectedEvent = value
            End Set
        End Property

        Public ReadOnly Property HasEvents As Boolean
            Get
                Return AllEvents.Count > 0
            End Get
        End Property

        Public ReadOnly Property EventCount As Integer
            Get
                Return AllEvents.Count
            End Get
        End Property

        ''' <summary>Empties the session.</summary>
        Public Sub Initialize()
            AllEvents.Clear()
            For Each lCase As cCase In Cases.ToList
                RemoveHandler lCase.ChildChanged, AddressOf CaseChildChanged
            Next
            Cases.Clear()
            _CaseEvents.Clear()
            NewCaseIds.Clear()
            SelectedCaseEventsIDs.Clear()
            _SelectedEvent = Nothing
            SelectedCase = Nothing
            SelectedCaseEventID = 0
        End Sub

        ''' <summary>Takes the chosen events into the session.</summary>
        Public Sub LoadEvents(ByVal pEvents As IEnumerable(Of cEvent))
            Initialize()
            For Each lEvent As cEvent In pEvents
                If Not AllEvents.Any(Function(e) e.EventID = lEvent.EventID) Then AllEvents.Add(lEvent)
            Next
        End Sub

        ''' <summary>Loads the event and adds it to the session (once).</summary>
        Public Function AddEvent(ByVal pEventID As Integer, ByVal pDataBase As FENRIZADataBase, ByVal pGlobals As cGlobal) As cEvent
            Dim lEvent As cEvent = AllEvents.FirstOrDefault(Function(e) e.EventID = pEventID)
            If lEvent Is Nothing Then
                lEvent = New cEvent(pDataBase, pGlobals)
                If lEvent.Load(pEventID) = 0 Then Return Nothing
                AllEvents.Add(lEvent)
            End If
            Return lEvent
        End Function

        ''' <summary>Adds the case (once) and follows the changes of its events and charges.</summary>
        Public Sub AddCase(ByVal pCase As cCase)
            If Cases.Any(Function(c) c.CaseID = pCase.CaseID) Then Exit Sub
            Cases.Add(pCase)
            AddHandler pCase.ChildChanged, AddressOf CaseChildChanged
        End Sub

        Public Function GetCase(ByVal pCaseID As Integer) As cCase
            Return Cases.FirstOrDefault(Function(c) c.CaseID = pCaseID)
        End Function

        Public Sub AddCaseEevent(ByVal pCaseEvent As cCaseEvent)
            If Not ContainsCaseEvent(pCaseEvent) Then _CaseEvents.Add(pCaseEvent)
        End Sub

        Public Function ContainsCaseEvent(ByVal pCaseEvent As cCaseEvent) As Boolean
            Return _CaseEvents.Any(Function(c) c Is pCaseEvent OrElse (c.CaseEventID > 0 AndAlso c.CaseEventID = pCaseEvent.CaseEventID))
        End Function

        ''' <summary>"id,id,..." of the session's events; "0" when it has none.</summary>
        Public Function GetCommaDelimitedListOfEventIDs() As String
            Return If(AllEvents.Count = 0, "0", String.Join(",", AllEvents.Select(Function(e) e.EventID.ToString)))
        End Function

        Public Function HasEventForThisDay(ByVal pDay As Date) As Boolean
            Return AllEvents.Any(Function(e) e.StartDateTime.Date = pDay.Date)
        End Function

        ''' <summary>The case's first case event on one of the session's events; 0 when it has none.</summary>
        Public Function GetFirstCaseEventIDForCase(ByVal pCaseID As Integer) As Integer
            Dim lCase As cCase = GetCase(pCaseID)
            Dim lIDs As List(Of Integer) = AllEvents.Select(Function(e) e.EventID).ToList
            If lCase IsNot Nothing Then
                Dim lCaseEvent As cCaseEvent = lCase.CaseEvents.Where(Function(c) lIDs.Contains(c.EventID)).OrderBy(Function(c) c.CaseEventID).FirstOrDefault
                Return If(lCaseEvent Is Nothing, 0, lCaseEvent.CaseEventID)
            End If
            Dim lEvent As cCaseEvent = _CaseEvents.Where(Function(c) c.CaseID = pCaseID AndAlso lIDs.Contains(c.EventID)).OrderBy(Function(c) c.CaseEventID).FirstOrDefault
            Return If(lEvent Is Nothing, 0, lEvent.CaseEventID)
        End Function

        Private Sub CaseChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
            Dim lCaseEvent As cCaseEvent = TryCast(e.Item, cCaseEvent)
            If lCaseEvent IsNot Nothing Then
                If String.Equals(e.PropertyName, "CourtResult", StringComparison.OrdinalIgnoreCase) Then RaiseEvent CourtResultChanged(lCaseEvent, EventArgs.Empty)
                If String.Equals(e.PropertyName, "Remark", StringComparison.OrdinalIgnoreCase) Then RaiseEvent RemarkChanged(lCaseEvent, EventArgs.Empty)
            End If
            Dim lCharge As cCaseCharge = TryCast(e.Item, cCaseCharge)
            If lCharge IsNot Nothing Then
                If String.Equals(e.PropertyName, "CourtActionTaken", StringComparison.OrdinalIgnoreCase) Then RaiseEvent CourtActionTakenChanged(lCharge, EventArgs.Empty)
                If String.Equals(e.PropertyName, "CourtFinalPlea", StringComparison.OrdinalIgnoreCase) Then RaiseEvent CourtFinalPleaChanged(lCharge, EventArgs.Empty)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Initialize()
        End Sub

    End Class

End Namespace
