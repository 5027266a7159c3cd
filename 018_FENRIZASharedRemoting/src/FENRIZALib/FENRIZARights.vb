' Stand-in for the product's missing FENRIZALib library: a role's rights.
Namespace FENRIZALib

    Public Class FENRIZARights
        Public Property RoleName As String = ""
    End Class

End Namespace
