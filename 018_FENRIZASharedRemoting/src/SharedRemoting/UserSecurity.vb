' Stand-in for the product's missing FENRIZA.SharedRemoting library: the signed-in user
' and the rights of that user's role.
Namespace FENRIZA.SharedRemoting

    Public Class UserSecurity
        Public Property PartyID As Integer
        Public Property PartyTrackerID As Integer
        Public Property RoleID As Integer
        Public Property UserLogin As String = ""
        Public Property UserName As String = ""
        Public Property LoginHistoryID As Integer
        Public Property Rights As New FENRIZALib.FENRIZARights
    End Class

End Namespace
