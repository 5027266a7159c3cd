' Lists a case's jail bookings in a grid and shows the selected one in a detail control. Setting
' CaseObject reloads the grid, and each row keeps its booking in UserData so a selection change
' can pass it to the detail control.
Imports FENRIZA.Court.Business
Imports CourtGlobal

Public Class ucJailBookings

    Private _case As FENRIZA.Court.Business.cCase
    Public Property CaseObject() As FENRIZA.Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCase)
            _case = Value
            ' The assignment must come first, because LoadBookings reads _case.CaseID.
            Me.SetupDisplay()
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal pCase As cCase)
        Me.New()
        Me.CaseObject = pCase

    End Sub

    Public Sub SetupDisplay()
        LoadBookings()
    End Sub

    Private Sub LoadBookings()
        Dim intCount As Integer = 0
        Dim jailBookings As New cJailBookings(Database, Globals)
        ' Cutting the grid back to its fixed header rows clears earlier bookings, so a reload does
        ' not append duplicates.
        fgBookings.Rows.Count = fgBookings.Rows.Fixed
        jailBookings.LoadByCaseID(_case.CaseID)

        For Each jailBooking As cJailBooking In jailBookings
            intCount += 1
            Dim row As C1.Win.C1FlexGrid.Row = fgBookings.Rows.Add
            row(0) = jailBooking.BookingNumber
            row(1) = Trim(jailBooking.LastName) + ", " + Trim(jailBooking.FirstName)
            row(2) = jailBooking.DateTimeIn.ToShortDateString()
            row(3) = jailBooking.UpdateType
            row(4) = jailBooking.RawImportData
            row.UserData = jailBooking
        Next
        ' Row 1 is selected only when a booking was added, so the detail control starts on it.
        If fgBookings.Rows.Count > fgBookings.Rows.Fixed Then
            fgBookings.Select(1, 0)
        End If
    End Sub

    Private Sub fgBookings_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgBookings.AfterSelChange
        ' Skips selections whose top row is beyond the grid's rows.
        If e.NewRange.r1 < fgBookings.Rows.Count Then

            Dim row As C1.Win.C1FlexGrid.Row = fgBookings.Rows.Item(e.NewRange.r1)
            UcJailBookingDetail1.JailBooking = CType(row.UserData, cJailBooking)
        End If
    End Sub
End Class
