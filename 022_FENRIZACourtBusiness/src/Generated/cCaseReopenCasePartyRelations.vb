' Generated: the child collections (loaded by CaseReopenCasePartyID) and the referenced objects of cCaseReopenCaseParty.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseReopenCaseParty
        ''' <summary>The cCaseReopenCasePartys that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseReopenCasePartys As cCaseReopenCasePartys
            Get
                Return TryCast(ParentCollection, cCaseReopenCasePartys)
            End Get
        End Property

    End Class

End Namespace
