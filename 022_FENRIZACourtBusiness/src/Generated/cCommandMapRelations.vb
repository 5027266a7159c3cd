' Generated: the child collections (loaded by CommandMapID) and the referenced objects of cCommandMap.
Namespace FENRIZA.Court.Business

    Partial Public Class cCommandMap
        ''' <summary>The cCommandMaps that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCommandMaps As cCommandMaps
            Get
                Return TryCast(ParentCollection, cCommandMaps)
            End Get
        End Property

    End Class

End Namespace
