' Generated: the child collections (loaded by CaseChargeRecommendationID) and the referenced objects of cCaseChargeRecommendation.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeRecommendation
        ''' <summary>The cCaseChargeRecommendations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseChargeRecommendations As cCaseChargeRecommendations
            Get
                Return TryCast(ParentCollection, cCaseChargeRecommendations)
            End Get
        End Property

    End Class

End Namespace
