' Generated: the child collections (loaded by PartyRelationshipID) and the referenced objects of cPartyRelationship.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyRelationship
        ''' <summary>The cPartyRelationships that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyRelationships As cPartyRelationships
            Get
                Return TryCast(ParentCollection, cPartyRelationships)
            End Get
        End Property

    End Class

End Namespace
