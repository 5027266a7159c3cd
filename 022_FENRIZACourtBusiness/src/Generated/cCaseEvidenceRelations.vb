' Generated: the child collections (loaded by CaseEvidenceID) and the referenced objects of cCaseEvidence.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseEvidence
        Private _Evidence As cEvidence

        ''' <summary>The cEvidence of EvidenceID, loaded on first use.</summary>
        Public ReadOnly Property Evidence As cEvidence
            Get
                If _Evidence Is Nothing OrElse _Evidence.ID <> EvidenceID Then
                    _Evidence = New cEvidence(_DB)
                    If EvidenceID <= 0 OrElse _Evidence.Load(EvidenceID) = 0 Then _Evidence = Nothing
                End If
                Return _Evidence
            End Get
        End Property

        ''' <summary>The cCaseEvidences that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseEvidences As cCaseEvidences
            Get
                Return TryCast(ParentCollection, cCaseEvidences)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
