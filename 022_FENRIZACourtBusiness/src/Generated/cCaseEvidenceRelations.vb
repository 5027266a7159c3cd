' Generated: the child collections (loaded by CaseEvidenceID) and the referenced objects of cCaseEvidence.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseEvidence
        Private _Evidence As cEvidence

        ''' <summary>The cEvidence of EvidenceID, loaded on first use.</summary>
        Public ReadOnly Property Evidence As cEvidence
            Get
                If _Evidence Is Nothing OrElse _Evidence.ID <> EvidenceID Then
                    _Evidence = New cEvidence(_DB)
                    If EvidenceID <= 0 OrElse Not _Evidence.Load(EvidenceID) Then _Evidence = Nothing
                End If
                Return _Evidence
            End Get
        End Property

    End Class

End Namespace
