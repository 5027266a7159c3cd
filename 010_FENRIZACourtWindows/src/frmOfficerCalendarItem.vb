' Shows a calendar-item control for one officer and availability range inside a dialog, filling
' pnlMain. Callers set Officer and DateRange before the form loads. On Load, CalendarItemControl
' builds the control from those values, and its CloseMe event ends the dialog with OK.
Imports FENRIZA.Court.Business

Public Class frmOfficerCalendarItem

    Public Sub New()

        Me._ucOfficerCalendarItem = Nothing
        Me.Officer = Nothing
        Me.DateRange = Nothing

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

    Private WithEvents _ucOfficerCalendarItem As ucOfficerCalendarItem

    Public ReadOnly Property CalendarItemControl() As ucOfficerCalendarItem

        Get
            ' The control is built only on first access, so later changes to Officer or DateRange
            ' do not reach it.
            If _ucOfficerCalendarItem Is Nothing Then
                _ucOfficerCalendarItem = New ucOfficerCalendarItem
                _ucOfficerCalendarItem.Officer = Me.Officer

                _ucOfficerCalendarItem.PartyAvailability = Me.DateRange
                ' Without a date range, BaseDate is not set.
                If Me.DateRange IsNot Nothing Then
                    _ucOfficerCalendarItem.BaseDate = Me.DateRange.StartDateTime.Date
                End If

                _ucOfficerCalendarItem.Dock = DockStyle.Fill
                Me.pnlMain.Controls.Add(_ucOfficerCalendarItem)
            End If

            Return _ucOfficerCalendarItem
        End Get
    End Property

    Public Property Officer() As cParty

    Public Property DateRange() As FENRIZAPartyAvailability

    Private Sub frmOfficerCalendarItem_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Officer = Nothing
    End Sub

    Private Sub frmOfficerCalendarItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CalendarItemControl.Visible = True
    End Sub


    Private Sub _ucOfficerCalendarItem_CloseMe(sender As Object, e As EventArgs) Handles _ucOfficerCalendarItem.CloseMe
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
