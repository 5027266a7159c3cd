' Generated: the child collections (loaded by CaseChargeProbationConditionID) and the referenced objects of cCaseChargeProbationCondition.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeProbationCondition
        ''' <summary>The cCaseChargeProbationConditions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeProbationConditions As cCaseChargeProbationConditions
            Get
                Return TryCast(ParentCollection, cCaseChargeProbationConditions)
            End Get
        End Property

    End Class

End Namespace
