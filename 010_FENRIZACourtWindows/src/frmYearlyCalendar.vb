''' <summary>
''' The judges' calendar: a year at a glance for the chosen judge, the days with the judge's
''' court events and the holidays shown in bold; the chosen day's events are listed beside it.
''' </summary>
Public Class frmYearlyCalendar

    ''' <summary>
    ''' Holds the year's event rows read by LoadYear, which ShowDay filters for one day at a time;
    ''' while it is Nothing, ShowDay lists only holidays.
    ''' </summary>
    Private _events As DataTable
    ''' <summary>
    ''' Stays True during construction so that setting nudYear.Value does not trigger a query before
    ''' the judge combo is ready.
    ''' </summary>
    Private _loading As Boolean = True

    Public Sub New()
        InitializeComponent()
        cboJudge.DisplayMember = "DisplayName"
        For Each lJudge As cPartyJudge In Globals.PartyJudges_Active.OrderBy(Function(j) j.DisplayName)
            cboJudge.Items.Add(lJudge)
        Next
        nudYear.Value = Date.Today.Year
        _loading = False
        ' Setting SelectedIndex from -1 to 0 raises SelectedIndexChanged, which loads the year
        ' through Criteria_Changed; with no judges, LoadYear is called directly with judge ID 0.
        If cboJudge.Items.Count > 0 Then cboJudge.SelectedIndex = 0 Else LoadYear()
    End Sub

    Private ReadOnly Property SelectedJudgeID As Integer
        Get
            Dim lJudge As cPartyJudge = TryCast(cboJudge.SelectedItem, cPartyJudge)
            Return If(lJudge Is Nothing, 0, lJudge.PartyID)
        End Get
    End Property

    ''' <summary>Reads the judge's events of the year and bolds their days and the holidays.</summary>
    Private Sub LoadYear()
        If _loading Then Exit Sub
        Dim lYear As Integer = CInt(nudYear.Value)
        Dim lCmd = Database.GetCommand("SELECT StartDateTime, EventTypeDescription, CourtRoomCode FROM tblEvent WHERE JudgeID = @JudgeID AND StartDateTime >= @From AND StartDateTime < @To ORDER BY StartDateTime")
        lCmd.Parameters.Add(Database.Param("@JudgeID", SelectedJudgeID))
        lCmd.Parameters.Add(Database.Param("@From", New Date(lYear, 1, 1)))
        ' The upper bound is exclusive, so for 2024 the range runs from 2024-01-01 00:00 up to,
        ' but not including, 2025-01-01, which still covers evening events on 31 December.
        lCmd.Parameters.Add(Database.Param("@To", New Date(lYear + 1, 1, 1)))
        _events = Database.GetDataSet(lCmd).Tables(0)
        Dim lBold As New List(Of Date)
        For Each lRow As DataRow In _events.Rows
            ' Dropping the time part bolds the day whatever hour the event starts.
            lBold.Add(CDate(lRow("StartDateTime")).Date)
        Next
        lBold.AddRange(Globals.Holidays.Where(Function(h) h.HolidayDate.Year = lYear).Select(Function(h) h.HolidayDate.Date))
        calYear.SuspendLayout()
        calYear.SetDate(New Date(lYear, 1, 1))
        ' Distinct removes days that have several events or that are both event days and holidays.
        calYear.BoldedDates = lBold.Distinct.ToArray
        calYear.ResumeLayout()
        ' SetDate moved the selection to 1 January, so that day's list is shown.
        ShowDay(calYear.SelectionStart)
    End Sub

    Private Sub ShowDay(ByVal pDate As Date)
        lstDay.Items.Clear()
        lblDay.Text = pDate.ToLongDateString
        For Each lHoliday As cHoliday In Globals.Holidays.Where(Function(h) h.HolidayDate.Date = pDate.Date)
            lstDay.Items.Add("Holiday: " & lHoliday.Description)
        Next
        If _events Is Nothing Then Exit Sub
        For Each lRow As DataRow In _events.Rows
            Dim lStart As Date = CDate(lRow("StartDateTime"))
            If lStart.Date = pDate.Date Then
                ' Trim removes the trailing spaces left when the court room code is empty.
                lstDay.Items.Add(String.Format("{0:t}  {1}  {2}", lStart, lRow("EventTypeDescription"), lRow("CourtRoomCode")).Trim)
            End If
        Next
    End Sub

    Private Sub Criteria_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cboJudge.SelectedIndexChanged, nudYear.ValueChanged
        Try
            LoadYear()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub calYear_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles calYear.DateSelected, calYear.DateChanged
        ShowDay(e.Start)
    End Sub

End Class
