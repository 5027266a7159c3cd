''' <summary>
''' An agency or officer as the data part reads it by party type.
''' </summary>
Public Class cParty
    Public Property PartyID As Integer
    Public Property PartyCode As String = String.Empty
    Public Property DisplayName As String = String.Empty
    Public Property PrimaryPartyType As String = String.Empty
    Public Property UserLogin As String = String.Empty
    Public Property BadgeNumber As String = String.Empty
End Class

Public Class cPartys
    Inherits List(Of cParty)
End Class
