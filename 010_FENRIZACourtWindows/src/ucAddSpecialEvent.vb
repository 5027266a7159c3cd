''' <summary>
''' Fills in a new special event: its type (the types that the court type schedules, once
''' DisplayForCourtTypeID is set), court room, start and end. Each change goes into the event.
''' </summary>
Public Class ucAddSpecialEvent

    Private ReadOnly _event As cEvent
    Private _loading As Boolean

    Public Sub New(ByVal pEvent As cEvent)
        InitializeComponent()
        _event = pEvent
        _loading = True
        cboEventType.DisplayMember = "EventTypeDescription"
        cboEventType.ValueMember = "EventTypeID"
        cboCourtRoom.DisplayMember = "Description"
        cboCourtRoom.ValueMember = "Code"
        cboCourtRoom.DataSource = CourtGlobal.Globals.Lookups.GetLookups("CourtRoom").ToList
        DisplayForCourtTypeID = 0
        cboCourtRoom.SelectedValue = If(_event.CourtRoomCode, "")
        If String.IsNullOrEmpty(_event.CourtRoomCode) Then cboCourtRoom.SelectedIndex = -1
        If _event.StartDateTime <> Date.MinValue Then dtpStart.Value = _event.StartDateTime
        If _event.EndDateTime <> Date.MinValue Then dtpEnd.Value = _event.EndDateTime
        _loading = False
    End Sub

    ''' <summary>Only the event types of this court type are offered; 0, or a court type with none, offers every active type.</summary>
    Public Property DisplayForCourtTypeID As Integer
        Get
            Return _courtTypeID
        End Get
        Set(value As Integer)
            _courtTypeID = value
            Dim ids As List(Of Integer) = If(value > 0, CourtGlobal.Globals.CourtTypes.GetByID(value).EventTypes, Nothing)
            If ids IsNot Nothing AndAlso ids.Count = 0 Then ids = Nothing
            Dim wasLoading As Boolean = _loading
            _loading = True
            cboEventType.DataSource = CourtGlobal.Globals.EventTypes.Where(Function(t) t.Active AndAlso (ids Is Nothing OrElse ids.Contains(t.EventTypeID))).OrderBy(Function(t) t.EventTypeDescription).ToList
            cboEventType.SelectedValue = _event.EventTypeID
            If _event.EventTypeID <= 0 OrElse cboEventType.SelectedValue Is Nothing Then cboEventType.SelectedIndex = -1
            _loading = wasLoading
        End Set
    End Property
    Private _courtTypeID As Integer

    Private Sub FieldChanged(sender As Object, e As EventArgs) Handles cboEventType.SelectionChangeCommitted, cboCourtRoom.SelectionChangeCommitted, dtpStart.ValueChanged, dtpEnd.ValueChanged
        If _loading Then Exit Sub
        _event.EventTypeID = CIntFromObj(cboEventType.SelectedValue)
        _event.CourtRoomCode = Convert.ToString(cboCourtRoom.SelectedValue)
        _event.StartDateTime = dtpStart.Value
        _event.EndDateTime = dtpEnd.Value
    End Sub

End Class
