Option Explicit On
Option Infer Off

Imports FENRIZA.Court.Business

''' <summary>
''' Dialog that turns an effective date plus a years/months/days offset into a due date; the caller
''' reads EffectiveDate and DueDate after a DialogResult of OK.
''' </summary>
Public Class frmDueDateCalculator

#Region "Enum"
    Private Enum eEntryMode
        Days = 0
        Months = 1
        Years = 3
        None = 4
    End Enum
#End Region

#Region "Variables"

    Private _EffectiveDate As DateTime
    Private _DueDate As DateTime
    ''' <summary>
    ''' With no mode chosen, keypad and backspace presses are ignored until a Years, Months or Days
    ''' field or button is picked.
    ''' </summary>
    Private _entryMode As eEntryMode = frmDueDateCalculator.eEntryMode.None
    Private _globals As cGlobal = Nothing
#End Region

#Region "Properties"

    Public Property EffectiveDate() As DateTime
        Get
            Return _EffectiveDate
        End Get
        Set(ByVal value As DateTime)
            _EffectiveDate = value
        End Set
    End Property

    Public Property DueDate() As DateTime
        Get
            Return _DueDate
        End Get
        Set(ByVal value As DateTime)
            _DueDate = value
        End Set
    End Property

    Public Property LabelEffectiveDateText() As String
        Get
            Return lblEffectiveDate.Text
        End Get
        Set(ByVal value As String)
            lblEffectiveDate.Text = value
        End Set
    End Property

#End Region

#Region "Constructor"

    Public Sub New(ByVal EffectiveDate As Date, ByVal pglobals As cGlobal)
        Me.InitializeComponent()
        _EffectiveDate = EffectiveDate
        _globals = pglobals
    End Sub


#End Region

#Region "Functions"

    Private Sub LoadDefaultExcludeComboBoxes(ByVal targetGlobal As cGlobal)
        Dim defaultExcludeWeekendsList As New cLookups(targetGlobal.Database, targetGlobal)
        Dim defaultExcludeHolidaysList As New cLookups(targetGlobal.Database, targetGlobal)

        ' The combo indexes, not the codes, carry the meaning used by btnOK_Click and Calculate,
        ' so the DisplayOrder sort decides which row is "off" (0) and which exclude (1 or 2).
        defaultExcludeWeekendsList.Load(String.Format("SELECT {0} FROM {1} WHERE LookupGroup = 'DefaultExcludeWeekends' ORDER BY DisplayOrder ASC", _
                                                      defaultExcludeWeekendsList.GetCSVListofDBFields(), _
                                                      defaultExcludeWeekendsList.GetTableName))

        defaultExcludeHolidaysList.Load(String.Format("SELECT {0} FROM {1} WHERE LookupGroup = 'DefaultExcludeHolidays' ORDER BY DisplayOrder ASC", _
                                                      defaultExcludeHolidaysList.GetCSVListofDBFields(), _
                                                      defaultExcludeHolidaysList.GetTableName))

        Me.ExcludeHolidaysComboBox.DataSource = defaultExcludeHolidaysList
        Me.ExcludeWeekendsComboBox.DataSource = defaultExcludeWeekendsList

        ' The saved setting is an index into this list; an empty list gets -1, which btnOK_Click
        ' treats like 0.
        Me.ExcludeHolidaysComboBox.SelectedIndex = If(ExcludeHolidaysComboBox.Items.Count > 0, targetGlobal.Settings.DefaultExcludeHolidays, -1)
        Me.ExcludeWeekendsComboBox.SelectedIndex = If(ExcludeWeekendsComboBox.Items.Count > 0, targetGlobal.Settings.DefaultExcludeWeekends, -1)
    End Sub

    Private Sub Calculate()
        ' All three fields at zero clears the due date instead of showing the effective date.
        If FENRIZALib.Conversion.CIntFromObj(Years.Text) = 0 AndAlso _
            FENRIZALib.Conversion.CIntFromObj(Months.Text) = 0 AndAlso _
            FENRIZALib.Conversion.CIntFromObj(Days.Text) = 0 Then
            Me.pdbDueDate.Value = DateTime.MinValue
            Return
        End If
        ' Years, then months, then days: month-end clamping depends on this order. A 31st plus one
        ' month into a 30-day month lands on the 30th, a 30-day span rather than 31.
        Dim Effective As DateTime = _EffectiveDate.AddYears(FENRIZALib.Conversion.CIntFromObj(Years.Text))
        Effective = Effective.AddMonths(FENRIZALib.Conversion.CIntFromObj(Months.Text))
        Effective = Effective.AddDays(FENRIZALib.Conversion.CIntFromObj(Days.Text))
        ' The offset is reduced to a whole day count so the shared calculator applies the
        ' exclusions to days only.
        Me.pdbDueDate.Value = cCaseFee.CalculateDueDate(_EffectiveDate, Convert.ToInt32(Math.Round((Effective - _EffectiveDate).TotalDays, 0)), CourtControlsGlobals.Globals, ExcludeHolidaysComboBox.SelectedIndex, ExcludeWeekendsComboBox.SelectedIndex)
    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Selection is driven by the button name, so the field handlers pass the matching button as
    ''' sender. Tag marks the active button and orange shows it; the other two are reset.
    ''' </summary>
    Private Sub ChangeEntryMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Years.Click, btn_Months.Click, btn_Days.Click
        Dim btn As Button = DirectCast(sender, Button)
        Select Case btn.Name
            Case "btn_Years"
                _entryMode = eEntryMode.Years
                Me.btn_Months.Tag = False
                Me.btn_Months.BackColor = Color.FromArgb(195, 219, 255)

                Me.btn_Days.Tag = False
                Me.btn_Days.BackColor = Color.FromArgb(195, 219, 255)
            Case "btn_Months"
                _entryMode = eEntryMode.Months
                Me.btn_Years.Tag = False
                Me.btn_Years.BackColor = Color.FromArgb(195, 219, 255)

                Me.btn_Days.Tag = False
                Me.btn_Days.BackColor = Color.FromArgb(195, 219, 255)
            Case "btn_Days"
                _entryMode = eEntryMode.Days
                Me.btn_Months.Tag = False
                Me.btn_Months.BackColor = Color.FromArgb(195, 219, 255)

                Me.btn_Years.Tag = False
                Me.btn_Years.BackColor = Color.FromArgb(195, 219, 255)
        End Select
        btn.Tag = True
        btn.BackColor = Color.FromArgb(247, 192, 91)
    End Sub

    Private Sub KeyPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_00.Click, btn_0.Click, btn_1.Click, btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click
        Dim val As String = DirectCast(sender, Button).Text
        Dim targetText As TextBox = Nothing
        Select Case _entryMode
            Case eEntryMode.Days
                targetText = Days
            Case eEntryMode.Months
                targetText = Months
            Case eEntryMode.Years
                targetText = Years
            Case Else
                Exit Sub
        End Select

        ' A lone "0" is replaced rather than appended to, so typing 5 gives "5", not "05".
        If targetText.Text = "0" Then
            targetText.Text = val
        Else
            targetText.Text += val
        End If
        Calculate()
    End Sub

    Private Sub btn_Backspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Backspace.Click
        Dim targetText As TextBox = Nothing
        Select Case _entryMode
            Case eEntryMode.Days
                targetText = Days
            Case eEntryMode.Months
                targetText = Months
            Case eEntryMode.Years
                targetText = Years
            Case Else
                Exit Sub
        End Select

        ' A single digit falls back to "0" so the field is never left empty.
        If targetText.Text.Length > 1 Then
            Dim tempString As String = targetText.Text.Trim
            targetText.Text = tempString.Substring(0, tempString.Length - 1)
        Else
            targetText.Text = "0"
        End If
        Calculate()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' DueDate holds the value last copied from pdbDueDate by its ValueChanged handler.
        Dim newDate As Date = DueDate
        Dim dateWasShifted As Boolean = False
        Dim shiftReason As String = String.Empty
        Select Case Me.ExcludeWeekendsComboBox.SelectedIndex
            Case -1, 0
                Select Case Me.ExcludeHolidaysComboBox.SelectedIndex
                    Case -1, 0
                    Case 1, 2
                        While _globals.Holidays.GetByHolidayDate(newDate) IsNot Nothing
                            dateWasShifted = True
                            newDate = newDate.AddDays(1)
                            shiftReason = "holidays"
                        End While
                End Select
            Case 1, 2
                Select Case Me.ExcludeHolidaysComboBox.SelectedIndex
                    Case -1, 0
                        ' DatePart with the default first day of week gives 1 for Sunday and 7 for
                        ' Saturday.
                        While DatePart(DateInterval.Weekday, newDate) = 1 OrElse DatePart(DateInterval.Weekday, newDate) = 7
                            dateWasShifted = True
                            newDate = newDate.AddDays(1)
                            shiftReason = "weekends"
                        End While
                    Case 1, 2
                        ' This is required to make sure the date is not a weekend after the while statement has been completed
                        ' Due to the possibility that the date gets shifted twice. (Saturday -> Sunday -> Monday)
                        While (DatePart(DateInterval.Weekday, newDate) = 1 OrElse DatePart(DateInterval.Weekday, newDate) = 7) OrElse _
                            _globals.Holidays.GetByHolidayDate(newDate) IsNot Nothing
                            dateWasShifted = True
                            newDate = newDate.AddDays(1)
                            shiftReason = "weekends and holidays"
                        End While
                End Select
        End Select
        If dateWasShifted Then
            pdbDueDate.Value = newDate
            ' _DueDate is read after pdbDueDate_ValueChanged has copied the shifted date into it,
            ' so the message shows the new date.
            MessageBox.Show("Due date adjusted to " & _DueDate.ToString("MM/dd/yyyy") & " to exclude " & shiftReason & ".", "Due Date Adjusted", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The date boxes are the final source for both values, including any edits typed directly
        ' into them.
        _EffectiveDate = Me.pdbEffectiveDate.Value
        _DueDate = Me.pdbDueDate.Value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub pdbEffectiveDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pdbEffectiveDate.ValueChanged
        Me.EffectiveDate = Me.pdbEffectiveDate.Value
        Calculate()
    End Sub

    Private Sub pdbDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pdbDueDate.ValueChanged
        Me.DueDate = Me.pdbDueDate.Value
    End Sub

    Private Sub Years_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Years.Click
        ChangeEntryMode(Me.btn_Years, Nothing)
        Years.SelectAll()
    End Sub

    Private Sub Months_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Months.Click
        ChangeEntryMode(Me.btn_Months, Nothing)
        Months.SelectAll()
    End Sub

    Private Sub Days_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days.Click
        ChangeEntryMode(Me.btn_Days, Nothing)
        Days.SelectAll()
    End Sub

    Private Sub Years_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Years.GotFocus
        ChangeEntryMode(Me.btn_Years, Nothing)
        Years.SelectAll()
    End Sub

    Private Sub Months_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Months.GotFocus
        ChangeEntryMode(Me.btn_Months, Nothing)
        Months.SelectAll()
    End Sub

    Private Sub Days_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days.GotFocus
        ChangeEntryMode(Me.btn_Days, Nothing)
        Days.SelectAll()
    End Sub

    Private Sub YearsMonthsDays_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Years.TextChanged, Months.TextChanged, Days.TextChanged
        Calculate()
    End Sub

#End Region

#Region "Form Events"

    Private Sub frmDueDateCalculator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the effective date runs Calculate through its ValueChanged handler; with every
        ' field at "0" the due date stays cleared.
        Me.pdbEffectiveDate.Value = _EffectiveDate
        Me.pdbDueDate.Value = DateTime.MinValue

        ' Without globals from the constructor, the shared CourtControlsGlobals instance supplies
        ' the lookups and settings.
        If _globals IsNot Nothing Then
            LoadDefaultExcludeComboBoxes(_globals)
        Else
            LoadDefaultExcludeComboBoxes(CourtControlsGlobals.Globals)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Changing an exclusion option recalculates at once, so the shown date always matches the
    ''' current selections.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ExcludeWeekendsComboBox.SelectedIndexChanged, ExcludeHolidaysComboBox.SelectedIndexChanged
        Calculate()
    End Sub
End Class
