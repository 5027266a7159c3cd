' Generated: the child collections (loaded by CaseChargeSpecialSentenceProvisionID) and the referenced objects of cCaseChargeSpecialSentenceProvision.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeSpecialSentenceProvision
        ''' <summary>The cCaseChargeSpecialSentenceProvisions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeSpecialSentenceProvisions As cCaseChargeSpecialSentenceProvisions
            Get
                Return TryCast(ParentCollection, cCaseChargeSpecialSentenceProvisions)
            End Get
        End Property

    End Class

End Namespace
