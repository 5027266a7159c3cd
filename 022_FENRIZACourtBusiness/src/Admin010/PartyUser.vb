' What the user login screen of the main program (010, ucPartyUserInfo) shows of a party: how many
' times the user has logged in.
Namespace FENRIZA.Court.Business

    Partial Public Class cParty
        Public ReadOnly Property UserLoginCount As Integer
            Get
                Return LoginCount
            End Get
        End Property
    End Class

End Namespace
