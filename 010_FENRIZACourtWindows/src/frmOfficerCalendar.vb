''' <summary>
''' Shows the officer calendar. CalendarControl creates a ucOfficerCalendar on first access, docks
''' it to fill pnlMain and caches it. The Load handler touches it so that it exists and sits in
''' front.
''' </summary>
Public Class frmOfficerCalendar

#Region " Class Members "

    Private _ucOfficerCalendar As ucOfficerCalendar = Nothing

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Properties "

    Private ReadOnly Property CalendarControl() As FENRIZA.Court.Windows.ucOfficerCalendar
        Get
            ' Built only once; later reads return the cached instance.
            If _ucOfficerCalendar Is Nothing Then
                _ucOfficerCalendar = New FENRIZA.Court.Windows.ucOfficerCalendar
                _ucOfficerCalendar.Dock = DockStyle.Fill
                pnlMain.Controls.Add(_ucOfficerCalendar)
            End If
            Return _ucOfficerCalendar
        End Get
    End Property

#End Region

#Region " Methods "

    Private Sub frmOfficerCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CalendarControl.BringToFront()
    End Sub

#End Region

End Class
