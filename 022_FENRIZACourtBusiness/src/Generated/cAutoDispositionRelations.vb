' Generated: the child collections (loaded by AutoDispositionID) and the referenced objects of cAutoDisposition.
Namespace FENRIZA.Court.Business

    Partial Public Class cAutoDisposition
        ''' <summary>The cAutoDispositions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentAutoDispositions As cAutoDispositions
            Get
                Return TryCast(ParentCollection, cAutoDispositions)
            End Get
        End Property

    End Class

End Namespace
