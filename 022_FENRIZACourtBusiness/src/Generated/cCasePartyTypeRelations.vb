' Generated: the child collections (loaded by CasePartyTypeID) and the referenced objects of cCasePartyType.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePartyType
        ''' <summary>The cCasePartyTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePartyTypes As cCasePartyTypes
            Get
                Return TryCast(ParentCollection, cCasePartyTypes)
            End Get
        End Property

    End Class

End Namespace
