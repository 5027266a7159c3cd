' Generated: the child collections (loaded by CaseChargeSentenceProvisionID) and the referenced objects of cCaseChargeSentenceProvision.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeSentenceProvision
        ''' <summary>The cCaseChargeSentenceProvisions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeSentenceProvisions As cCaseChargeSentenceProvisions
            Get
                Return TryCast(ParentCollection, cCaseChargeSentenceProvisions)
            End Get
        End Property

    End Class

End Namespace
