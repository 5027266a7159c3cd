' Generated: the child collections (loaded by EfilePartyID) and the referenced objects of cEfileParty.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfileParty
        ''' <summary>The cEfilePartys that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEfilePartys As cEfilePartys
            Get
                Return TryCast(ParentCollection, cEfilePartys)
            End Get
        End Property

    End Class

End Namespace
