' Generated: the child collections (loaded by CasePetitionCaseDocketID) and the referenced objects of cCasePetitionCaseDocket.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePetitionCaseDocket
        ''' <summary>The cCasePetitionCaseDockets that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePetitionCaseDockets As cCasePetitionCaseDockets
            Get
                Return TryCast(ParentCollection, cCasePetitionCaseDockets)
            End Get
        End Property

    End Class

End Namespace
