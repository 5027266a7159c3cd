' A review control built from a booking case, which sets an instruction heading according to the
' case status.
Imports FENRIZA.Court.Business

Public Class ucJailReview

#Region " Private Members "

    '[5/26/2011]
    Private WithEvents _searchResults As FENRIZA.Court.CivilTraffic.ucPartyLookup
    ''' <summary>
    ''' True only while SetupDisplay runs, and reset to False at its end.
    ''' </summary>
    Private _loading As Boolean

#End Region

    Public Sub New(ByVal pcBooking As FENRIZA.Court.Business.cCase)

        MyBase.new(pcBooking.ToBaseItem)

        'This call is required by the Windows Designer.
        InitializeComponent()

        Call SetupDisplay()

        ' The match ignores case, so "WarrantP" also matches; any other status leaves the label
        ' text unchanged.
        If String.Compare(pcBooking.CaseStatus, "warrantp", True) = 0 Then
            Me.lblInstruction.Text = "Manual Intervention Required for Warrant Case:"
        ElseIf String.Compare(pcBooking.CaseStatus, "bookingp", True) = 0 Then
            Me.lblInstruction.Text = "The following items need to be addressed prior to allowing this booking to be accepted as an open case:"
        End If

    End Sub
#Region " Private Members "

    Private Sub SetupDisplay()

        _loading = True

        _loading = False
    End Sub

#End Region

End Class
