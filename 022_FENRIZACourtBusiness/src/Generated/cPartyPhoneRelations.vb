' Generated: the child collections (loaded by PartyPhoneID) and the referenced objects of cPartyPhone.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyPhone
        ''' <summary>The cPartyPhones that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyPhones As cPartyPhones
            Get
                Return TryCast(ParentCollection, cPartyPhones)
            End Get
        End Property

    End Class

End Namespace
