' Generated: the child collections (loaded by QueryFieldID) and the referenced objects of cQueryField.
Namespace FENRIZA.Court.Business

    Partial Public Class cQueryField
        ''' <summary>The cQueryFields that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentQueryFields As cQueryFields
            Get
                Return TryCast(ParentCollection, cQueryFields)
            End Get
        End Property

    End Class

End Namespace
