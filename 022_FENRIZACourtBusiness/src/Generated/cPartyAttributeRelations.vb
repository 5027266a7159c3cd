' Generated: the child collections (loaded by PartyAttributeID) and the referenced objects of cPartyAttribute.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyAttribute
        ''' <summary>The cPartyAttributes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyAttributes As cPartyAttributes
            Get
                Return TryCast(ParentCollection, cPartyAttributes)
            End Get
        End Property

    End Class

End Namespace
