' Generated: the child collections (loaded by CaseBondActionTakenID) and the referenced objects of cCaseBondActionTaken.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBondActionTaken
        Private _CaseBondActionTakenTransactions As cCaseBondActionTakenTransactions

        <ForeignKeyTable("tblCaseBondActionTakenTransaction")>
        Public ReadOnly Property CaseBondActionTakenTransactions As cCaseBondActionTakenTransactions
            Get
                Return ChildList(_CaseBondActionTakenTransactions, Me)
            End Get
        End Property

    End Class

End Namespace
