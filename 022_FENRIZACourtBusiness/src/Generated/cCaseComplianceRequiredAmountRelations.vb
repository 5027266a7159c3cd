' Generated: the child collections (loaded by CaseComplianceRequiredAmountID) and the referenced objects of cCaseComplianceRequiredAmount.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseComplianceRequiredAmount
        ''' <summary>The cCaseComplianceRequiredAmounts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseComplianceRequiredAmounts As cCaseComplianceRequiredAmounts
            Get
                Return TryCast(ParentCollection, cCaseComplianceRequiredAmounts)
            End Get
        End Property

    End Class

End Namespace
