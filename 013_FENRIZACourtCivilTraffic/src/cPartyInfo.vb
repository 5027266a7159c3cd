''' <summary>
''' Holds a party ID and case party type pair, starting as 0 and an empty string rather than
''' Nothing, so readers need no null check on the type.
''' </summary>
Public Class cPartyInfo

    Public Sub New()

        Me.PartyID = 0
        Me.CasePartyType = String.Empty

    End Sub
    Private _PartyID As Integer
    Public Property PartyID() As Integer
        Get
            Return _PartyID
        End Get
        Set(ByVal value As Integer)
            _PartyID = value
        End Set
    End Property

    Private _CasePartyType As String
    Public Property CasePartyType() As String
        Get
            Return _CasePartyType
        End Get
        Set(ByVal value As String)
            _CasePartyType = value
        End Set
    End Property
End Class
