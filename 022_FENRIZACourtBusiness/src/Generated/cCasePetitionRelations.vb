' Generated: the child collections (loaded by CasePetitionID) and the referenced objects of cCasePetition.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePetition
        Private _CasePetitionAttributes As cCasePetitionAttributes

        <ForeignKeyTable("tblCasePetitionAttribute")>
        Public ReadOnly Property CasePetitionAttributes As cCasePetitionAttributes
            Get
                Return ChildList(_CasePetitionAttributes, Me)
            End Get
        End Property

        Private _CasePetitionCaseDockets As cCasePetitionCaseDockets

        <ForeignKeyTable("tblCasePetitionCaseDocket")>
        Public ReadOnly Property CasePetitionCaseDockets As cCasePetitionCaseDockets
            Get
                Return ChildList(_CasePetitionCaseDockets, Me)
            End Get
        End Property

        ''' <summary>The cCasePetitions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePetitions As cCasePetitions
            Get
                Return TryCast(ParentCollection, cCasePetitions)
            End Get
        End Property

    End Class

End Namespace
