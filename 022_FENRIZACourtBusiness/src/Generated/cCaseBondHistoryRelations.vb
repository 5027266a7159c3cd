' Generated: the child collections (loaded by CaseBondHistoryID) and the referenced objects of cCaseBondHistory.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBondHistory
        ''' <summary>The cCaseBondHistories that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseBondHistories As cCaseBondHistories
            Get
                Return TryCast(ParentCollection, cCaseBondHistories)
            End Get
        End Property

    End Class

End Namespace
