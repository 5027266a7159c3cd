' Generated: the child collections (loaded by CasePetitionAttributeID) and the referenced objects of cCasePetitionAttribute.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePetitionAttribute
        ''' <summary>The cCasePetitionAttributes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePetitionAttributes As cCasePetitionAttributes
            Get
                Return TryCast(ParentCollection, cCasePetitionAttributes)
            End Get
        End Property

    End Class

End Namespace
