' Lists the court events of a set of cases in a C1FlexGrid, one row per event, with the cCaseEvent
' object kept in the row's UserData. Assigning Cases saves the previous cases, then SetupDisplay
' and LoadGrid rebuild every row, and FilterEventsVisibility hides rows according to
' ShowAllEvents. Each loaded event's PropertyChanged is hooked so HandlePropertyChanged redraws
' just that row; ClearGrid and the delete button unhook it again, keeping rows and handlers
' paired. Picking a row sets CurrentEvent, which saves the previous event and hands the new one to
' a lazily created ucEvent_Touch. The add buttons raise events for the host, call the tab
' callback, then reload the grid if the event count changed.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class ucEvents : Inherits System.Windows.Forms.UserControl

#Region " Declaration "
    ''' <summary>
    ''' Callback from the constructor, invoked after add, add-special and delete so the host can
    ''' refresh its tab; it is called without a Nothing check.
    ''' </summary>
    Private _updateTab As Action
    ''' <summary>
    ''' Column indices written by RefreshRow; they must match the grid's designer column layout.
    ''' EventDate and EventTime both receive CaseStartDateTime, so only the column formats tell them
    ''' apart.
    ''' </summary>
    Private Enum eCol
        CaseEventID = 0
        CaseNumber = 1
        Judge = 2
        EventType = 3
        AppearanceReason = 4
        EventDate = 5
        EventTime = 6
        Room = 7
        CourtResult = 8
        CourtResultDate = 9
        PrimaryClerk = 10
        SecondaryClerk = 11
        Remarks = 12
        CancelReason = 13
        JACS = 14
    End Enum
#End Region

#Region " Show All Events "
    ''' <summary>
    ''' The constructor overwrites this with the negated setting, so a True ICPFilterSelectedEvents
    ''' opens the control showing only the selected event.
    ''' </summary>
    Private Property ShowAllEvents As Boolean = True
#End Region

#Region " Events "
    ''' <summary>
    ''' Both events carry the current event's case, or the case selected in CasesControl when no
    ''' event is current; handlers run before the grid is rechecked.
    ''' </summary>
    Public Event ShowAddCaseEvent(ByVal currentCase As cCase)
    Public Event ShowAddSpecialCaseEvent(ByVal currentCase As cCase)
#End Region

#Region " Variables for Caluculations "
#End Region
    Private _cases As List(Of cCase)
    Private _currentEvent As cCaseEvent = Nothing
    Private _details As ucEvent_Touch = Nothing

#Region " Constructor "
    Sub New(ByVal UpdateTab As Action)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _updateTab = UpdateTab
        SetGridColorsICP(EventsGrid)
        ShowAllEvents = Not Globals.Settings.ICPFilterSelectedEvents
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Every case in the old list is saved, and Clear empties that same list instance, so a caller
    ''' must not reuse a list it assigned earlier. The new value must not be Nothing, because
    ''' LoadGrid enumerates it.
    ''' </summary>
    Property Cases As List(Of cCase)
        Get
            Return _cases
        End Get
        Set(value As List(Of cCase))
            If _cases IsNot Nothing Then
                For Each item In _cases
                    item.Save()
                Next
                _cases.Clear()
            End If
            _cases = value

            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' The old event is saved before the switch, so edits made through the detail control are kept;
    ''' assigning Nothing still saves the old event and passes Nothing on. Reading Details creates
    ''' the detail control on first use.
    ''' </summary>
    Property CurrentEvent As cCaseEvent
        Get
            Return _currentEvent
        End Get
        Set(value As cCaseEvent)
            If _currentEvent IsNot Nothing Then
                _currentEvent.Save()
            End If
            _currentEvent = value
            CreateBindings(_currentEvent)
            Details.CaseEvent = _currentEvent
        End Set
    End Property

    ''' <summary>
    ''' Created on first access and added undocked at the top-left of pnlBottom; later reads return
    ''' the same instance.
    ''' </summary>
    Private ReadOnly Property Details As ucEvent_Touch
        Get
            If _details Is Nothing Then
                _details = New ucEvent_Touch(Me)
                _details.Dock = DockStyle.None
                _details.Location = New Point(0, 0)
                pnlBottom.Controls.Add(_details)
            End If
            Return _details
        End Get
    End Property

    ''' <summary>
    ''' Skips header row 0 and keeps rows that are selected, visible and carry a cCaseEvent, in grid
    ''' order, so filtered-out rows never appear; Contains stops one event being listed twice.
    ''' </summary>
    Public ReadOnly Property SelectedCaseEvents As List(Of cCaseEvent)
        Get
            Dim retVal As New List(Of cCaseEvent)
            Dim ce As cCaseEvent = Nothing
            For Each R As C1.Win.C1FlexGrid.Row In EventsGrid.Rows
                If R.Index > 0 Then
                    If R.Selected AndAlso R.IsVisible AndAlso R.UserData IsNot Nothing Then
                        ce = TryCast(R.UserData, cCaseEvent)
                        If ce IsNot Nothing Then
                            If Not retVal.Contains(ce) Then
                                retVal.Add(ce)
                            End If
                        End If
                    End If
                End If
            Next
            Return retVal
        End Get
    End Property
#End Region

#Region "Functions"
#Region " Display Setup "
    Private Sub SetupDisplay()
        Try
            ' The toggle button is synced with the filter before any rows are built.
            btnShowAllEvents.Selected = ShowAllEvents
            LoadGrid()
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "Events Control"

#Region " Select first visible row "
    ''' <summary>
    ''' Makes the first visible data row current, or -1 when there are no data rows or none is
    ''' visible. Example: one fixed row, rows 1 and 2 hidden, row 3 visible gives Row = 3.
    ''' </summary>
    Private Sub SetRowSelection()
        Dim firstVisibleRow As Integer = -1
        If EventsGrid.Rows.Count > EventsGrid.Rows.Fixed Then
            For Each Row As C1.Win.C1FlexGrid.Row In EventsGrid.Rows
                If Row.Index >= EventsGrid.Rows.Fixed Then
                    If Row.Visible Then
                        firstVisibleRow = Row.Index
                        Exit For
                    End If
                Else
                    Continue For
                End If
            Next
        End If
        EventsGrid.Row = firstVisibleRow
    End Sub
#End Region

    ''' <summary>
    ''' A row whose event has the selected event's EventID stays visible; every other data row
    ''' follows ShowAllEvents. Example: ShowAllEvents False and selected EventID 42 leaves only rows
    ''' with EventID 42. Rows without an event keep their visibility. CasesControl and its selected
    ''' event must be set, because they are read for each row.
    ''' </summary>
    Private Sub FilterEventsVisibility()
        If EventsGrid.Rows.Count > EventsGrid.Rows.Fixed Then
            For Each Row As C1.Win.C1FlexGrid.Row In EventsGrid.Rows
                If Row.Index >= EventsGrid.Rows.Fixed Then
                    Dim theEvent As cCaseEvent = TryCast(Row.UserData, cCaseEvent)
                    If theEvent IsNot Nothing Then
                        Dim id As Integer = CasesControl.CDM.SelectedEvent.EventID
                        If theEvent.EventID = id Then
                            Row.Visible = True
                        Else
                            Row.Visible = ShowAllEvents
                        End If
                    End If
                Else
                    Continue For
                End If
            Next
        End If
        SetRowSelection()
    End Sub

    Private Sub LoadGrid()
        If Bugoff() Then Exit Sub

        EventsGrid.SuspendLayout()

        ' ClearGrid unhooks the old rows' handlers and resets CurrentEvent, which saves it, before
        ' any new row is added.
        ClearGrid()

        EventsGrid.Rows.Count = EventsGrid.Rows.Fixed

        Dim allEvents As New List(Of cCaseEvent)
        For Each theCase As cCase In Cases
            For Each theEvent As cCaseEvent In theCase.CaseEvents
                allEvents.Add(theEvent)
            Next
        Next

        Dim R As C1.Win.C1FlexGrid.Row = Nothing
        Try
            ' Rows are grouped by CaseID ascending and ordered newest start first within a case;
            ' for example, case 5's day-2 event precedes its day-1 event. One handler is added per
            ' loaded event, balanced by the removal in ClearGrid.
            For Each theCaseEvent As cCaseEvent In allEvents.OrderBy(Function(x) x.CaseID).ThenByDescending(Function(x) x.CaseStartDateTime).ToList
                AddHandler theCaseEvent.PropertyChanged, AddressOf HandlePropertyChanged
                R = EventsGrid.Rows.Add()
                R.UserData = theCaseEvent
                RefreshRow(R.Index)
            Next
        Catch ex As Exception
            Throw
        End Try

        ' Filtering runs only once every row exists, and it also chooses the current row.
        FilterEventsVisibility()

        EventsGrid.ResumeLayout()
        EventsGrid.Update()
    End Sub

    ''' <summary>
    ''' True when the grid is disposing, disposed or has no Rows; each entry point checks it so a
    ''' late property notification does not touch a dead grid.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return EventsGrid.Disposing OrElse EventsGrid.IsDisposed OrElse EventsGrid.Rows Is Nothing
    End Function

    ''' <summary>
    ''' True for fixed header rows and for indices at or past the end, so -1 also counts as out of
    ''' range.
    ''' </summary>
    Private Function IndexOutOfRange(index As Integer) As Boolean
        Return index < EventsGrid.Rows.Fixed OrElse index >= EventsGrid.Rows.Count
    End Function

    Private Sub RefreshRow(index As Integer)
        If Bugoff() Then Exit Sub
        If IndexOutOfRange(index) Then Exit Sub
        Try
            RefreshRow(EventsGrid.Rows(index))
        Catch ex As Exception
            ' ------------------------------------------
            ' Likely in the event of an index out of range error.
            ' ------------------------------------------
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Cells are filled only when the event has a ParentEvent; otherwise the row keeps its earlier
    ''' values, blank for a newly added row. A CourtResultDate of Date.MinValue means no result date
    ''' and is shown as an empty cell. Invalidate repaints the whole row, and updateGrid forces the
    ''' paint at once.
    ''' </summary>
    Private Sub RefreshRow(row As C1.Win.C1FlexGrid.Row, Optional updateGrid As Boolean = False)
        Dim theEvent As cCaseEvent = Nothing
        Try
            If row IsNot Nothing Then
                theEvent = TryCast(row.UserData, cCaseEvent)
                If theEvent IsNot Nothing Then
                    If theEvent.ParentEvent IsNot Nothing Then
                        row.Item(eCol.CaseEventID) = theEvent.CaseEventID
                        row.Item(eCol.CaseNumber) = theEvent.ParentCase.CaseNumber
                        row.Item(eCol.Judge) = theEvent.EventJudge
                        row.Item(eCol.EventType) = theEvent.EventTypeCode
                        row.Item(eCol.AppearanceReason) = theEvent.AppearanceReason
                        row.Item(eCol.EventDate) = theEvent.CaseStartDateTime
                        row.Item(eCol.EventTime) = theEvent.CaseStartDateTime
                        row.Item(eCol.Room) = theEvent.ParentEvent.CourtRoomCode
                        row.Item(eCol.CourtResult) = theEvent.CourtResult
                        If theEvent.CourtResultDate > Date.MinValue Then
                            row.Item(eCol.CourtResultDate) = theEvent.CourtResultDate
                        Else
                            row.Item(eCol.CourtResultDate) = Nothing
                        End If
                        row.Item(eCol.PrimaryClerk) = theEvent.ParentEvent.PrimaryClerkDisplayName
                        row.Item(eCol.SecondaryClerk) = theEvent.ParentEvent.SecondaryClerkDisplayName
                        row.Item(eCol.Remarks) = theEvent.Remark
                        row.Item(eCol.CancelReason) = theEvent.CancelReason
                        row.Item(eCol.JACS) = theEvent.JACSMotionDescription
                    End If
                End If
            End If
            theEvent = Nothing
            EventsGrid.Invalidate(row.Index, eCol.CaseEventID, row.Index, EventsGrid.Cols.Count - 1)
            If updateGrid Then
                EventsGrid.Update()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Serves property notifications: the row is found by reference and redrawn, and an event that
    ''' has no row is ignored.
    ''' </summary>
    Private Sub RefreshRow(theevent As cCaseEvent)
        If Bugoff() Then Exit Sub
        Try
            If theevent Is Nothing Then Exit Sub
            Dim R As C1.Win.C1FlexGrid.Row = FindRow(theevent)
            If R IsNot Nothing Then
                RefreshRow(R)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan comparing by reference with Is, so another object with equal IDs never matches;
    ''' returns Nothing when absent.
    ''' </summary>
    Private Function FindRow(theevent As cCaseEvent) As C1.Win.C1FlexGrid.Row
        Dim retVal As C1.Win.C1FlexGrid.Row = Nothing
        For Each R As C1.Win.C1FlexGrid.Row In EventsGrid.Rows
            If R.UserData Is theevent Then
                retVal = R
                Exit For
            End If
        Next
        Return retVal
    End Function

    Private Sub ClearCharges()
        ClearGrid()
    End Sub

    ''' <summary>
    ''' The RemoveHandler here balances the AddHandler in LoadGrid, so cleared events stop redrawing
    ''' rows. Setting CurrentEvent to Nothing first saves the current event.
    ''' </summary>
    Private Sub ClearGrid()
        If Bugoff() Then Exit Sub
        CurrentEvent = Nothing
        For Each R As C1.Win.C1FlexGrid.Row In EventsGrid.Rows
            If TypeOf R.UserData Is cCaseEvent Then
                RemoveHandler TryCast(R.UserData, cCaseEvent).PropertyChanged, AddressOf HandlePropertyChanged
            End If
            R.UserData = Nothing
        Next
        EventsGrid.Rows.Count = EventsGrid.Rows.Fixed
        EventsGrid.Row = -1
    End Sub

    ''' <summary>
    ''' Only cCaseEvent senders are handled; the row is located through FindRow.
    ''' </summary>
    Private Sub HandlePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If Bugoff() Then Exit Sub
        If TypeOf sender Is cCaseEvent Then
            RefreshRow(TryCast(sender, cCaseEvent))
        End If
    End Sub

#End Region

#End Region

#End Region

#Region "Case Info"

    ''' <summary>
    ''' Assigning Cases saves the previous cases and rebuilds the grid; nothing happens while
    ''' CasesControl is unset.
    ''' </summary>
    Public Sub HandleCaseSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim stopWatch As New Stopwatch
        stopWatch.Start()

        If CasesControl IsNot Nothing Then
            Cases = CasesControl.SelectedCases
        End If

        stopWatch = Nothing
    End Sub

    ''' <summary>
    ''' Must be assigned by the host before filtering or the add buttons are used, since those read
    ''' it without a Nothing check.
    ''' </summary>
    Property CasesControl As ucCaseInfo

    ''' <summary>
    ''' Compares counts only: with 3 events across the cases but 2 grid rows, the grid is reloaded,
    ''' while equal counts leave it untouched.
    ''' </summary>
    Private Sub EnsureAllCaseEventsInGrid()
        Dim allEventCount As Integer = Cases.SelectMany(Function(x) x.CaseEvents).Count
        Dim gridEventCount As Integer = EventsGrid.Rows.Count - EventsGrid.Rows.Fixed
        If allEventCount <> gridEventCount Then
            LoadGrid()
        End If
    End Sub

    ''' <summary>
    ''' A new range at row -1 clears the current event and then exits through IndexOutOfRange. If
    ''' the range's top row is not selected, the first selected row in grid order is used instead;
    ''' if none is, selectedRow stays 0, a header row, so R is kept. A row without an event leaves
    ''' CurrentEvent unchanged.
    ''' </summary>
    Private Sub EventsGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles EventsGrid.AfterSelChange
        If Bugoff() Then Exit Sub
        If e.NewRange.r1 = -1 Then
            CurrentEvent = Nothing
            ClearControl()
        End If
        If IndexOutOfRange(e.NewRange.r1) Then Exit Sub
        Dim R As C1.Win.C1FlexGrid.Row = EventsGrid.Rows(e.NewRange.r1)
        If Not R.Selected Then
            Dim selectedRow As Integer = 0
            For Each Row As C1.Win.C1FlexGrid.Row In EventsGrid.Rows
                If Row.Selected Then
                    selectedRow = Row.Index
                    Exit For
                End If
            Next
            If Not IndexOutOfRange(selectedRow) Then
                R = EventsGrid.Rows(selectedRow)
            End If
        End If
        Dim theEvent As cCaseEvent = TryCast(R.UserData, cCaseEvent)
        If theEvent IsNot Nothing Then
            CurrentEvent = theEvent
        End If
        theEvent = Nothing
        R = Nothing
    End Sub
#End Region

#Region " Data binding "

    Private Sub ClearBindings()
    End Sub

    Private Sub CreateBindings(ByVal theevent As cCaseEvent)
        ClearBindings()
        If theevent Is Nothing Then Exit Sub
    End Sub

#End Region

    Private Sub ClearControl()
    End Sub

#Region " Ensure working events not read only - if not working then edit screen reverts to abstract "

#Region " Buttons "

    ''' <summary>
    ''' The target case is the current event's parent, or the case selected in CasesControl when no
    ''' event is current.
    ''' </summary>
    Private Sub btnAddEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEvent.Click
        Dim theCase As cCase = Nothing
        If CurrentEvent Is Nothing Then
            theCase = CasesControl.GetSelectedCase
        Else
            theCase = CurrentEvent.ParentCase
        End If
        If Not theCase Is Nothing Then
            RaiseEvent ShowAddCaseEvent(theCase)
            _updateTab()
            ' Runs after the ShowAddCaseEvent handlers return, reloading only if the number of
            ' events changed.
            EnsureAllCaseEventsInGrid()
        End If
        theCase = Nothing
        btnAddEvent.Selected = False
    End Sub

    Private Sub btnDeleteEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteEvent.Click
        If Not CurrentEvent Is Nothing Then
            If MessageBox.Show("Are you sure you wish to delete this event?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The row deleted is the row of the current event. Moving the cursor before RemoveItem
                ' makes the preceding data row current, or else the next one, or else none.
                Dim R As C1.Win.C1FlexGrid.Row = FindRow(CurrentEvent)
                Dim I As Integer = R.Index
                Dim theEvent As cCaseEvent = TryCast(R.UserData, cCaseEvent)
                If theEvent IsNot Nothing Then
                    RemoveHandler theEvent.PropertyChanged, AddressOf HandlePropertyChanged
                    R.UserData = Nothing
                    If I - 1 >= EventsGrid.Rows.Fixed Then
                        EventsGrid.Row = I - 1
                    ElseIf I + 1 < EventsGrid.Rows.Count Then
                        EventsGrid.Row = I + 1
                    Else
                        EventsGrid.Row = -1
                    End If
                    ' The handler was removed and UserData cleared first, so notifications raised
                    ' by Delete no longer reach this control or its rows; the event is deleted
                    ' only after its row is gone.
                    EventsGrid.RemoveItem(I)
                    theEvent.Delete(True)
                    _updateTab()
                End If
            End If
        End If

        btnDeleteEvent.Selected = False
    End Sub

    ''' <summary>
    ''' Same flow as btnAddEvent_Click, but raises ShowAddSpecialCaseEvent.
    ''' </summary>
    Private Sub btnAddSpecialEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSpecialEvent.Click
        Dim theCase As cCase = Nothing
        If CurrentEvent Is Nothing Then
            theCase = CasesControl.GetSelectedCase
        Else
            theCase = CurrentEvent.ParentCase
        End If
        If Not theCase Is Nothing Then
            RaiseEvent ShowAddSpecialCaseEvent(theCase)
            _updateTab()
            EnsureAllCaseEventsInGrid()
        End If
        theCase = Nothing
        btnAddSpecialEvent.Selected = False
    End Sub

#End Region

#End Region

#Region " Show All Events "

#Region " Controls "

    ''' <summary>
    ''' The button's Selected state is the filter; refiltering keeps every row, changes only
    ''' visibility and reselects the first visible row.
    ''' </summary>
    Private Sub btnShowAllEvents_Click(sender As Object, e As EventArgs) Handles btnShowAllEvents.Click
        ShowAllEvents = btnShowAllEvents.Selected
        FilterEventsVisibility()
    End Sub

#End Region

#End Region

End Class
