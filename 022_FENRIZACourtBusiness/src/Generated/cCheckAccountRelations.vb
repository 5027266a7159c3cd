' Generated: the child collections (loaded by CheckAccountID) and the referenced objects of cCheckAccount.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheckAccount
        ''' <summary>The cCheckAccounts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCheckAccounts As cCheckAccounts
            Get
                Return TryCast(ParentCollection, cCheckAccounts)
            End Get
        End Property

    End Class

End Namespace
