' Generated: the child collections (loaded by EscrowAccountID) and the referenced objects of cEscrowAccount.
Namespace FENRIZA.Court.Business

    Partial Public Class cEscrowAccount
        ''' <summary>The cEscrowAccounts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEscrowAccounts As cEscrowAccounts
            Get
                Return TryCast(ParentCollection, cEscrowAccounts)
            End Get
        End Property

    End Class

End Namespace
