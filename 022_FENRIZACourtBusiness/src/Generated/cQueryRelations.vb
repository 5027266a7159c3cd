' Generated: the child collections (loaded by QueryID) and the referenced objects of cQuery.
Namespace FENRIZA.Court.Business

    Partial Public Class cQuery
        Private _CourtTypeQueries As cCourtTypeQueries

        <ForeignKeyTable("tblCourtTypeQuery")>
        Public ReadOnly Property CourtTypeQueries As cCourtTypeQueries
            Get
                Return ChildList(_CourtTypeQueries, Me)
            End Get
        End Property

        Private _QueryActions As cQueryActions

        <ForeignKeyTable("tblQueryAction")>
        Public ReadOnly Property QueryActions As cQueryActions
            Get
                Return ChildList(_QueryActions, Me)
            End Get
        End Property

        Private _QueryFields As cQueryFields

        <ForeignKeyTable("tblQueryField")>
        Public ReadOnly Property QueryFields As cQueryFields
            Get
                Return ChildList(_QueryFields, Me)
            End Get
        End Property

        ''' <summary>The cQueries that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentQueries As cQueries
            Get
                Return TryCast(ParentCollection, cQueries)
            End Get
        End Property

    End Class

End Namespace
