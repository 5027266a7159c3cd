' Shows a chosen party's personal events on a year calendar and a single-day view, and lets the
' user add or delete events for the selected day. Picking a party or a year, or selecting a day,
' drives the flow: the year calendar's selection sets the allowed times in the add-event pickers
' and reloads that day's appointments, while the year calendar is refilled with one entry per date
' that has events. The day's loaded event collection is kept in a field so that adding an event
' can append to it and save it. The calendar controls stay disabled until both a year and a party
' are set.
Imports System.ComponentModel

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabs
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinSchedule

Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class frmPartiesCalendar


    ''' <summary>
    ''' Null until a party is picked in the search dialog; the loaders check it and do nothing while
    ''' it is null.
    ''' </summary>
    Private _currentParty As cParty = Nothing

    ''' <summary>
    ''' Replaced on each day load; AddEventButton_Click appends to and saves this collection, so a
    ''' day must be loaded before an event is added.
    ''' </summary>
    Private _currentDayEvents As cPersonalEvents = Nothing


    Private Property CurrentParty() As cParty
        Get
            Return Me._currentParty
        End Get
        Set(ByVal value As cParty)
            Me._currentParty = value

            If Not value Is Nothing Then
                Me.SelectedPartyLabel.Text = value.DisplayName
            Else
                Me.SelectedPartyLabel.Text = "No Party Selected"
            End If

            Me.EnableDisableCalendarOptions()
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub LoadYearComboBox(ByVal year As Integer)
        Try
            Dim dt As DataTable = cEvents.GetYearsFromEvents(year)
            Me.cboYear.ValueMember = "Year"
            Me.cboYear.DisplayMember = "Year"
            Me.cboYear.DataSource = dt
            Me.cboYear.SelectedValue = year
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Empties the day view, then, only when a date is given, fetches that party's events for it.
    ''' Events ending before they start are skipped. Each appointment's Tag holds its event so
    ''' DayDeleteButton_Click can get it back.
    ''' </summary>
    Private Sub LoadDayInformation(ByVal selectedDate As Nullable(Of Date))
        If Not Me._currentParty Is Nothing Then
            Try
                Me.uciDay.SelectedDateRanges.Clear()
                Me.uciDay.Appointments.Clear()
                If selectedDate.HasValue Then
                    Me.uciDay.ActivateDay(selectedDate.Value)

                    Dim personalEvents As New cPersonalEvents(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                    Me._currentDayEvents = personalEvents

                    Dim dayAppointment As Appointment = Nothing
                    If personalEvents.GetPersonalEventsForPartyForDate(Me._currentParty.PartyID, selectedDate.Value) > 0 Then
                        For Each evt As cPersonalEvent In personalEvents
                            If evt.EndDateTime >= evt.StartDateTime Then
                                dayAppointment = New Appointment(evt.StartDateTime, evt.EndDateTime)
                                dayAppointment.Subject = evt.Title & " - " & evt.Description
                                dayAppointment.Tag = evt
                                uciDay.Appointments.Add(dayAppointment)
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception
                CourtGlobal.ShowError(ex, "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Uses the start of the first selected range on the year calendar. For example, selecting 5
    ''' March limits both pickers to 5 March 00:00 through 6 March 00:00 and sets both to the
    ''' selected start. With no selection, null is passed and the day view is just cleared.
    ''' </summary>
    Private Sub LoadCurrentDayInformation()
        Dim selectedDay As Nullable(Of Date) = Nothing
        If Me.uciYear.SelectedDateRanges.Count > 0 Then
            selectedDay = Me.uciYear.SelectedDateRanges(0).StartDate
            Me.dtpEndTime.MinDate = selectedDay.Value.Date
            Me.dtpStartTime.MinDate = selectedDay.Value.Date

            Me.dtpStartTime.MaxDate = selectedDay.Value.Date.AddDays(1)
            Me.dtpEndTime.MaxDate = selectedDay.Value.Date.AddDays(1)
            Me.dtpStartTime.Value = selectedDay.Value
            Me.dtpEndTime.Value = selectedDay.Value
        End If
        Me.LoadDayInformation(selectedDay)

    End Sub

    ''' <summary>
    ''' Adds one appointment per date that has events, so the year calendar carries an entry on each
    ''' of those days.
    ''' </summary>
    Private Sub LoadDaysWithEvents()
        If Not Me._currentParty Is Nothing Then
            Me.uciYear.Appointments.Clear()
            Dim datesWithEvents As List(Of Date) = cPersonalEvents.GetDatesWithPersonalEvents(Me._currentParty.PartyID)
            For Each eventDate As Date In datesWithEvents
                Me.uciYear.Appointments.Add(eventDate, "NONE")
            Next
        End If
    End Sub
    ''' <summary>
    ''' The three groups are usable only when a year is selected and a party is set.
    ''' </summary>
    Private Sub EnableDisableCalendarOptions()
        Dim isEnabled As Boolean = (Me.cboYear.SelectedValue IsNot Nothing AndAlso Not Me.CurrentParty Is Nothing)
        Me.DayEventsGroupBox.Enabled = isEnabled
        Me.AddEventGroupBox.Enabled = isEnabled
        Me.CalendarGroup.Enabled = isEnabled
    End Sub

    ''' <summary>
    ''' Bounds are widened to the picker limits before the values are reset, so the new value always
    ''' lies inside the allowed range.
    ''' </summary>
    Private Sub ClearAddEventInformation()
        Me.TitleTextBox.Clear()
        Me.DescriptionTextBox.Clear()

        Me.dtpStartTime.MinDate = DateTimePicker.MinimumDateTime
        Me.dtpEndTime.MaxDate = DateTimePicker.MaximumDateTime
        Me.dtpStartTime.MaxDate = DateTimePicker.MaximumDateTime
        Me.dtpEndTime.MinDate = DateTimePicker.MinimumDateTime
        Me.dtpStartTime.Value = DateTimePicker.MinimumDateTime
        Me.dtpEndTime.Value = DateTimePicker.MinimumDateTime
    End Sub
#Region " Windows Form Events "

    ''' <summary>
    ''' Assumes the MDI parent is frmMain. The tab image is set only when the tab has none yet.
    ''' </summary>
    Private Sub frmPartiesCalendarCalendar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Set Tab Image for display
        Dim frmMDI As frmMain = DirectCast(Me.MdiParent, frmMain)

        Dim thisTab As MdiTab = frmMDI.utMDI.TabFromForm(Me)
        If thisTab.Settings.TabAppearance.Image Is Nothing Then
            thisTab.Settings.TabAppearance.Image = My.Resources.Calendar_24
        End If
    End Sub

    ''' <summary>
    ''' Clearing first removes the old day's bounds, so the new day's limits can be applied whatever
    ''' the previous day was.
    ''' </summary>
    Private Sub uciYear_AfterSelectedDateRangeChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles uciYear.AfterSelectedDateRangeChange
        Me.ClearAddEventInformation()
        Me.LoadCurrentDayInformation()
    End Sub

#End Region

    Private Sub PartySearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartySearchButton.Click
        Using frm As New frmSearchParty()
            ' The party is set before the loads, because both loaders read the field and skip
            ' their work while it is null.
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.CurrentParty = frm.Party
                Me.LoadCurrentDayInformation()
                Me.LoadDaysWithEvents()
            End If
        End Using
    End Sub

    Private Sub AddEventButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddEventButton.Click

        ' The creation time comes from the database clock, and the creator is the current user's
        ' PartyID.
        Dim evt As New cPersonalEvent(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
        evt.Title = Me.TitleTextBox.Text.Trim
        evt.Description = Me.DescriptionTextBox.Text.Trim
        evt.StartDateTime = Me.dtpStartTime.Value
        evt.EndDateTime = Me.dtpEndTime.Value
        evt.PartyID = Me._currentParty.PartyID
        evt.CreateByUserID = CourtGlobal.CurrentUser.PartyID
        evt.CreateDate = CourtGlobal.Database.GetCurrentDateTime()

        ' Saves through the collection from the last day load, then reloads the day and the year
        ' marks so the new event shows.
        Me._currentDayEvents.Add(evt)
        Me._currentDayEvents.Save()
        Me.ClearAddEventInformation()
        Me.LoadCurrentDayInformation()
        Me.LoadDaysWithEvents()
    End Sub

    ''' <summary>
    ''' Today is taken from the database clock. The day load shows nothing at this point, because no
    ''' party is set yet.
    ''' </summary>
    Private Sub frmPartiesCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim currentDate As Date = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.Date
        Me.LoadYearComboBox(currentDate.Year)
        Me.uciYear.SelectedDateRanges.Add(currentDate.Date)
        Me.LoadDayInformation(currentDate)
        Me.LoadDaysWithEvents()
    End Sub

    Private Sub DayDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayDeleteButton.Click
        ' Acts only on the first selected appointment, and only when its Tag is an event set by
        ' LoadDayInformation.
        If Me.uciDay.SelectedAppointments.Count > 0 AndAlso TypeOf Me.uciDay.SelectedAppointments(0).Tag Is cPersonalEvent Then
            Dim personalEvent As cPersonalEvent = DirectCast(Me.uciDay.SelectedAppointments(0).Tag, cPersonalEvent)
            If Not personalEvent Is Nothing Then
                personalEvent.Delete(True)
                Me.LoadCurrentDayInformation()
                Me.LoadDaysWithEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For 2024, MaxDate is first set to 30 April 2025 and MinDate to 1 January 2024. The active
    ''' day moves to 30 April 2025 and then to 1 January 2024, and MaxDate finally shrinks to 31
    ''' December 2024. MaxDate is raised before MinDate is set, so the new range never has its
    ''' minimum above its maximum when moving to a later year. Any exception, such as a
    ''' SelectedValue that is not an Integer, is ignored.
    ''' </summary>
    Private Sub cboYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYear.SelectedIndexChanged

        Try
            Dim year As Integer = DirectCast(Me.cboYear.SelectedValue, Integer)
            Me.uciYear.MaxDate = CDateFromObj("4/30/" & (year + 1).ToString)
            Me.uciYear.MinDate = CDateFromObj("1/1/" & year.ToString)

            Dim activeDay As Infragistics.Win.UltraWinSchedule.Day = Me.uciYear.GetDay(CDateFromObj("4/30/" & (year + 1).ToString), True)
            Me.uciYear.ActiveDay = activeDay

            activeDay = Me.uciYear.GetDay(Me.uciYear.MinDate, True)
            Me.uciYear.ActiveDay = activeDay

            Me.uciYear.MaxDate = CDateFromObj("12/31/" & year.ToString)
            Me.EnableDisableCalendarOptions()

        Catch
            ' Do Nothing 
        End Try

    End Sub


    ''' <summary>
    ''' Deleting, moving and resizing by mouse are cancelled, so events change only through the
    ''' buttons.
    ''' </summary>
    Private Sub DayEventView_BeforeAppointmentsDeleted(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinSchedule.BeforeAppointmentsDeletedEventArgs) Handles DayEventView.BeforeAppointmentsDeleted
        e.Cancel = True
    End Sub

    Private Sub DayEventView_BeforeAppointmentsMoved(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinSchedule.CancelableAppointmentsEventArgs) Handles DayEventView.BeforeAppointmentsMoved
        e.Cancel = True
    End Sub

    Private Sub DayEventView_BeforeAppointmentResized(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinSchedule.BeforeAppointmentResizedEventArgs) Handles DayEventView.BeforeAppointmentResized
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Keeps the end time from going before the start while a year and a party are set.
    ''' </summary>
    Private Sub dtpStartTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartTime.ValueChanged
        If Me.cboYear.SelectedValue IsNot Nothing AndAlso Me.CurrentParty IsNot Nothing Then
            Me.dtpEndTime.MinDate = Me.dtpStartTime.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the start time from going past the end, matching the bound set in
    ''' dtpStartTime_ValueChanged.
    ''' </summary>
    Private Sub dtpEndTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndTime.ValueChanged
        If Me.cboYear.SelectedValue IsNot Nothing AndAlso Me.CurrentParty IsNot Nothing Then
            Me.dtpStartTime.MaxDate = Me.dtpEndTime.Value
        End If
    End Sub

End Class
