''' <summary>
''' Shows a titled Calendar with Done and Cancel buttons and turns button clicks and date selection
''' into Done or Cancel events for the host. Each constructor sets the title label, creates the
''' Calendar and adds it to MainPanel. Resizing MainPanel keeps the Calendar centred horizontally.
''' The colour properties pass their values on to the Calendar.
''' </summary>
Public Class ucCalendar
    Public Event Done As EventHandler
    Public Event Cancel As EventHandler
    Private WithEvents _calendar As Calendar = Nothing
    Public Property Calendar() As Calendar
        Get
            Return _calendar
        End Get
        Set(ByVal value As Calendar)
            ' Because _calendar is WithEvents, assigning here moves the SelectedDateChanged
            ' handler to the new instance; putting it into MainPanel is left to the caller, as the
            ' constructors do.
            _calendar = value
        End Set
    End Property
    Sub New(currentDate As DateTime, title As String)
        InitializeComponent()
        Me.Label1.Text = title
        Me.Calendar = New Calendar(currentDate)
        Me.MainPanel.Controls.Add(Me.Calendar)
    End Sub
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Label1.Text = "Select Date"
        Me.Calendar = New Calendar(DateTime.Now)
        Me.MainPanel.Controls.Add(Me.Calendar)
    End Sub

    Private Sub Done_Click(sender As Object, e As EventArgs) Handles DoneButton.Click
        RaiseEvent Done(sender, e)
    End Sub
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        RaiseEvent Cancel(sender, e)
    End Sub
    Private Sub Calendar_Resize(sender As Object, e As EventArgs) Handles MainPanel.Resize
        If Not Me.Calendar Is Nothing Then
            ' Only X changes: a 300-wide panel and a 200-wide calendar give 150 - 100 = 50, and Y
            ' stays as it was.
            Me.Calendar.Location = New System.Drawing.Point(Math.Round((Me.MainPanel.ClientSize.Width / 2) - (Me.Calendar.Width / 2), 0), Me.Calendar.Location.Y)
        End If
    End Sub
    Public Property Title() As String
        Get
            Return Me.Label1.Text
        End Get
        Set(ByVal value As String)
            Me.Label1.Text = value
        End Set
    End Property
    Private Sub _calendar_SelectedDateChanged(sender As Object, e As EventArgs) Handles _calendar.SelectedDateChanged
        ' Picking a date ends selection like Done, but the sender is this control rather than the
        ' clicked button.
        RaiseEvent Done(Me, EventArgs.Empty)
    End Sub
    <System.ComponentModel.Browsable(True),
   System.ComponentModel.Category("Color Settings"),
   System.ComponentModel.Description("")>
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.BackColor = Value
            If Not Me.Calendar Is Nothing Then
                Me.Calendar.BackColor = Value
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(True),
 System.ComponentModel.Category("Color Settings"),
 System.ComponentModel.Description("")>
    Public Property DayBackColor() As System.Drawing.Color
        Get
            Return Me.Calendar.DayBackcolor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If Not Me.Calendar Is Nothing Then
                Me.Calendar.DayBackcolor = Value
            End If
        End Set
    End Property

End Class
