' Lets the user pick one calendar event for a judge and event type. Changing the judge or event
' type reloads that judge's events into _events and bolds their start dates on the calendar.
' Picking a date copies that day's events into _availableEvents and the time list, and the current
' choice is kept in _event. OK closes the dialog only when _event is set, and callers read the
' choice through SelectedEvent. _loading keeps the combo-box handlers from reloading while the
' constructor fills the boxes and while a reload is running.
Imports FENRIZA.Court.Business

Public Class frmNextEvent

#Region "Local Variabls"
    Private _judge As cPartyJudge
    Private _eventType As cEventType
    Private _event As cEvent
    Private _judgeEvents As DataTable
    Private _dates As New List(Of Date)
    ''' <summary>
    ''' Set only by the event constructor and cleared after one UpdateCalendar, so the given event's
    ''' date is preselected once and _event survives that first reload.
    ''' </summary>
    Private _selectDate As Boolean = False
    Private _events As New List(Of cEvent)
    ''' <summary>
    ''' Starts True so that binding and selecting items during construction do not start a reload.
    ''' </summary>
    Private _loading As Boolean = True
    Private _availableEvents As New List(Of cEvent)
#End Region

#Region "Constructors"
    Public Sub New(ByVal myEvent As cEvent)
        ' Selecting the event type below fires its change handler, which calls UpdateCalendar
        ' because _loading is already False. _event and _selectDate are set before that call so
        ' the refresh can select the event's date.
        MyClass.New(myEvent.Judge)

        _event = myEvent
        _selectDate = True
        cboEventType.SelectedIndex = cboEventType.FindString(myEvent.EventTypeDescription)
        _eventType = myEvent.EventType
    End Sub

    Public Sub New(ByVal selectedJudge As cPartyJudge)
        MyBase.New
        InitializeComponent

        ' Dates earlier than 18 months before the database's current time cannot be shown, which
        ' is why the preselection below checks MinDate.
        eventCal.MinDate = DataLayer.DataBase.GetCurrentDateTime.AddMonths(-18)

        cboJudges.DataSource = Globals.PartyJudges
        cboEventType.DataSource = Globals.EventTypes

        If selectedJudge IsNot Nothing Then
            _judge = selectedJudge
            cboJudges.SelectedIndex = cboJudges.FindString(_judge.DisplayName)
        End If
        ' The judge selection above was ignored by its handler, so this constructor alone loads
        ' nothing; the calendar fills once a combo-box selection changes.
        _loading = False
    End Sub

    Public ReadOnly Property SelectedEvent() As cEvent
        Get
            Return _event
        End Get
    End Property
#End Region

#Region "Events"
    Private Sub UpdateCalendar()
        ' Blocks the combo handlers from starting another reload while this one runs.
        _loading = True
        eventCal.Enabled = False
        pnlTime.Visible = False
        Try
            'build list of dates
            If _judge IsNot Nothing Then
                _judgeEvents = _judge.CalendarEventsForEventType(CType(cboEventType.SelectedItem, cEventType).EventTypeID)
            Else
                _judgeEvents = Nothing
            End If


            _dates.Clear()
            _events.Clear()
            _availableEvents.Clear()
            ' Unless a preselection is pending, the earlier choice is dropped, since it may belong
            ' to another judge or event type.
            If Not _selectDate Then _event = Nothing


            If _judgeEvents IsNot Nothing Then
                ' Each row adds its StartDateTime to the bolded dates and loads a full cEvent by
                ' EventId, so each row costs one load.
                For i As Int32 = 0 To _judgeEvents.Rows.Count - 1
                    _dates.Add(CDateFromObj(_judgeEvents.Rows(i).Item("StartDateTime")))
                    Dim thisEvent As New cEvent(Globals.Database, Globals)
                    thisEvent.Load(CIntFromObj(_judgeEvents.Rows(i).Item("EventId")))
                    _events.Add(thisEvent)
                Next
            End If
            eventCal.BoldedDates = _dates.ToArray
            eventCal.UpdateBoldedDates()

            ' A selection change here raises DateChanged, which resets _event to the first event
            ' on that day. For example, with events at 9:00 and 14:00 and a preselected 14:00
            ' event, _event becomes the 9:00 one.
            If _selectDate AndAlso _event IsNot Nothing AndAlso _event.StartDateTime >= eventCal.MinDate Then
                eventCal.SelectionStart = _event.StartDateTime
                eventCal.SelectionEnd = _event.StartDateTime
            End If
            _selectDate = False
        Catch ex As Exception
            _dates.Clear()
            _events.Clear()
            eventCal.BoldedDates = _dates.ToArray
            eventCal.UpdateBoldedDates()
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        Finally
            ' The calendar is enabled only if at least one event loaded, and _loading is cleared
            ' even after an error.
            eventCal.Enabled = _events.Count > 0
            _loading = False
        End Try
    End Sub

    Private Sub cboJudges_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJudges.SelectedIndexChanged
        If _loading = False Then
            _judge = CType(cboJudges.SelectedItem, FENRIZA.Court.Business.cPartyJudge)
            UpdateCalendar()
        End If
    End Sub


    Private Sub cboEventType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEventType.SelectedIndexChanged
        If _loading = False Then
            _eventType = CType(cboEventType.SelectedItem, FENRIZA.Court.Business.cEventType)
            UpdateCalendar()
        End If
    End Sub

    Private Sub eventCal_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles eventCal.DateChanged
        lstEventTimes.Items.Clear()
        _availableEvents.Clear()

        Dim count As Int32 = 0
        For Each evntItem As cEvent In _events
            ' Comparing short-date strings ignores the time of day. Only e.Start is used, so a
            ' range selection matches its first day only.
            If String.Compare(evntItem.StartDateTime.ToShortDateString, e.Start.ToShortDateString) = 0 Then
                count += 1
                lstEventTimes.Items.Add(evntItem.StartDateTime.ToShortTimeString)
                _availableEvents.Add(evntItem)
            End If
        Next

        ' The time list appears only when two or more events share the date. With one event it is
        ' chosen without showing the list; with none, _event is Nothing and OK does nothing.
        pnlTime.Visible = (count > 1)
        If _availableEvents.Count > 0 Then
            _event = _availableEvents(0)
            lstEventTimes.SelectedIndex = 0
        Else
            _event = Nothing
        End If
    End Sub

    Private Sub lstEventTimes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEventTimes.SelectedIndexChanged
        Dim index As Int32 = lstEventTimes.SelectedIndex
        ' Guards against -1 when nothing is selected, keeping _event unchanged.
        If index >= 0 AndAlso index < _availableEvents.Count Then
            _event = _availableEvents(index)
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If _event IsNot Nothing Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

End Class
