' A touch-friendly month calendar control. It creates 31 day buttons once, then places them in a
' weekday-by-week grid for whichever month SelectedDate holds. SelectedDate sets the month and
' year shown and resets the highlighted day. Value holds the day the user last tapped.
' SelectedDateChanged is raised only by a day-button tap, not by month, year or arrow navigation.
' The month and year buttons open a lookup popup and rebuild SelectedDate, keeping the day within
' the new month's length.
Imports System.Globalization

Public Class Calendar

#Region "Events"
    Public Event SelectedDateChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Properties"
    ''' <summary>
    ''' _selectedDate decides which month is shown, while _value is the highlighted day. The setter
    ''' updates both, but a day tap changes only _value.
    ''' </summary>
    Private _selectedDate As Date
    Private _value As Date

    Public Property SelectedDate() As Date
        Get
            Return _selectedDate
        End Get
        Set(ByVal dateValue As Date)
            ' Assigning an equal date skips SetupDisplay entirely, so the grid is only rebuilt
            ' when the date actually differs.
            If _selectedDate <> dateValue Then
                _selectedDate = dateValue
                _value = dateValue
                SetupDisplay()
            End If
        End Set
    End Property

    Public ReadOnly Property Value() As Date
        Get
            Return _value
        End Get
    End Property
#End Region

#Region "Methods"
    Public Sub New(ByVal dateValue As Date)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim bc As Business.cLookup

        ' Add any initialization after the InitializeComponent() call.
        For i As Integer = 1 To 31
            ' Each button wraps a "Days" lookup whose code and description are the day number.
            bc = New Business.cLookup(Nothing, Nothing)
            bc.Code = i.ToString
            bc.Description = i.ToString
            bc.LookupGroup = "Days"
            Dim lb As New Touch.LookupButton(bc)
            AddHandler lb.Click, AddressOf DateButton_Click
            With lb
                ' Zero-padded names such as btn_07 are the key that SetupDisplay and
                ' DateButton_Click use to find each button with Controls.Find.
                .Name = String.Format("btn_{0}", i.ToString.PadLeft(2, Convert.ToChar("0")))
                .Size = New Size(49, 49)
            End With
            tblCal.Controls.Add(lb)
        Next

        ' _value is set before SelectedDate, so SetupDisplay already highlights the starting day
        ' on the first layout.
        _value = dateValue
        Me.SelectedDate = _value
    End Sub

    Public Sub New()
        ' With no date given, the calendar opens on the database's current date and time.
        Me.New(CourtControlsGlobals.Globals.Database.GetCurrentDateTime)
    End Sub

    Private Sub SetupDisplay()
        ' Layout is suspended while all 31 buttons are moved, so the grid only recalculates once
        ' at ResumeLayout.
        tblCal.SuspendLayout()

        btnMonth.Text = DateTimeFormatInfo.CurrentInfo.GetMonthName(Me.SelectedDate.Month)
        btnMonth.Tag = Me.SelectedDate.Month
        btnYear.Text = Me.SelectedDate.Year.ToString
        btnYear.Tag = Me.SelectedDate.Year
        Dim daysInMonth As Integer = Date.DaysInMonth(Me.SelectedDate.Year, Me.SelectedDate.Month)

        Dim firstOfMonth As Date = New Date(Me.SelectedDate.Year, Me.SelectedDate.Month, 1)
        ' DayOfWeek gives 0 for Sunday through 6 for Saturday and is used directly as the column.
        ' For example, if the 1st falls on a Wednesday, day 1 goes to column 3 of row 1 and day 5
        ' wraps to column 0 of row 2.
        Dim day As Integer = CInt(firstOfMonth.DayOfWeek)
        Dim row As Integer = 1
        Dim lb As Touch.LookupButton
        Dim cntlContainer As Control
        Dim pos As TableLayoutPanelCellPosition
        For i As Integer = 1 To 31
            cntlContainer = Me.tblCal.Controls.Find("btn_" + i.ToString.PadLeft(2, Convert.ToChar("0")), True)(0)
            lb = CType(cntlContainer, Touch.LookupButton)
            pos = New TableLayoutPanelCellPosition(day, row)
            ' Days past the month's end are hidden but still given a cell, and their Tag is not
            ' refreshed.
            If i <= daysInMonth Then
                lb.Tag = New Date(Me.SelectedDate.Year, Me.SelectedDate.Month, i)
                lb.Visible = True
            Else
                lb.Visible = False
            End If
            tblCal.SetCellPosition(lb, pos)

            If day + 1 > 6 Then
                day = 0
                row = row + 1
            Else
                day = day + 1
            End If

            ' Dates are compared as short date strings, so any time-of-day part in Value (such as
            ' from the database clock) does not stop the match.
            If Convert.ToDateTime(lb.Tag).ToShortDateString = Me.Value.ToShortDateString Then
                lb.Selected = True
            Else
                lb.Selected = False
            End If

        Next

        tblCal.ResumeLayout()
    End Sub

    Private Sub btnMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth.Click
        Using pop As New frmPopLookups("Choose Month", "Months", False)
            Using lookup As New Business.cLookup(Nothing, Nothing)
                lookup.ID = Me.SelectedDate.Month
                lookup.Code = Me.SelectedDate.Month.ToString
                lookup.Description = btnMonth.Text
                lookup.LookupGroup = "Months"

                'Setup the already selected values
                pop.SelectedItems.Add(lookup)
                pop.UpdateSelectedButtons()

                If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If pop.SelectedItems.Count > 0 Then
                        Me.btnMonth.Text = pop.SelectedItems.Item(0).Description
                        Me.btnMonth.Tag = Convert.ToInt32(CType(pop.SelectedItems.Item(0), Business.cLookup).Code)
                        ' The day is clamped to the new month's length. For example, with _value
                        ' on 31 January and February 2023 chosen, Math.Min(31, 28) gives 28
                        ' February.
                        Me.SelectedDate = New Date(CInt(Me.btnYear.Text), CInt(Me.btnMonth.Tag), Math.Min(Me._value.Day, Date.DaysInMonth(CInt(Me.btnYear.Text), CInt(Me.btnMonth.Tag))))
                    End If
                End If
            End Using
        End Using
    End Sub

    Private Sub btnYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYear.Click
        Using pop As New frmPopLookups("Choose Year", "Years", False)
            Using lookup As New Business.cLookup(Nothing, Nothing)
                lookup.ID = Me.SelectedDate.Year
                lookup.Code = Me.SelectedDate.Year.ToString
                lookup.Description = btnYear.Text
                lookup.LookupGroup = "Years"

                'Setup the already selected values
                pop.SelectedItems.Add(lookup)
                pop.UpdateSelectedButtons()

                If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If pop.SelectedItems.Count > 0 Then
                        Me.btnYear.Text = pop.SelectedItems.Item(0).Description
                        Me.btnYear.Tag = Convert.ToInt32(CType(pop.SelectedItems.Item(0), Business.cLookup).Code)
                        ' The same clamping applies when the year changes, so 29 February becomes
                        ' 28 February in a non-leap year.
                        Me.SelectedDate = New Date(CInt(Me.btnYear.Text), CInt(Me.btnMonth.Tag), Math.Min(Me._value.Day, Date.DaysInMonth(CInt(Me.btnYear.Tag), CInt(Me.btnMonth.Tag))))
                    End If
                End If
            End Using
        End Using
    End Sub

    Private Sub picNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picNext.Click
        ' AddMonths clamps the day itself, so 31 January plus one month becomes the last day of
        ' February.
        Me.SelectedDate = Me.SelectedDate.AddMonths(1)
    End Sub

    Private Sub picPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrevious.Click
        Me.SelectedDate = Me.SelectedDate.AddMonths(-1)
    End Sub

    Private Sub DateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim container As Touch.LookupButton = CType(sender, Touch.LookupButton)
        container.Selected = True
        ' Only _value changes here. SelectedDate and the displayed month stay as they are, and
        ' SetupDisplay does not run, so the other highlights are cleared by the loop below.
        _value = Convert.ToDateTime(container.Tag)

        RaiseEvent SelectedDateChanged(Me, EventArgs.Empty)

        ' Every other day button is deselected so that only the tapped day stays highlighted.
        For i As Integer = 1 To 31
            Dim cntlContainer As Control = Me.tblCal.Controls.Find("btn_" + i.ToString.PadLeft(2, Convert.ToChar("0")), True)(0)
            If Not cntlContainer Is sender Then
                CType(cntlContainer, Touch.LookupButton).Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The getter reads only the Monday label, while the setter colours all seven day labels and
    ''' the grid background alike.
    ''' </summary>
    Public Property DayBackcolor() As Color
        Get
            Return lblMonday.BackColor
        End Get
        Set(ByVal value As Color)
            If Not lblMonday Is Nothing Then lblMonday.BackColor = value
            If Not lblTuesday Is Nothing Then lblTuesday.BackColor = value
            If Not lblWednesday Is Nothing Then lblWednesday.BackColor = value
            If Not lblThursday Is Nothing Then lblThursday.BackColor = value
            If Not lblFriday Is Nothing Then lblFriday.BackColor = value
            If Not lblSaturday Is Nothing Then lblSaturday.BackColor = value
            If Not lblSunday Is Nothing Then lblSunday.BackColor = value
            If Not tblCal Is Nothing Then tblCal.BackColor = value
        End Set
    End Property
#End Region

End Class
