' Generated: the child collections (loaded by PartyEmploymentID) and the referenced objects of cPartyEmployment.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyEmployment
        ''' <summary>The cPartyEmployments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartyEmployments As cPartyEmployments
            Get
                Return TryCast(ParentCollection, cPartyEmployments)
            End Get
        End Property

    End Class

End Namespace
