' Generated: the child collections (loaded by LookupID) and the referenced objects of cLookup.
Namespace FENRIZA.Court.Business

    Partial Public Class cLookup
        ''' <summary>The cLookups that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentLookups As cLookups
            Get
                Return TryCast(ParentCollection, cLookups)
            End Get
        End Property

    End Class

End Namespace
