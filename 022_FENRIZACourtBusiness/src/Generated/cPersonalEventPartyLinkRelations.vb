' Generated: the child collections (loaded by PersonalEventPartyLinkID) and the referenced objects of cPersonalEventPartyLink.
Namespace FENRIZA.Court.Business

    Partial Public Class cPersonalEventPartyLink
        ''' <summary>The cPersonalEventPartyLinks that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPersonalEventPartyLinks As cPersonalEventPartyLinks
            Get
                Return TryCast(ParentCollection, cPersonalEventPartyLinks)
            End Get
        End Property

    End Class

End Namespace
