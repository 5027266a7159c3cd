' Recurrence patterns (daily, weekly on chosen weekdays, monthly on a day or by a formula such as
' "the last weekday"), ended by a count or a date, and the dates they give, weekends and court
' holidays left out when asked. Compliances, payment plans and officers' calendars carry one.
Namespace FENRIZA.Court.Business

    ''' <summary>An object that a recurrence pattern belongs to (tblRecurrence's SourceTableName and SourceTableID).</summary>
    Public Interface IRecurrence
        Inherits IPTGBaseClassItem
        ''' <summary>
        ''' In both implementing classes shown, the first read loads the latest stored pattern and
        ''' caches it, Nothing included, until SetRecurrence replaces it.
        ''' </summary>
        ReadOnly Property Recurrence As cRecurrence
        ''' <summary>
        ''' Replaces the cached pattern and marks it loaded, so later reads of Recurrence skip the
        ''' database even when Nothing is passed.
        ''' </summary>
        Sub SetRecurrence(ByVal pRecurrence As cRecurrence)
    End Interface

    Partial Public Class cRecurrence

        ''' <summary>
        ''' Stored as an integer in RecurrenceType; Candidates treats any value other than Daily or
        ''' Weekly as Monthly, including numbers outside the enum.
        ''' </summary>
        Public Enum eRecurrenceType
            Daily = 0
            Weekly = 1
            Monthly = 2
        End Enum

        ''' <summary>
        ''' AllDates stops by date for EndDate, by EndNumber for EndNumber, and for Manual by date
        ''' only when EndDate is set, otherwise by EndNumber.
        ''' </summary>
        Public Enum eRecurrenceEndType
            EndNumber = 0
            EndDate = 1
            Manual = 2
        End Enum

        ''' <summary>
        ''' Formula uses RecurrenceMonthDay and RecurrenceMonthDayType; any other value falls to
        ''' SpecificDay, which uses DayOfMonth.
        ''' </summary>
        Public Enum eRecurrenceMonthType
            SpecificDay = 0
            Formula = 1
        End Enum

        ''' <summary>
        ''' Position among the month's days that fit the day type; None acts as First, and a
        ''' position past the last fitting day is clamped to that last day.
        ''' </summary>
        Public Enum eRecurrenceMonthDay
            None = 0
            First = 1
            Second = 2
            Third = 3
            Fourth = 4
            Last = 5
        End Enum

        ''' <summary>
        ''' The named days sit 4 above DayOfWeek: Wednesday = 7 maps to 7 - 4 = 3,
        ''' DayOfWeek.Wednesday. None behaves like Day.
        ''' </summary>
        Public Enum eRecurrenceMonthDayType
            None = 0
            Day = 1
            WeekDay = 2
            WeekendDay = 3
            Sunday = 4
            Monday = 5
            Tuesday = 6
            Wednesday = 7
            Thursday = 8
            Friday = 9
            Saturday = 10
        End Enum

        ''' <summary>
        ''' Typed views over the integer columns; the cast does no range check, so an unknown stored
        ''' number reads back as an undefined enum value.
        ''' </summary>
        Public Property enumRecurrenceType As eRecurrenceType
            Get
                Return CType(RecurrenceType, eRecurrenceType)
            End Get
            Set(ByVal value As eRecurrenceType)
                RecurrenceType = CInt(value)
            End Set
        End Property

        Public Property enumRecurrenceEndType As eRecurrenceEndType
            Get
                Return CType(RecurrenceEndType, eRecurrenceEndType)
            End Get
            Set(ByVal value As eRecurrenceEndType)
                RecurrenceEndType = CInt(value)
            End Set
        End Property

        Public Property enumRecurrenceMonthType As eRecurrenceMonthType
            Get
                Return CType(RecurrenceMonthType, eRecurrenceMonthType)
            End Get
            Set(ByVal value As eRecurrenceMonthType)
                RecurrenceMonthType = CInt(value)
            End Set
        End Property

        Public Property enumRecurrenceMonthDay As eRecurrenceMonthDay
            Get
                Return CType(RecurrenceMonthDay, eRecurrenceMonthDay)
            End Get
            Set(ByVal value As eRecurrenceMonthDay)
                RecurrenceMonthDay = CInt(value)
            End Set
        End Property

        Public Property enumRecurrenceMonthDayType As eRecurrenceMonthDayType
            Get
                Return CType(RecurrenceMonthDayType, eRecurrenceMonthDayType)
            End Get
            Set(ByVal value As eRecurrenceMonthDayType)
                RecurrenceMonthDayType = CInt(value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property RecurrenceType As Integer
            Get
                Return CIntFromObj(GetValue("RecurrenceType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RecurrenceType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property RecurrenceEndType As Integer
            Get
                Return CIntFromObj(GetValue("RecurrenceEndType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RecurrenceEndType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property RecurrenceMonthType As Integer
            Get
                Return CIntFromObj(GetValue("RecurrenceMonthType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RecurrenceMonthType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property RecurrenceMonthDay As Integer
            Get
                Return CIntFromObj(GetValue("RecurrenceMonthDay"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RecurrenceMonthDay", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property RecurrenceMonthDayType As Integer
            Get
                Return CIntFromObj(GetValue("RecurrenceMonthDayType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RecurrenceMonthDayType", value)
            End Set
        End Property

        ''' <summary>The weekdays (Sunday first) as bits: Sunday 1, Monday 2, ... Saturday 64.</summary>
        Public Shared Function IntegerFromWeekdays(ByVal pDays() As Boolean) As Integer
            Dim lValue As Integer = 0
            ' Index 0 is Sunday and entries past the seventh are ignored; {False, True, False,
            ' True, False, False, False} gives 2 + 8 = 10, Monday and Wednesday, the same bits
            ' Candidates reads from Weekdays.
            For i As Integer = 0 To Math.Min(pDays.Length, 7) - 1
                If pDays(i) Then lValue += 1 << i
            Next
            Return lValue
        End Function

        ''' <summary>The pattern of an object, Nothing when it has none.</summary>
        Public Shared Function LoadForSource(ByVal pSource As FENRIZABaseClassItem) As cRecurrence
            ' A new object has no ID to match, so no query is run.
            If pSource Is Nothing OrElse pSource.IsNew Then Return Nothing
            ' Newest RecurrenceID first, so when a source has several rows the latest one wins.
            Dim lTable As DataTable = Table(pSource._DB, "SELECT * FROM tblRecurrence WHERE SourceTableName = @Table AND SourceTableID = @ID ORDER BY RecurrenceID DESC", "@Table", pSource.GetTableName, "@ID", pSource.ID)
            If lTable.Rows.Count = 0 Then Return Nothing
            Dim lRecurrence As New cRecurrence(pSource._DB)
            lRecurrence.LoadFromRow(lTable.Rows(0))
            Return lRecurrence
        End Function

        ''' <summary>
        ''' The dates of the pattern, numbered from 1: from the start date, until the end date or
        ''' for the end number of dates (a payment plan's "Manual" end stops at the end date when
        ''' it has one, else at the number). A date on a weekend or court holiday that is to be
        ''' left out moves on to the next day that is not.
        ''' </summary>
        Public ReadOnly Property AllDates As Dictionary(Of Integer, Date)
            Get
                Dim lDates As New Dictionary(Of Integer, Date)
                ' Without a start date the result is an empty dictionary, not Nothing.
                If StartDate = Date.MinValue Then Return lDates
                Dim lByDate As Boolean = enumRecurrenceEndType = eRecurrenceEndType.EndDate OrElse (enumRecurrenceEndType = eRecurrenceEndType.Manual AndAlso EndDate > Date.MinValue)
                ' When stopping by date the count never limits; a negative EndNumber counts as 0,
                ' which gives no dates.
                Dim lCount As Integer = If(lByDate, Integer.MaxValue, Math.Max(CIntFromObj(EndNumber), 0))
                ' Holidays are read from the database on each read of AllDates, and only when they
                ' are to be left out.
                Dim lHolidays As HashSet(Of Date) = If(ExcludeHolidays, HolidayDates(), New HashSet(Of Date))
                ' Shifted dates can collide: with weekends left out, a daily pattern moves
                ' Saturday and Sunday onto Monday, which is also its own candidate; only the first
                ' is kept so keys stay 1, 2, 3 without gaps.
                Dim lSeen As New HashSet(Of Date)
                For Each lCandidate As Date In Candidates()
                    ' Candidates never ends on its own, so this check (and the 5000 cap when
                    ' stopping by date far ahead) is what ends the loop.
                    If lDates.Count >= lCount OrElse lDates.Count >= 5000 Then Exit For
                    ' Candidates come in rising order, so once one passes the end date no later
                    ' one can fit.
                    If lByDate AndAlso lCandidate > EndDate.Date Then Exit For
                    Dim lDate As Date = lCandidate
                    While (ExcludeWeekends AndAlso (lDate.DayOfWeek = DayOfWeek.Saturday OrElse lDate.DayOfWeek = DayOfWeek.Sunday)) OrElse lHolidays.Contains(lDate)
                        lDate = lDate.AddDays(1)
                    End While
                    ' Checked again after shifting: a candidate on the end date that is a Saturday
                    ' moves past it and ends the list.
                    If lByDate AndAlso lDate > EndDate.Date Then Exit For
                    If lSeen.Add(lDate) Then lDates.Add(lDates.Count + 1, lDate)
                Next
                Return lDates
            End Get
        End Property

        ''' <summary>The pattern's dates before weekends and holidays are left out, without end.</summary>
        Private Iterator Function Candidates() As IEnumerable(Of Date)
            ' Lazy and endless; each branch loops forever and relies on the caller to stop taking
            ' dates. Times are dropped so holiday and end-date comparisons work on whole days.
            Dim lStart As Date = StartDate.Date
            Select Case enumRecurrenceType
                Case eRecurrenceType.Daily
                    Dim lDate As Date = lStart
                    Do
                        Yield lDate
                        lDate = lDate.AddDays(1)
                    Loop
                Case eRecurrenceType.Weekly
                    Dim lDays As Integer = CIntFromObj(Weekdays)
                    ' With no days chosen the start's own weekday is used; a Wednesday start gives
                    ' 1 << 3 = 8.
                    If lDays = 0 Then lDays = 1 << CInt(lStart.DayOfWeek)
                    Dim lWeeks As Integer = Math.Max(CIntFromObj(NumberWeeks), 1)
                    ' Weeks run from the Sunday on or before the start; NumberWeeks below 1 counts
                    ' as 1.
                    Dim lWeekStart As Date = lStart.AddDays(-CInt(lStart.DayOfWeek))
                    Do
                        For i As Integer = 0 To 6
                            Dim lDate As Date = lWeekStart.AddDays(i)
                            ' Chosen days of the first week that fall before the start are
                            ' skipped: Monday, Wednesday and Friday from a Wednesday start give
                            ' Wednesday and Friday, then Monday, Wednesday and Friday of the week
                            ' NumberWeeks later.
                            If (lDays And (1 << i)) <> 0 AndAlso lDate >= lStart Then Yield lDate
                        Next
                        lWeekStart = lWeekStart.AddDays(7 * lWeeks)
                    Loop
                Case Else
                    Dim lMonths As Integer = Math.Max(NumberMonths, 1)
                    ' Months step from the first of the start month; a day before the start in
                    ' that month is skipped, so the first date falls in the month one interval
                    ' later.
                    Dim lMonth As New Date(lStart.Year, lStart.Month, 1)
                    Do
                        Dim lDate As Date = If(enumRecurrenceMonthType = eRecurrenceMonthType.Formula, FormulaDay(lMonth), SpecificDay(lMonth))
                        If lDate >= lStart Then Yield lDate
                        lMonth = lMonth.AddMonths(lMonths)
                    Loop
            End Select
        End Function

        Private Function SpecificDay(ByVal pMonth As Date) As Date
            Dim lDay As Integer = CIntFromObj(DayOfMonth)
            ' Without a stored day the start date's day is used; a day past the month's end is
            ' clamped, so 31 gives the 30th in a 30-day month.
            If lDay <= 0 Then lDay = StartDate.Day
            Return pMonth.AddDays(Math.Min(lDay, Date.DaysInMonth(pMonth.Year, pMonth.Month)) - 1)
        End Function

        ''' <summary>The first, second, third, fourth or last day of the month of the kind asked (any day, weekday, weekend day or a named day).</summary>
        Private Function FormulaDay(ByVal pMonth As Date) As Date
            ' Every month has at least 28 days and so at least four of each weekday, which means
            ' this list is never empty for any day type.
            Dim lDays As List(Of Date) = Enumerable.Range(0, Date.DaysInMonth(pMonth.Year, pMonth.Month)).Select(Function(d) pMonth.AddDays(d)).Where(Function(d) DayFits(d)).ToList
            Dim lWhich As eRecurrenceMonthDay = If(enumRecurrenceMonthDay = eRecurrenceMonthDay.None, eRecurrenceMonthDay.First, enumRecurrenceMonthDay)
            If lWhich = eRecurrenceMonthDay.Last Then Return lDays.Last
            ' Second maps to index 1; Fourth maps to index 3, clamped to the last fitting day.
            Return lDays(Math.Min(CInt(lWhich) - 1, lDays.Count - 1))
        End Function

        Private Function DayFits(ByVal pDate As Date) As Boolean
            Dim lWeekend As Boolean = pDate.DayOfWeek = DayOfWeek.Saturday OrElse pDate.DayOfWeek = DayOfWeek.Sunday
            Select Case enumRecurrenceMonthDayType
                Case eRecurrenceMonthDayType.WeekDay : Return Not lWeekend
                Case eRecurrenceMonthDayType.WeekendDay : Return lWeekend
                Case eRecurrenceMonthDayType.None, eRecurrenceMonthDayType.Day : Return True
                Case Else : Return CInt(pDate.DayOfWeek) = CInt(enumRecurrenceMonthDayType) - CInt(eRecurrenceMonthDayType.Sunday)
            End Select
        End Function

        Private Function HolidayDates() As HashSet(Of Date)
            ' All holiday rows are read each time, with no date range, keeping only the date part.
            Return New HashSet(Of Date)(Table(_DB, "SELECT HolidayDate FROM tblHoliday WHERE HolidayDate IS NOT NULL").Rows.Cast(Of DataRow).Select(Function(r) CDateFromObj(r(0)).Date))
        End Function

    End Class

    Partial Public Class cCaseCompliance
        Implements IRecurrence

        Private _Recurrence As cRecurrence
        ''' <summary>
        ''' A separate flag lets a source with no pattern cache Nothing instead of querying on every
        ''' read.
        ''' </summary>
        Private _RecurrenceLoaded As Boolean

        Public ReadOnly Property Recurrence As cRecurrence Implements IRecurrence.Recurrence
            Get
                If Not _RecurrenceLoaded Then
                    _Recurrence = cRecurrence.LoadForSource(Me)
                    _RecurrenceLoaded = True
                End If
                Return _Recurrence
            End Get
        End Property

        Public Sub SetRecurrence(ByVal pRecurrence As cRecurrence) Implements IRecurrence.SetRecurrence
            _Recurrence = pRecurrence
            _RecurrenceLoaded = True
        End Sub

    End Class

    Partial Public Class cParty
        Implements IRecurrence

        Private _Recurrence As cRecurrence
        ''' <summary>
        ''' Same caching as cCaseCompliance: one query on first read, Nothing cached, SetRecurrence
        ''' overrides it.
        ''' </summary>
        Private _RecurrenceLoaded As Boolean

        Public ReadOnly Property Recurrence As cRecurrence Implements IRecurrence.Recurrence
            Get
                If Not _RecurrenceLoaded Then
                    _Recurrence = cRecurrence.LoadForSource(Me)
                    _RecurrenceLoaded = True
                End If
                Return _Recurrence
            End Get
        End Property

        Public Sub SetRecurrence(ByVal pRecurrence As cRecurrence) Implements IRecurrence.SetRecurrence
            _Recurrence = pRecurrence
            _RecurrenceLoaded = True
        End Sub

    End Class

End Namespace
