' Generated: the child collections (loaded by CaseChargeProbationSanctionID) and the referenced objects of cCaseChargeProbationSanction.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeProbationSanction
        ''' <summary>The cCaseChargeProbationSanctions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeProbationSanctions As cCaseChargeProbationSanctions
            Get
                Return TryCast(ParentCollection, cCaseChargeProbationSanctions)
            End Get
        End Property

    End Class

End Namespace
