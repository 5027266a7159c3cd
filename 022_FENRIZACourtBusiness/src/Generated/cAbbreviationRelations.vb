' Generated: the child collections (loaded by AbbreviationID) and the referenced objects of cAbbreviation.
Namespace FENRIZA.Court.Business

    Partial Public Class cAbbreviation
        ''' <summary>The cAbbreviations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentAbbreviations As cAbbreviations
            Get
                Return TryCast(ParentCollection, cAbbreviations)
            End Get
        End Property

    End Class

End Namespace
