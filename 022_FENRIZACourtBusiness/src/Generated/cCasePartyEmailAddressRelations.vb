' Generated: the child collections (loaded by CasePartyEmailAddressID) and the referenced objects of cCasePartyEmailAddress.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePartyEmailAddress
        ''' <summary>The cCasePartyEmailAddresss that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePartyEmailAddresss As cCasePartyEmailAddresss
            Get
                Return TryCast(ParentCollection, cCasePartyEmailAddresss)
            End Get
        End Property

    End Class

End Namespace
