' Generated: the child collections (loaded by CaseBondActionTakenTransactionID) and the referenced objects of cCaseBondActionTakenTransaction.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBondActionTakenTransaction
        ''' <summary>The cCaseBondActionTakenTransactions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseBondActionTakenTransactions As cCaseBondActionTakenTransactions
            Get
                Return TryCast(ParentCollection, cCaseBondActionTakenTransactions)
            End Get
        End Property

    End Class

End Namespace
