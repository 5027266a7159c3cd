' Generated: the child collections (loaded by CasePetitionCaseProcessActionID) and the referenced objects of cCasePetitionCaseProcessAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePetitionCaseProcessAction
        ''' <summary>The cCasePetitionCaseProcessActions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePetitionCaseProcessActions As cCasePetitionCaseProcessActions
            Get
                Return TryCast(ParentCollection, cCasePetitionCaseProcessActions)
            End Get
        End Property

    End Class

End Namespace
