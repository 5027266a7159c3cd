' Edits the recurrence schedule of a parent item that implements IRecurrence: start and end, a
' daily, weekly or monthly pattern, weekdays, and a monthly rule. Setting ParentItem in the
' constructor shows the payment-amount option only for the payment plan table. It then assigns the
' parent's Recurrence, which fills the controls from it, or fills defaults when it is Nothing.
' Load runs SetupDisplay again. Callers use ValidateRecurrence to get messages, with an empty
' string meaning valid. SaveRecurrence then copies the controls into a cRecurrence, optionally
' saves it and hands it back to the parent.
Imports FENRIZA.Court.Business

Public Class ucRecurrence

    Public Sub New(ByVal pParent As IRecurrence)

        ' This call is required by the Windows Form Designer.
        Call InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ParentItem = pParent

    End Sub

#Region " Declarations "

    ''' <summary>
    ''' Nothing on a Date field gives Date.MinValue, which SetupDisplay treats as no start date
    ''' supplied.
    ''' </summary>
    Private _StartDate As Date = Nothing
    ''' <summary>
    ''' The schedule being edited; while it is Nothing, SetupDisplay shows defaults instead of
    ''' loading values.
    ''' </summary>
    Private _recurrence As FENRIZA.Court.Business.cRecurrence = Nothing
    Private _parentItem As IRecurrence = Nothing
    Private _numberMonths As Integer = Nothing
    Private _paymentAmount As Decimal = Nothing
    Private _loading As Boolean = False

#End Region

#Region " Properties "

    Public Property StartDate() As Date
        Get
            Return _StartDate
        End Get
        Set(ByVal value As DateTime)
            _StartDate = value
        End Set
    End Property
    Public Property Recurrence() As FENRIZA.Court.Business.cRecurrence
        Get
            Return _recurrence
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cRecurrence)
            ' The previous recurrence is saved before it is replaced, so pending changes on it are
            ' written first; SetupDisplay then redraws the controls for the new value, or shows
            ' defaults if it is Nothing.
            If Not _recurrence Is Nothing Then _recurrence.Save()
            _recurrence = value
            SetupDisplay()
        End Set
    End Property
    Public Property ParentItem() As IRecurrence
        Get
            Return _parentItem
        End Get
        Set(ByVal value As IRecurrence)
            _parentItem = value
            ' Runs the parent setup at once, which in turn assigns Recurrence and refreshes the
            ' display.
            SetupParentItem()
        End Set
    End Property
    Public Property NumberMonths() As Integer
        Get
            Return _numberMonths
        End Get
        Set(ByVal value As Integer)
            ' NumberMonths and PaymentAmount exclude each other: a positive value in one zeroes
            ' the other. The zero never enters the other setter's branch, so the two setters
            ' cannot call each other endlessly.
            _numberMonths = value
            If _numberMonths > 0 Then
                PaymentAmount = 0D
                radEndNumber.Checked = True
                nudEndNumber.Value = _numberMonths
            End If
        End Set
    End Property
    Public Property PaymentAmount() As Decimal
        Get
            Return _paymentAmount
        End Get
        Set(ByVal value As Decimal)
            _paymentAmount = value
            ' Setting 250 selects the payment-amount end option, clears NumberMonths and shows
            ' "250.00" in the usual "N" format; zero or a negative value only stores the field.
            If _paymentAmount > 0D Then
                NumberMonths = 0
                radPaymentAmount.Checked = True
                txtPaymentAmount.Text = _paymentAmount.ToString("N")
            End If
        End Set
    End Property

#End Region

#Region " Functions "

    Private Sub SetupDisplay()

        Try

            _loading = True

            ' An existing recurrence wins over every default below; the Finally block still resets
            ' the flag after this early exit.
            If Not _recurrence Is Nothing Then
                LoadRecurrence()
                Exit Sub
            End If

            If StartDate > Date.MinValue Then
                cdbStartDate.Value = StartDate
            Else
                ' Without a supplied start date, the date comes from the database clock rather
                ' than the local machine.
                cdbStartDate.Value = CourtGlobal.Database.GetCurrentDateTime()
            End If

            cdbEndDate.Value = cdbStartDate.Value
            ' The end-after-one-occurrence default is applied only when the caller has preset
            ' neither a month count nor a payment amount, because those setters already chose the
            ' end option.
            If NumberMonths = 0 AndAlso PaymentAmount = 0 Then
                radEndNumber.Checked = True
                nudEndNumber.Value = 1
            End If
            radMonthly.Checked = True
            ' The day-of-month list is matched by text, so a start on the 15th selects the item
            ' "15".
            cboDayOfMonth.SelectedItem = cdbStartDate.Value.Day.ToString()
            nudNumberMonthsSpecificDay.Value = 1S
            ' The settings store these defaults as integers; only the value 1 ticks the box.
            chkExcludeHolidays.Checked = (CourtGlobal.Globals.Settings.DefaultExcludeHolidays = 1)
            chkExcludeWeekends.Checked = (CourtGlobal.Globals.Settings.DefaultExcludeWeekends = 1)
            cboRecurrenceMonthDay.SelectedIndex = 0
            cboRecurrenceMonthDayType.SelectedIndex = 0


        Finally

            _loading = False

        End Try

    End Sub
    Private Sub SetupParentItem()

        If Not ParentItem Is Nothing Then

            ' The payment-amount end option applies only when the parent's table is
            ' "tblPaymentPlan"; for any other parent, or no parent, both controls are hidden.
            radPaymentAmount.Visible = (ParentItem.GetTableName() = "tblPaymentPlan")
            txtPaymentAmount.Visible = radPaymentAmount.Visible
            Recurrence = ParentItem.Recurrence

        Else

            radPaymentAmount.Visible = False
            txtPaymentAmount.Visible = False

        End If


    End Sub
    Private Sub LoadRecurrence()

        If Recurrence Is Nothing Then Exit Sub

        With Recurrence

            ' Only the date part is shown; time of day is dropped here and again when saving.
            cdbStartDate.Value = .StartDate.Date
            cdbEndDate.Value = .EndDate.Date
            chkExcludeHolidays.Checked = .ExcludeHolidays
            chkExcludeWeekends.Checked = .ExcludeWeekends

            nudEndNumber.Value = .EndNumber

            Select Case .enumRecurrenceEndType

                Case cRecurrence.eRecurrenceEndType.EndNumber
                    radEndNumber.Checked = True

                Case cRecurrence.eRecurrenceEndType.EndDate
                    radEndDate.Checked = True

                ' A Manual end type is shown as the payment-amount option, matching the mapping
                ' SaveRecurrence uses in the other direction.
                Case cRecurrence.eRecurrenceEndType.Manual
                    radPaymentAmount.Checked = True

            End Select

            txtPaymentAmount.Text = .PaymentAmount.ToString("N")

            Select Case .enumRecurrenceType

                Case cRecurrence.eRecurrenceType.Daily
                    radDaily.Checked = True

                Case cRecurrence.eRecurrenceType.Weekly
                    radWeekly.Checked = True

                Case cRecurrence.eRecurrenceType.Monthly
                    radMonthly.Checked = True

            End Select

            nudWeeks.Value = .NumberWeeks

            SetWeekdays(.Weekdays)

            Select Case .enumRecurrenceMonthType

                Case cRecurrence.eRecurrenceMonthType.SpecificDay
                    radRecurrenceMonthTypeSpecificDay.Checked = True

                Case cRecurrence.eRecurrenceMonthType.Formula
                    radRecurrenceMonthTypeFormula.Checked = True

            End Select

            ' One month count is stored, so both monthly modes show the same value and only the
            ' selected mode's value is written back.
            nudNumberMonthsSpecificDay.Value = .NumberMonths
            nudNumberMonthsFormula.Value = .NumberMonths


            cboDayOfMonth.SelectedItem = .DayOfMonth.ToString()

            ' The selected index is the enum's integer value, while SaveRecurrence parses the item
            ' text back with Enum.Parse. The combo items must therefore be the enum names in the
            ' order of their values.
            cboRecurrenceMonthDay.SelectedIndex = FENRIZALib.Conversion.CIntFromObj(.enumRecurrenceMonthDay)
            cboRecurrenceMonthDayType.SelectedIndex = FENRIZALib.Conversion.CIntFromObj(.enumRecurrenceMonthDayType)

        End With

    End Sub
    ''' <summary>
    ''' ParentItem must be set, since its table name and ID are read without a check. Passing False
    ''' fills the object and gives it to the parent without saving it, which lets the caller save it
    ''' later.
    ''' </summary>
    Public Function SaveRecurrence(Optional ByVal bsaveRecurrence As Boolean = True) As FENRIZA.Court.Business.cRecurrence

        Dim c As cRecurrence = Recurrence
        Dim b() As Boolean

        ' With no recurrence loaded, a new one is created, so the first save of a parent inserts
        ' rather than updates.
        If c Is Nothing Then c = New cRecurrence(CourtGlobal.Database, CourtGlobal.Globals)

        With c

            .SourceTableName = ParentItem.GetTableName()
            .SourceTableID = ParentItem.ID()

            .ExcludeHolidays = chkExcludeHolidays.Checked
            .ExcludeWeekends = chkExcludeWeekends.Checked
            .StartDate = cdbStartDate.Value.Date
            .EndDate = cdbEndDate.Value.Date
            .EndNumber = FENRIZALib.Conversion.CIntFromObj(nudEndNumber.Value)

            ' Select Case True takes the first checked option; if none is checked, the object
            ' keeps its previous end type.
            Select Case True
                Case radEndNumber.Checked
                    .enumRecurrenceEndType = cRecurrence.eRecurrenceEndType.EndNumber
                Case radEndDate.Checked
                    .enumRecurrenceEndType = cRecurrence.eRecurrenceEndType.EndDate
                Case radPaymentAmount.Checked
                    .enumRecurrenceEndType = cRecurrence.eRecurrenceEndType.Manual
            End Select

            .PaymentAmount = FENRIZALib.Conversion.CDecFromObj(txtPaymentAmount.Text)

            Select Case True
                Case radDaily.Checked
                    .enumRecurrenceType = cRecurrence.eRecurrenceType.Daily
                Case radWeekly.Checked
                    .enumRecurrenceType = cRecurrence.eRecurrenceType.Weekly
                Case radMonthly.Checked
                    .enumRecurrenceType = cRecurrence.eRecurrenceType.Monthly
            End Select

            .NumberWeeks = FENRIZALib.Conversion.CIntFromObj(nudWeeks.Value)

            'set weekdays
            b = New Boolean() {Sunday.Checked, Monday.Checked, Tuesday.Checked, Wednesday.Checked, Thursday.Checked, Friday.Checked, Saturday.Checked}
            .Weekdays = cRecurrence.IntegerFromWeekdays(b)
            Array.Resize(b, 0) : b = Nothing

            Select Case True
                Case radRecurrenceMonthTypeSpecificDay.Checked
                    .enumRecurrenceMonthType = cRecurrence.eRecurrenceMonthType.SpecificDay
                    .NumberMonths = FENRIZALib.Conversion.CIntFromObj(nudNumberMonthsSpecificDay.Value)
                Case radRecurrenceMonthTypeFormula.Checked
                    .enumRecurrenceMonthType = cRecurrence.eRecurrenceMonthType.Formula
                    .NumberMonths = FENRIZALib.Conversion.CIntFromObj(nudNumberMonthsFormula.Value)
            End Select

            .DayOfMonth = FENRIZALib.Conversion.CIntFromObj(cboDayOfMonth.SelectedItem)
            ' Enum.Parse throws if the combo text is not an enum member name, so the combo items
            ' must be exactly those names.
            .enumRecurrenceMonthDay = System.Enum.Parse(GetType(cRecurrence.eRecurrenceMonthDay), cboRecurrenceMonthDay.Text)
            .enumRecurrenceMonthDayType = System.Enum.Parse(GetType(cRecurrence.eRecurrenceMonthDayType), cboRecurrenceMonthDayType.Text)

            If bsaveRecurrence Then .Save()

        End With

        If Not ParentItem Is Nothing Then ParentItem.SetRecurrence(c)

        Return c

    End Function
    ''' <summary>
    ''' Returns one message per line for each missing input. An empty string means the controls are
    ''' complete enough for SaveRecurrence.
    ''' </summary>
    Public Function ValidateRecurrence() As String

        Dim sb As New System.Text.StringBuilder
        Dim s As String

        If ParentItem Is Nothing Then sb.AppendLine("Parent item is not set.")
        If cdbStartDate.Value = Date.MinValue Then sb.AppendLine("Please select a startdate.")
        If radEndDate.Checked Then
            If cdbEndDate.Value = Date.MinValue Then sb.AppendLine("Please select an enddate.")
        End If
        If radEndNumber.Checked Then
            If nudEndNumber.Value = 0D Then sb.AppendLine("Please select an end number.")
        End If
        If radPaymentAmount.Checked Then
            If FENRIZALib.Conversion.CDecFromObj(txtPaymentAmount.Text) = 0D Then sb.AppendLine("Please enter the payment amount.")
        End If
        ' A daily pattern needs no further settings, so every pattern-specific check, including
        ' the check that a type is chosen, sits in the Else branch.
        If radDaily.Checked Then
        Else
            If radWeekly.Checked Then
                If nudWeeks.Value = 0D Then sb.AppendLine("Please select a week number.")
                ' Uses the same weekday-to-integer conversion as saving; zero means no weekday is
                ' ticked.
                If cRecurrence.IntegerFromWeekdays(New Boolean() {Sunday.Checked, Monday.Checked, Tuesday.Checked, Wednesday.Checked, Thursday.Checked, Friday.Checked, Saturday.Checked}) = 0 Then
                    sb.AppendLine("Please select at least one weekday.")
                End If
            End If
            If radMonthly.Checked Then
                If radRecurrenceMonthTypeSpecificDay.Checked Then
                    If cboDayOfMonth.SelectedItem Is Nothing Then sb.AppendLine("Please select a day of the month.")
                    If nudNumberMonthsSpecificDay.Value = 0D Then sb.AppendLine("Please select the number of months between occurences.")
                ElseIf radRecurrenceMonthTypeFormula.Checked Then
                    If cboRecurrenceMonthDay.SelectedItem Is Nothing Then sb.AppendLine("Please select the day formuala.")
                    If cboRecurrenceMonthDayType.SelectedItem Is Nothing Then sb.AppendLine("Please select the type of day.")
                    If nudNumberMonthsFormula.Value = 0D Then sb.AppendLine("Please select the number of months between occurences.")
                ElseIf radRecurrenceMonthTypeSpecificDay.Checked = False AndAlso radRecurrenceMonthTypeFormula.Checked = False Then
                    sb.AppendLine("Please select a monthly recurrence type (specific day or formula).")
                End If
            End If

            If radDaily.Checked = False AndAlso radWeekly.Checked = False AndAlso radMonthly.Checked = False Then
                sb.AppendLine("Please select a recurrence type (daily,weekly,monthly).")
            End If
        End If
        s = sb.ToString()

        Return s

    End Function
    ''' <summary>
    ''' Decodes the stored weekday integer into the seven day checkboxes, with bit n meaning day n,
    ''' from Sunday as 0 to Saturday as 6.
    ''' </summary>
    Private Sub SetWeekdays(ByVal weekdays As Integer)

        Dim n As Integer
        Dim day() As Integer = New Integer(6) {}

        ' Goes from the highest bit down, subtracting each power of two that fits. For example, 42
        ' takes 32 (Friday), then 8 (Wednesday), then 2 (Monday), leaving the other days unticked.
        For n = 6 To 0 Step -1

            ' 2 ^ n is a Double in VB, so it is converted to Integer before comparing and
            ' subtracting.
            If weekdays >= FENRIZALib.Conversion.CIntFromObj(2 ^ n) Then

                day(n) = 1
                weekdays = weekdays - FENRIZALib.Conversion.CIntFromObj(2 ^ n)

            End If

        Next

        Sunday.Checked = day(0) = 1
        Monday.Checked = day(1) = 1
        Tuesday.Checked = day(2) = 1
        Wednesday.Checked = day(3) = 1
        Thursday.Checked = day(4) = 1
        Friday.Checked = day(5) = 1
        Saturday.Checked = day(6) = 1

        Array.Resize(day, 0) : day = Nothing

    End Sub

#End Region

#Region " Event Handlers "

    Private Sub ucRecurrence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The constructor has already run SetupDisplay through ParentItem; this second run redraws
        ' the controls once the form is loaded, from the recurrence if one exists.
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' One handler serves all three pattern options. The option being unchecked also raises
    ''' CheckedChanged, so only the newly checked option acts.
    ''' </summary>
    Private Sub radDaily_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radDaily.CheckedChanged, radWeekly.CheckedChanged, radMonthly.CheckedChanged

        Dim c As RadioButton = TryCast(sender, RadioButton)

        If Not c Is Nothing AndAlso c.Checked Then

            Select Case c.Name

                Case "radDaily"

                    ' A daily pattern has no extra settings, so both the monthly and weekly panels
                    ' are hidden.
                    pnlMonth.Visible = False
                    pnlWeekly.Visible = False

                Case "radWeekly"

                    pnlMonth.Visible = False
                    pnlWeekly.Visible = True
                    ' The two panels appear to share space, so the shown one is brought to the
                    ' front to sit on top of the hidden one.
                    pnlWeekly.BringToFront()

                Case "radMonthly"

                    pnlMonth.Visible = True
                    pnlWeekly.Visible = False
                    pnlMonth.BringToFront()

            End Select

        End If

    End Sub

#End Region

End Class
