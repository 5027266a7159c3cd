' What 010's new case and jail screens look up through the globals: a party by driver's
' licence number, and a jail booking with its inmate, charges and documents.
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal
        ''' <summary>The party that holds the driver's licence number (the latest one entered); Nothing when none does.</summary>
        Public Function GetPartyFromSvcByDLNumber(ByVal pDLNumber As String) As cParty
            If String.IsNullOrWhiteSpace(pDLNumber) Then Return Nothing
            Dim lID As Integer = CIntFromObj(Scalar(Database, "SELECT TOP 1 PartyID FROM tblParty WHERE DriversLicenseNumber = @DL ORDER BY PartyID DESC", "@DL", pDLNumber.Trim))
            If lID = 0 Then Return Nothing
            Dim lParty As New cParty(Database, Me)
            If lParty.Load(lID) = 0 Then Return Nothing
            Return lParty
        End Function

        ''' <summary>The jail booking of the number (tblJailBooking and its charges and documents); Nothing when there is none.</summary>
        Public Function GetJailEntityByBookingNumber(ByVal pBookingNumber As String) As FENRIZA.BMDTOs.BookingDTO
            If String.IsNullOrWhiteSpace(pBookingNumber) Then Return Nothing
            Dim lBookings As DataTable = Table(Database, "SELECT TOP 1 JailBookingID, BookingNumber, DateTimeIn, LastName, FirstName, MiddleName FROM tblJailBooking WHERE BookingNumber = @Number ORDER BY JailBookingID DESC", "@Number", pBookingNumber.Trim)
            If lBookings.Rows.Count = 0 Then Return Nothing
            Dim lRow As DataRow = lBookings.Rows(0)
            Dim lID As Integer = CIntFromObj(lRow("JailBookingID"))
            Dim lBooking As New FENRIZA.BMDTOs.BookingDTO With {.BookingNumber = CStrFromObj(lRow("BookingNumber")), .DateTimeIn = CDateFromObj(lRow("DateTimeIn")),
                .Inmate = New FENRIZA.BMDTOs.InmateDTO With {.LastName = CStrFromObj(lRow("LastName")), .FirstName = CStrFromObj(lRow("FirstName")), .MiddleName = CStrFromObj(lRow("MiddleName"))}}
            For Each lCharge As DataRow In Table(Database, "SELECT Statute, OffenseDescription FROM tblJailBookingCharge WHERE JailBookingID = @ID ORDER BY JailBookingChargeID", "@ID", lID).Rows
                lBooking.Charges.Add(New FENRIZA.BMDTOs.ChargeDTO With {.Statute = CStrFromObj(lCharge("Statute")), .OffenseDescription = CStrFromObj(lCharge("OffenseDescription"))})
            Next
            For Each lDocument As DataRow In Table(Database, "SELECT Description FROM tblJailBookingDocument WHERE JailBookingID = @ID ORDER BY JailBookingDocumentID", "@ID", lID).Rows
                lBooking.Documents.Add(New FENRIZA.BMDTOs.DocumentDTO With {.Description = CStrFromObj(lDocument("Description"))})
            Next
            Return lBooking
        End Function
    End Class

End Namespace
