' Generated: the child collections (loaded by EvidenceTypeID) and the referenced objects of cEvidenceType.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvidenceType
        ''' <summary>The cEvidenceTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEvidenceTypes As cEvidenceTypes
            Get
                Return TryCast(ParentCollection, cEvidenceTypes)
            End Get
        End Property

    End Class

End Namespace
