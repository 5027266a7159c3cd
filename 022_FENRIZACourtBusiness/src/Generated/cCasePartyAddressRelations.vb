' Generated: the child collections (loaded by CasePartyAddressID) and the referenced objects of cCasePartyAddress.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePartyAddress
        Private _PartyAddress As cPartyAddress

        ''' <summary>The cPartyAddress of PartyAddressID, loaded on first use.</summary>
        Public ReadOnly Property PartyAddress As cPartyAddress
            Get
                If _PartyAddress Is Nothing OrElse _PartyAddress.ID <> PartyAddressID Then
                    _PartyAddress = New cPartyAddress(_DB)
                    If PartyAddressID <= 0 OrElse _PartyAddress.Load(PartyAddressID) = 0 Then _PartyAddress = Nothing
                End If
                Return _PartyAddress
            End Get
        End Property

        ''' <summary>The cCasePartyAddresses that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePartyAddresses As cCasePartyAddresses
            Get
                Return TryCast(ParentCollection, cCasePartyAddresses)
            End Get
        End Property

    End Class

End Namespace
