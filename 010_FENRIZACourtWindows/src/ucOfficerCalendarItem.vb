' Lets a user set one officer's availability window (a date plus start and end times in 12-hour
' form) and saves it as a party availability record for that date, or for every date of a chosen
' recurrence. Assigning PartyAvailability fills the controls, and Load resolves the officer from
' that record when none was given. On save, ValidateControl checks the inputs. The start and end
' strings are then joined to each target date, and the record is saved; a -1 result from Save is
' reported as a conflict. CloseMe is raised only when every save succeeded, so the host decides
' when to close the control.
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports CourtGlobal
Imports CourtConstants
Imports FENRIZA.SharedRemoting

Public Class ucOfficerCalendarItem
    ''' <summary>
    ''' Defaults to the database's current date at construction, so a new entry starts on "today"
    ''' even before Load runs.
    ''' </summary>
    Private _baseDate As DateTime = Database.GetCurrentDateTime().Date
    Public Property BaseDate() As DateTime
        Get
            Return _baseDate
        End Get
        Set(ByVal Value As DateTime)
            _baseDate = Value
            ' Nothing for a DateTime is DateTime.MinValue, so the text box is blanked only when
            ' the date is MinValue.
            If _baseDate > Nothing Then
                txtBaseDate.Text = _baseDate.ToShortDateString()
            Else
                txtBaseDate.Text = String.Empty
            End If

        End Set
    End Property
    Private ReadOnly Property StartTime() As String
        Get
            ' Builds the time from the raw control values without zero padding, for example 9, 5
            ' and "PM" give "9:5 PM". Callers parse this string against a date.
            Return String.Format("{0}:{1} {2}", nudStartHours.Value, nudStartMinutes.Value, btnStartAMPM.Text)
        End Get
    End Property

    Private ReadOnly Property EndTime() As String
        Get
            Return String.Format("{0}:{1} {2}", nudEndHours.Value, nudEndMinutes.Value, btnEndAMPM.Text)

        End Get
    End Property

    ''' <summary>
    ''' Holds the record being edited, or Nothing for a new entry. Assigning it immediately
    ''' repopulates the controls from it.
    ''' </summary>
    Private _dateRange As FENRIZAPartyAvailability = Nothing
    Public Property PartyAvailability() As FENRIZAPartyAvailability
        Get
            Return _dateRange
        End Get
        Set(ByVal value As FENRIZAPartyAvailability)
            _dateRange = value
            PopulateControls()
        End Set
    End Property


    Private _officer As cParty = Nothing

    Public Property Officer() As cParty
        Get
            Return _officer

        End Get
        Set(ByVal value As cParty)
            _officer = value
            If _officer IsNot Nothing Then
                ugbIssue.Text = String.Format("{0} - {1}", _officer.BadgeNumber, _officer.DisplayName)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Filled only by the recurrence dialog. When set, btnSave_Click saves one record per
    ''' recurrence date instead of one for BaseDate.
    ''' </summary>
    Private _Recurrence As cRecurrence = Nothing
    Public Property Recurrence() As cRecurrence
        Get
            Return _Recurrence
        End Get
        Set(ByVal value As cRecurrence)
            _Recurrence = value
        End Set
    End Property


    Private Sub PopulateControls()
        If PartyAvailability IsNot Nothing Then
            BaseDate = PartyAvailability.StartDateTime.Date
            ' Converts 24-hour to 12-hour: 14:30 gives 2 with "PM", 12:00 stays 12. Midnight gives
            ' 0, which the hours ValueChanged handler then turns into 12.
            nudStartHours.Value = If(PartyAvailability.StartDateTime.Hour > 12, PartyAvailability.StartDateTime.Hour - 12, PartyAvailability.StartDateTime.Hour)
            nudStartMinutes.Value = PartyAvailability.StartDateTime.Minute
            btnStartAMPM.Text = PartyAvailability.StartDateTime.ToString("tt").ToUpper

            nudEndHours.Value = If(PartyAvailability.EndDateTime.Hour > 12, PartyAvailability.EndDateTime.Hour - 12, PartyAvailability.EndDateTime.Hour)
            nudEndMinutes.Value = PartyAvailability.EndDateTime.Minute
            btnEndAMPM.Text = PartyAvailability.EndDateTime.ToString("tt").ToUpper
        Else
            ' For a new entry the default window is 8:00 to 12:00. The AM/PM buttons are not
            ' touched here, so they keep their current text.
            Dim Now As DateTime = CourtGlobal.Globals.Database.GetCurrentDateTime()
            BaseDate = Now.Date
            nudStartHours.Value = 8
            nudStartMinutes.Value = 0
            nudEndHours.Value = 12
            nudEndMinutes.Value = 0

        End If
    End Sub
    Private Sub HandleDateChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBaseDate.Click
        ' Only a click raised by a GlassButton opens the calendar.
        If TypeOf (sender) Is CourtControls.Touch.GlassButton Then
            Dim tmpDate As DateTime = Me.BaseDate
            ' An unset date falls back to the local clock so the calendar opens on a real day.
            If tmpDate = DateTime.MinValue Then tmpDate = Date.Now()
            Using dlgCal As New Court.InCourt.frmShowCalendar(tmpDate, "Date")
                dlgCal.StartPosition = FormStartPosition.CenterScreen
                If dlgCal.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Me.BaseDate = dlgCal.SelectedDate
                End If
            End Using

        End If
    End Sub
    Private Sub txtBaseDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBaseDate.Validating
        Dim tmpDate As DateTime = Nothing
        Dim tmpDateString As String = txtBaseDate.Text
        ' Unparseable text is cleared and BaseDate keeps its previous value. Parseable text is
        ' normalised to the short date format and stored.
        If Not Date.TryParse(tmpDateString, tmpDate) Then
            txtBaseDate.Text = String.Empty
        Else
            txtBaseDate.Text = tmpDate.ToShortDateString
            BaseDate = tmpDate
        End If


    End Sub
    Private Function ValidateControl() As String
        Dim startDateTime As DateTime = Nothing
        Dim endDateTime As DateTime = Nothing

        Dim sb As New Text.StringBuilder()
        Dim MinimumHours As Integer = 1
        Dim CheckHoursFlag As Boolean = True

        Dim nextDate As DateTime
        ' Checks the text box, not BaseDate, so a date typed but never validated still counts
        ' here.
        If Not DateTime.TryParse(txtBaseDate.Text, nextDate) Then sb.AppendLine("Date is invalid.")
        ' Both times are parsed against today's date only to compare them. For example, a start of
        ' 9:00 PM and an end of 8:00 AM give start > end, which adds the ordering message. Equal
        ' times pass.
        If Not Date.TryParse(String.Format("{0} {1}", DateTime.Now.ToShortDateString, Me.StartTime), startDateTime) Then
            sb.AppendLine("Start time is invalid")
        End If
        If Not Date.TryParse(String.Format("{0} {1}", DateTime.Now.ToShortDateString, Me.EndTime), endDateTime) Then
            sb.AppendLine("End time is not valid.")
        End If

        ' MinimumHours is an Integer used as a Boolean, so any non-zero value enables the ordering
        ' check. An empty string means the inputs are valid.
        If MinimumHours Then
            If CheckHoursFlag AndAlso startDateTime > endDateTime Then
                sb.AppendLine("The end time is before the start time.")
            End If
        End If
        Return sb.ToString
    End Function
    Private Sub btnRecurrence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecurrence.Click

        ' SaveRecurrence = False keeps the dialog from persisting the pattern itself. The
        ' recurrence starts from the current BaseDate.
        Using dlgRecur As New frmRecurrence(Me.Officer)

            dlgRecur.Recurrence = Recurrence
            dlgRecur.SaveRecurrence = False
            dlgRecur.RecurrenceControl.StartDate = BaseDate
            If dlgRecur.ShowDialog = DialogResult.OK Then
                ' On OK the recurrence is read back from the Officer object, not from the dialog.
                Recurrence = Officer.Recurrence

            End If
        End Using

    End Sub
    Private Sub ucOfficerCalendarItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _officer = Nothing


        _dateRange = Nothing

        ' The control disposes the recurrence it holds, so a cRecurrence handed to it must not be
        ' used elsewhere afterwards.
        If Recurrence IsNot Nothing Then Recurrence.Dispose()
        Recurrence = Nothing
    End Sub

    Private Sub ucOfficerCalendarItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Officer Is Nothing Then

            ' Without an availability record there is no officer to resolve, so the control is
            ' disabled. A record whose PartyID is missing, or not found among the global officer
            ' list, also disables it.
            If Me.PartyAvailability Is Nothing Then
                Me.Enabled = False
            Else
                If Me.PartyAvailability.PartyID > 0 Then
                    Officer = CourtGlobal.Globals.PartyOfficers.Where(Function(x) x.PartyID = Me.PartyAvailability.PartyID).FirstOrDefault()
                    If Officer Is Nothing Then Me.Enabled = False
                Else
                    Me.Enabled = False
                End If
            End If

        End If
        ' Runs even when disabled, so the controls always show either the record's values or the
        ' 8:00 to 12:00 defaults.
        Me.PopulateControls()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim errorMessage As String = Me.ValidateControl()

        If errorMessage.Length > 0 Then
            MessageBox.Show(errorMessage, "Problem with date range", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim sbMessage As New Text.StringBuilder()
            ' Local copy shadowing the property. The recurrence loop overwrites it with each date
            ' without changing the control's BaseDate.
            Dim BaseDate As DateTime = Me.BaseDate
            Dim startDateTime As DateTime = Nothing
            Dim endDateTime As DateTime = Nothing
            If Me.Recurrence IsNot Nothing Then

                ' Each recurrence date gets its own new record using the same start and end times.
                ' A date whose time strings fail to parse is skipped silently.
                For Each iKey As Integer In Recurrence.AllDates.Keys
                    BaseDate = Recurrence.AllDates.Item(iKey)
                    If DateTime.TryParse(String.Format("{0} {1}", BaseDate.ToShortDateString, Me.StartTime), startDateTime) Then
                        If DateTime.TryParse(String.Format("{0} {1}", BaseDate.ToShortDateString, Me.EndTime), endDateTime) Then

                            If Me.Officer IsNot Nothing Then
                                Dim tmpPartyAvailability As New FENRIZAPartyAvailability(startDateTime, endDateTime, 0, Me.Officer.ID)
                                ' A return of -1 is treated as a conflict with an existing record
                                ' and collected for the summary message. Other return values are
                                ' not reported.
                                Select Case tmpPartyAvailability.Save(Database.GetConnectionStringFull, CurrentUser.PartyID)
                                    Case -1
                                        sbMessage.AppendFormat("The record for {0} at {1} conflicts with an existing record and was not added.{2}", startDateTime.ToShortDateString(), startDateTime.ToShortTimeString(), vbNewLine)

                                End Select
                            End If


                        End If
                    End If
                Next
            Else
                If DateTime.TryParse(String.Format("{0} {1}", BaseDate.ToShortDateString, Me.StartTime), startDateTime) Then
                    If DateTime.TryParse(String.Format("{0} {1}", BaseDate.ToShortDateString, Me.EndTime), endDateTime) Then
                        ' With an existing record, its times and party are overwritten and it is
                        ' saved in place. Otherwise a new record is created for the officer.
                        If PartyAvailability IsNot Nothing Then
                            PartyAvailability.StartDateTime = startDateTime
                            PartyAvailability.EndDateTime = endDateTime
                            ' The existing record takes Officer.PartyID, while new records are
                            ' built with Officer.ID.
                            PartyAvailability.PartyID = Officer.PartyID
                            Select Case PartyAvailability.Save(Database.GetConnectionStringFull, CurrentUser.PartyID)
                                Case -1
                                    sbMessage.AppendFormat("The record for {0} at {1} conflicts with an existing record and was not added.{2}", startDateTime.ToShortDateString(), startDateTime.ToShortTimeString(), vbNewLine)

                            End Select
                        ElseIf Me.Officer IsNot Nothing Then
                            Dim tmpPartyAvailability As New FENRIZAPartyAvailability(startDateTime, endDateTime, 0, Me.Officer.ID)
                            Select Case tmpPartyAvailability.Save(Database.GetConnectionStringFull, CurrentUser.PartyID)
                                Case -1
                                    sbMessage.AppendFormat("The record for {0} at {1} conflicts with an existing record and was not added.{2}", startDateTime.ToShortDateString(), startDateTime.ToShortTimeString(), vbNewLine)
                            End Select
                        End If

                    End If
                End If

            End If
            ' Called after every save attempt, whether or not any record conflicted.
            Officer.ResetDateRangeNodes()


            If sbMessage.Length > 0 Then
                MessageBox.Show(sbMessage.ToString, "RecordConflicts", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Conflicts keep the control open so the user can adjust the times. Only a
                ' conflict-free save asks the host to close it.
                RaiseEvent CloseMe(Me, EventArgs.Empty)
            End If
        End If

    End Sub
    Public Event CloseMe(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub nudStartHours_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStartHours.ValueChanged, nudEndHours.ValueChanged
        Dim numControl As NumericUpDown = TryCast(sender, NumericUpDown)
        If numControl IsNot Nothing Then
            ' Wraps the hour dial: stepping up from 12 gives 1, and stepping down from 1 (or
            ' loading 0) gives 12.
            If numControl.Value > 12 Then numControl.Value = 1
            If numControl.Value < 1 Then numControl.Value = 12

        End If


    End Sub

    Private Sub nudStartMinutes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStartMinutes.ValueChanged, nudEndMinutes.ValueChanged
        Dim numControl As NumericUpDown = TryCast(sender, NumericUpDown)

        If numControl IsNot Nothing Then
            If numControl.Value > 59 Then numControl.Value = 0
            ' Wraps minutes: above 59 goes to 0, while below 0 jumps to 55, not 59.
            If numControl.Value < 0 Then numControl.Value = 55

        End If
    End Sub

    Private Sub btnStartAMPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartAMPM.Click, btnEndAMPM.Click
        Dim gButton As CourtControls.Touch.GlassButton = TryCast(sender, CourtControls.Touch.GlassButton)

        If gButton IsNot Nothing Then
            ' Any text other than "AM" switches to "AM", so a blank button becomes "AM" on the
            ' first click.
            If gButton.Text = "AM" Then
                gButton.Text = "PM"
            Else
                gButton.Text = "AM"

            End If
        End If
    End Sub
End Class
