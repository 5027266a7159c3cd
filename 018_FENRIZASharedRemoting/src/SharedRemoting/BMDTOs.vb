' The product's data transfer objects of the jail interface
' (FENRIZA.BMDTOs): a booking with its inmate, charges and documents, as ucJail shows it.
Namespace FENRIZA.BMDTOs

    Public Class BookingDTO
        Public Property BookingNumber As String = ""
        Public Property DateTimeIn As Date
        Public Property Inmate As InmateDTO
        Public Property Charges As New List(Of ChargeDTO)
        Public Property Documents As New List(Of DocumentDTO)
    End Class

    Public Class InmateDTO
        Public Property LastName As String = ""
        Public Property FirstName As String = ""
        Public Property MiddleName As String = ""
    End Class

    Public Class ChargeDTO
        Public Property Statute As String = ""
        Public Property OffenseDescription As String = ""
    End Class

    Public Class DocumentDTO
        Public Property DocketCode As String = ""
        Public Property Description As String = ""
    End Class

End Namespace
