Public Class frmShowCalendar

  Private _date As Date = DateTime.Now
  Private _title As String = "Select Date"

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    SetupCalendar()
  End Sub

  Public Sub New(ByVal pdate As Date, ByVal title As String)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _date = pdate
    ' Fields are set before SetupCalendar, which copies them into the calendar control.
    _title = title
    SetupCalendar()
  End Sub

  Private Sub SetupCalendar()
    ucCalendar.Calendar.SelectedDate = _date
    ucCalendar.Title = _title
    AddHandler ucCalendar.Done, AddressOf HandleDone
    AddHandler ucCalendar.Cancel, AddressOf HandleCancel
  End Sub

  Private Sub RemoveHandlers()
    RemoveHandler ucCalendar.Done, AddressOf HandleDone
    RemoveHandler ucCalendar.Cancel, AddressOf HandleCancel
  End Sub

  ReadOnly Property SelectedDate() As Date
    Get
      Return ucCalendar.Calendar.Value
    End Get
  End Property

  Private Sub HandleDone(ByVal sender As Object, ByVal e As EventArgs)
    ' Handlers come off first, so later Done or Cancel events are ignored. Setting DialogResult
    ' then closes the modal form.
    RemoveHandlers()

    DialogResult = Windows.Forms.DialogResult.OK
  End Sub

  Private Sub HandleCancel(ByVal sender As Object, ByVal e As EventArgs)
    RemoveHandlers()

    DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub

End Class
