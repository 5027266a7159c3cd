' Generated: the child collections (loaded by CaseFileLocationID) and the referenced objects of cCaseFileLocation.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFileLocation
        ''' <summary>The cCaseFileLocations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFileLocations As cCaseFileLocations
            Get
                Return TryCast(ParentCollection, cCaseFileLocations)
            End Get
        End Property

    End Class

End Namespace
