' Generated: the child collections (loaded by CaseEventCasePartyID) and the referenced objects of cCaseEventCaseParty.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseEventCaseParty
        ''' <summary>The cCaseEventCaseParties that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseEventCaseParties As cCaseEventCaseParties
            Get
                Return TryCast(ParentCollection, cCaseEventCaseParties)
            End Get
        End Property

    End Class

End Namespace
