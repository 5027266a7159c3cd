' Generated: the child collections (loaded by CourtTypeCourtResultReportID) and the referenced objects of cCourtTypeCourtResultReport.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeCourtResultReport
        ''' <summary>The cCourtTypeCourtResultReports that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypeCourtResultReports As cCourtTypeCourtResultReports
            Get
                Return TryCast(ParentCollection, cCourtTypeCourtResultReports)
            End Get
        End Property

    End Class

End Namespace
