' What the scanning screens and the case screens ask of a case's or a batch's dockets and of a court type.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDockets

        ''' <summary>The docket of that ID (CaseDocketID), as the screens read it; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pCaseDocketID As Integer) As cCaseDocket
            Get
                Return GetByCaseDocketID(pCaseDocketID)
            End Get
        End Property

    End Class

    Partial Public Class cCourtType

        ''' <summary>The court type's code, as the scanning grid shows a case's court type and reads it back.</summary>
        Public Overrides Function ToString() As String
            Return CourtType
        End Function

    End Class

End Namespace
