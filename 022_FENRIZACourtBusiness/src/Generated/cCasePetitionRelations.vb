' Generated: the child collections (loaded by CasePetitionID) and the referenced objects of cCasePetition.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePetition
        ''' <summary>The cCasePetitions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePetitions As cCasePetitions
            Get
                Return TryCast(ParentCollection, cCasePetitions)
            End Get
        End Property

    End Class

End Namespace
