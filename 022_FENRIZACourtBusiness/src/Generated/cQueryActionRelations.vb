' Generated: the child collections (loaded by QueryActionID) and the referenced objects of cQueryAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cQueryAction
        ''' <summary>The cQueryActions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentQueryActions As cQueryActions
            Get
                Return TryCast(ParentCollection, cQueryActions)
            End Get
        End Property

    End Class

End Namespace
