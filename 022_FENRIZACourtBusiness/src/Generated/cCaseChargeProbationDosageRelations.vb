' Generated: the child collections (loaded by CaseChargeProbationDosageID) and the referenced objects of cCaseChargeProbationDosage.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeProbationDosage
        ''' <summary>The cCaseChargeProbationDosages that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeProbationDosages As cCaseChargeProbationDosages
            Get
                Return TryCast(ParentCollection, cCaseChargeProbationDosages)
            End Get
        End Property

    End Class

End Namespace
