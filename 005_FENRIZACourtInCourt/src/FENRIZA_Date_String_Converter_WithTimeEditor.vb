' A bindable component that keeps one Date value in step with a text box or label showing the
' date, plus optional hour, minute and AM/PM controls. Edits come in through Validating handlers:
' each parses its control's text, normalizes it, rebuilds a "date time" string and assigns
' DateValue. The DateValue setter raises PropertyChanged and calls SetControl, which writes the
' value back to every control. The constructor wires only the date control, because the time
' controls are properties set afterwards, so SetEventHandlers must be called again once they are
' assigned.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports CourtDataLayer.Common
Imports CourtDataLayer.Common.Interfaces
Imports CourtDataLayer.Model
Public Class FENRIZA_Date_String_Converter_WithTimeEditor
    Inherits Component
    Implements System.ComponentModel.INotifyPropertyChanged, System.Windows.Forms.IBindableComponent


    ''' <summary>
    ''' When a TextBox, its Validating folds 24-hour input into 12-hour form; assign it before
    ''' calling SetEventHandlers.
    ''' </summary>
    Public Property Hours_Ten_Control As Windows.Forms.Control = Nothing
    Public Property Minutes_Ten_Control As Windows.Forms.Control = Nothing
    ''' <summary>
    ''' Its Validating shares the hours handler, which skips the hour normalization for this control
    ''' and only rebuilds DateValue.
    ''' </summary>
    Public Property AMPM_Control As Windows.Forms.Control = Nothing

    ''' <summary>
    ''' Date.MinValue, the default, is treated as "no date" by the display and parsing code.
    ''' </summary>
    Private _dateValue As Date
    Private _bindingContext As BindingContext
    Private _dataBindings As ControlBindingsCollection

    ''' <summary>
    ''' The format string is used both for the bound control's text and for restoring that text
    ''' after invalid input.
    ''' </summary>
    Public Sub New(controlToConvert As Windows.Forms.Control, Optional pformatString As String = "MM/dd/yyyy")
        MyBindControl = controlToConvert
        FormatString = pformatString
        SetEventHandlers()
    End Sub


    Public Sub SetEventHandlers()
        ' Unsubscribing first keeps repeated calls from stacking duplicate handlers; removal
        ' matches by target and method, so the new delegate instances still match.
        RemoveHandlers()
        If (TypeOf (MyBindControl) Is Windows.Forms.TextBox) Then
            AddHandler (DirectCast(MyBindControl, Windows.Forms.TextBox)).Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidating)
        End If
        If Me.Hours_Ten_Control IsNot Nothing Then
            If (TypeOf (Me.Hours_Ten_Control) Is Windows.Forms.TextBox) Then
                AddHandler (DirectCast(Me.Hours_Ten_Control, Windows.Forms.TextBox)).Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidatingTimeHours)
            End If
        End If
        If Me.Minutes_Ten_Control IsNot Nothing Then

            If (TypeOf (Me.Minutes_Ten_Control) Is Windows.Forms.TextBox) Then
                AddHandler (DirectCast(Me.Minutes_Ten_Control, Windows.Forms.TextBox)).Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidatingTimeMinutes)
            End If
        End If
        ' Unlike the hour and minute checks, any control type is subscribed here.
        If Me.AMPM_Control IsNot Nothing Then
            AddHandler Me.AMPM_Control.Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidatingTimeHours)
        End If
    End Sub

    ''' <summary>
    ''' Empty text leaves DateValue unchanged; parsable text goes through SetDateValue so the time
    ''' controls still supply the time.
    ''' </summary>
    Private Sub HandleValidating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim dateval As Date = Date.MinValue
        Dim tempDate As DateTime = Date.MinValue
        If (MyBox.Text = String.Empty) Then
            dateval = Date.MinValue
        Else
            If (Date.TryParse(MyBox.Text, tempDate)) Then
                Me.SetDateValue(tempDate)
            Else
                ' Puts back the last good value, or an empty string when DateValue is MinValue or
                ' MaxValue.
                MyBox.Text = GetText(FormatString)
                Dim FocusWorker As New ChangeBackColorBackgroundWorker(MyBox)
                CourtGlobals.Globals.AddWorker(FocusWorker)
                FocusWorker.RunWorkerAsync()
                ' Cancelling keeps focus in the box until it holds a valid date.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' While True, SetControl shows DateValue exactly; after the first SetControl it turns False
    ''' and the shown time comes from the time controls.
    ''' </summary>
    Public Property Initial As Boolean = True


    ''' <summary>
    ''' Keeps only the date part of the parsed value and takes the time from the controls: typing a
    ''' date with 10:00 while the controls hold 02, 30 and PM yields that date at 2:30 PM.
    ''' </summary>
    Private Sub SetDateValue(pdate As DateTime)
        Try
            settingdate = True
            ' A MinValue argument falls back to the current DateValue's date.
            If (pdate = Date.MinValue) Then
                pdate = Me.DateValue
            End If
            ' With no date the string holds only a time, which DateTime.TryParse places on the
            ' current day.
            Dim datestring As String = If(pdate > Date.MinValue, pdate.ToString("MM/dd/yyyy"), "") & " " & GetTimeString()
            Dim tempDateTime As DateTime = Date.MinValue
            ' If the combined string does not parse, DateValue is left as it was.
            If (Date.TryParse(datestring, tempDateTime)) Then
                Me.DateValue = tempDateTime
            End If
        Finally
            settingdate = False
        End Try
    End Sub

    ''' <summary>
    ''' Non-numeric hours become "01". Numeric hours drop by 12 until at most 12, so 15 becomes "03"
    ''' and 27 also becomes "03"; zero or negative values are only zero-padded.
    ''' </summary>
    Private Sub HandleValidatingTimeHours(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim hoursControl As System.Windows.Forms.TextBox = TryCast(sender, System.Windows.Forms.TextBox)
        If (hoursControl IsNot Nothing AndAlso sender IsNot Me.AMPM_Control) Then
            Dim Hours As Integer = -1
            If (Integer.TryParse(hoursControl.Text, Hours) = False) Then
                hoursControl.Text = "01"
            Else
                Dim amPM As Boolean = False
                ' Only 13 to 23 switches the designator to PM; larger values wrap without touching
                ' it.
                If (Hours >= 13 AndAlso Hours <= 23 AndAlso Me.AMPM_Control IsNot Nothing) Then
                    Me.AMPM_Control.Text = "PM"
                End If
                While Hours > 12
                    Hours = Hours - 12
                End While
                hoursControl.Text = Hours.ToString("00")
            End If
        End If
        ' Same rebuild as SetDateValue, but the date part always comes from the current DateValue.
        Dim datestring As String = If(DateValue > Date.MinValue, DateValue.ToString("MM/dd/yyyy"), "") & " " & GetTimeString()
        Dim tempDateTime As DateTime = Date.MinValue
        If (Date.TryParse(datestring, tempDateTime)) Then
            Me.DateValue = tempDateTime
        End If

    End Sub
    ''' <summary>
    ''' Non-numeric minutes become "01"; negatives gain 60 until non-negative (-5 gives 55) and
    ''' values above 59 lose 60 until in range (130 gives 10), with no carry into hours.
    ''' </summary>
    Private Sub HandleValidatingTimeMinutes(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim minutesControl As System.Windows.Forms.TextBox = TryCast(sender, System.Windows.Forms.TextBox)
        If (minutesControl IsNot Nothing) Then
            Dim Minutes As Integer = -1
            If (Integer.TryParse(minutesControl.Text, Minutes) = False) Then
                minutesControl.Text = "01"
            Else
                If (Minutes < 0) Then
                    While (Minutes < 0)
                        Minutes = Minutes + 60
                    End While
                Else
                    While (Minutes > 59)
                        Minutes = Minutes - 60
                    End While

                End If
                minutesControl.Text = Minutes.ToString("00")
            End If
        End If

        Dim datestring As String = If(DateValue > Date.MinValue, DateValue.ToString("MM/dd/yyyy"), "") & " " & GetTimeString()
        Dim tempDateTime As DateTime = Date.MinValue
        If (Date.TryParse(datestring, tempDateTime)) Then
            Me.DateValue = tempDateTime
        End If

    End Sub
    ''' <summary>
    ''' Builds "hours:minutes:00 designator", for example "02:30:00 PM"; a missing hour control
    ''' leaves the hour empty, a missing minute control gives "0".
    ''' </summary>
    Private Function GetTimeString() As String
        Return String.Format("{0}:{1}:00 {2}", If(Hours_Ten_Control IsNot Nothing, Hours_Ten_Control.Text, ""), If(Minutes_Ten_Control IsNot Nothing, Minutes_Ten_Control.Text, "0"), If(AMPM_Control IsNot Nothing, Me.AMPM_Control.Text, ""))
    End Function

    Private Property FormatString As String
    Private Property MyBindControl As Windows.Forms.Control

    ''' <summary>
    ''' Nothing when the bound control is not a TextBox, which is also the only case where
    ''' HandleValidating is attached.
    ''' </summary>
    Private ReadOnly Property MyBox As Windows.Forms.TextBox
        Get
            If (TypeOf (MyBindControl) Is Windows.Forms.TextBox) Then
                Return DirectCast(MyBindControl, Windows.Forms.TextBox)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private ReadOnly Property MyLabel As Windows.Forms.Label
        Get
            If (TypeOf (MyBindControl) Is Windows.Forms.Label) Then
                Return DirectCast(MyBindControl, Windows.Forms.Label)
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Every assignment, even of the same value, raises PropertyChanged and repaints all controls
    ''' through SetControl.
    ''' </summary>
    Public Property DateValue As Date
        Get
            Return _dateValue
        End Get
        Set(value As Date)
            _dateValue = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DateValue"))
            Me.SetControl()
        End Set
    End Property
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private settingdate As Boolean = False
    Private Sub SetControl()
        Try
            Dim tempDate As Date = Date.MinValue
            If (Me.Initial = True) Then
                tempDate = Me.DateValue
            Else
                ' After the first display, DateValue's date part is joined with whatever the time
                ' controls currently show.
                tempDate = FENRIZALib.Conversion.CDateFromObj(Me.DateValue.ToString("MM/dd/yyyy") + " " + Me.GetTimeString())
            End If

            settingdate = True
            ' With the default "MM/dd/yyyy" the bound control shows only the date; the time lives
            ' in the separate controls.
            Dim dateString As String = tempDate.ToString(FormatString)
            If (TypeOf (MyBindControl) Is Windows.Forms.TextBox) Then
                DirectCast(MyBindControl, Windows.Forms.TextBox).Text = dateString
            ElseIf TypeOf (MyBindControl) Is Windows.Forms.Label Then
                DirectCast(MyBindControl, Windows.Forms.Label).Text = dateString
            End If

            If Me.Hours_Ten_Control IsNot Nothing Then
                ' "hh" and "tt" give 12-hour text and the designator, matching the 12-hour form
                ' the validating handlers produce.
                Me.Hours_Ten_Control.Text = tempDate.ToString("hh")
            End If
            If Me.Minutes_Ten_Control IsNot Nothing Then
                Me.Minutes_Ten_Control.Text = tempDate.ToString("mm")
            End If
            If Me.AMPM_Control IsNot Nothing Then
                Me.AMPM_Control.Text = tempDate.ToString("tt")
            End If
        Finally
            settingdate = False
            ' Set in Finally, so Initial clears even if formatting or conversion throws.
            Initial = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string for MinValue and MaxValue so placeholder dates are never displayed.
    ''' </summary>
    Private Function GetText(format As String) As String
        Dim tdate As String = String.Empty
        If (Me.DateValue > Date.MinValue AndAlso Me.DateValue < Date.MaxValue) Then
            tdate = Me.DateValue.ToString(format)
        End If
        Return tdate
    End Function
    ''' <summary>
    ''' Removing a handler that was never added does nothing, so this can run before any
    ''' subscription exists.
    ''' </summary>
    Private Sub RemoveHandlers()
        If (Me.MyBox IsNot Nothing) Then
            RemoveHandler (DirectCast(MyBindControl, System.Windows.Forms.TextBox)).Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidating)
        End If
        If TypeOf (Me.Hours_Ten_Control) Is Windows.Forms.TextBox Then
            RemoveHandler (DirectCast(Me.Hours_Ten_Control, Windows.Forms.TextBox)).Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidatingTimeHours)
        End If
        If TypeOf (Me.Minutes_Ten_Control) Is Windows.Forms.TextBox Then
            RemoveHandler (DirectCast(Me.Minutes_Ten_Control, Windows.Forms.TextBox)).Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidatingTimeMinutes)
        End If
        If Me.AMPM_Control IsNot Nothing Then
            RemoveHandler Me.AMPM_Control.Validating, New System.ComponentModel.CancelEventHandler(AddressOf HandleValidatingTimeHours)
        End If

    End Sub
    ''' <summary>
    ''' Shadows rather than overrides, so a call through a Component or IDisposable reference runs
    ''' the base Dispose instead of this one.
    ''' </summary>
    Public Shadows Sub Dispose()
        RemoveHandlers()
        MyBase.Site = Nothing
        Me.BindingContext = Nothing
        Me.MyBindControl = Nothing
        Me.Hours_Ten_Control = Nothing
        Me.Minutes_Ten_Control = Nothing
        Me.AMPM_Control = Nothing
        ' The DataBindings getter creates the collection if needed before it is cleared.
        DataBindings.Clear()
        _dataBindings = Nothing
    End Sub

    Public Property BindingContext As BindingContext Implements IBindableComponent.BindingContext
        Get
            ' Created on first access so binding works without a host form supplying a context.
            If _bindingContext Is Nothing Then
                _bindingContext = New BindingContext()
            End If
            Return _bindingContext
        End Get
        Set(value As BindingContext)

            _bindingContext = value
        End Set
    End Property
    Public ReadOnly Property DataBindings As ControlBindingsCollection Implements IBindableComponent.DataBindings
        Get
            If _dataBindings Is Nothing Then
                _dataBindings = New ControlBindingsCollection(CType(Me, IBindableComponent))
            End If
            Return _dataBindings
        End Get
    End Property

End Class
