' Generated: the child collections (loaded by CasePartyRelationshipID) and the referenced objects of cCasePartyRelationship.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePartyRelationship
        ''' <summary>The cCasePartyRelationships that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePartyRelationships As cCasePartyRelationships
            Get
                Return TryCast(ParentCollection, cCasePartyRelationships)
            End Get
        End Property

    End Class

End Namespace
