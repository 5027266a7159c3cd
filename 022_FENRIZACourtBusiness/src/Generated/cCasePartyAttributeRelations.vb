' Generated: the child collections (loaded by CasePartyAttributeID) and the referenced objects of cCasePartyAttribute.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePartyAttribute
        ''' <summary>The cCasePartyAttributes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePartyAttributes As cCasePartyAttributes
            Get
                Return TryCast(ParentCollection, cCasePartyAttributes)
            End Get
        End Property

    End Class

End Namespace
