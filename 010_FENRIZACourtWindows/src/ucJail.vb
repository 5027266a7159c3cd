''' <summary>
''' Shows the jail booking for a court case. Init stores the case and calls ReLoad, which looks up
''' the booking by the case's booking number (or clears it when there is no case) and then calls
''' ShowData. ShowData fills the labels and both grids from _jailData, the state shared by loading
''' and display.
''' </summary>
Public Class ucJail
    Private _case As Business.cCase
    Private _jailData As BMDTOs.BookingDTO = Nothing
    Public Sub Init(pcCase As Court.Business.cCase)
        _case = pcCase
        ReLoad()
    End Sub
    Public Sub ReLoad()
        If _case Is Nothing Then
            _jailData = Nothing
        Else
            _jailData = CourtGlobal.Globals.GetJailEntityByBookingNumber(_case.BookingNumber)
        End If
        ShowData()
    End Sub
    Public Sub ShowData()
        lblBookingNumber.Text = String.Empty
        lblDateTimeIn.Text = String.Empty
        lblInMate.Text = String.Empty

        ' Keeping only the header row clears earlier data, so repeated calls don't pile up
        ' duplicate rows.
        fgCharges.Rows.Count = 1
        fgDocuments.Rows.Count = 1

        If _jailData Is Nothing Then
        Else
            lblBookingNumber.Text = _jailData.BookingNumber
            lblDateTimeIn.Text = _jailData.DateTimeIn.ToString("MM/dd/yyyy hh:mm tt")
            If _jailData.Inmate Is Nothing Then
            Else
                lblInMate.Text = _jailData.Inmate.LastName & ", " & _jailData.Inmate.FirstName & " " & _jailData.Inmate.MiddleName
            End If
            Dim i As Integer = 0
            For Each o As BMDTOs.ChargeDTO In _jailData.Charges
                ' The row number is one-based: the third charge shows "3".
                i = i + 1
                Dim rowX As C1.Win.C1FlexGrid.Row = fgCharges.Rows.Add()
                rowX.Item(0) = i.ToString
                rowX.Item(1) = o.Statute
                rowX.Item(2) = o.OffenseDescription
                ' Each charge row carries its DTO in UserData. Document rows do not.
                rowX.UserData = o
            Next
            i = 0
            For Each d As BMDTOs.DocumentDTO In _jailData.Documents
                i = i + 1
                Dim rowX As C1.Win.C1FlexGrid.Row = fgDocuments.Rows.Add()
                rowX.Item(0) = i.ToString
                rowX.Item(1) = d.DocketCode
                rowX.Item(2) = d.Description
            Next
        End If
    End Sub
End Class
