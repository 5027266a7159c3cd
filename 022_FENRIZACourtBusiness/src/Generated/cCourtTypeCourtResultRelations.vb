' Generated: the child collections (loaded by CourtTypeCourtResultID) and the referenced objects of cCourtTypeCourtResult.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeCourtResult
        Private _CourtTypeCourtResultReports As cCourtTypeCourtResultReports

        <ForeignKeyTable("tblCourtTypeCourtResultReport")>
        Public ReadOnly Property CourtTypeCourtResultReports As cCourtTypeCourtResultReports
            Get
                Return ChildList(_CourtTypeCourtResultReports, Me)
            End Get
        End Property

        ''' <summary>The cCourtTypeCourtResults that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypeCourtResults As cCourtTypeCourtResults
            Get
                Return TryCast(ParentCollection, cCourtTypeCourtResults)
            End Get
        End Property

    End Class

End Namespace
