' Generated: the child collections (loaded by CourtTypeQueryID) and the referenced objects of cCourtTypeQuery.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeQuery
        ''' <summary>The cCourtTypeQueries that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypeQueries As cCourtTypeQueries
            Get
                Return TryCast(ParentCollection, cCourtTypeQueries)
            End Get
        End Property

    End Class

End Namespace
