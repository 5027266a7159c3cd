' Generated: the child collections (loaded by PartyMarriageID) and the referenced objects of cPartyMarriage.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyMarriage
        ''' <summary>The cPartyMarriages that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyMarriages As cPartyMarriages
            Get
                Return TryCast(ParentCollection, cPartyMarriages)
            End Get
        End Property

    End Class

End Namespace
