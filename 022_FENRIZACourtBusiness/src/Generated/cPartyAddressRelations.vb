' Generated: the child collections (loaded by PartyAddressID) and the referenced objects of cPartyAddress.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyAddress
        ''' <summary>The cPartyAddresses that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyAddresses As cPartyAddresses
            Get
                Return TryCast(ParentCollection, cPartyAddresses)
            End Get
        End Property

    End Class

End Namespace
