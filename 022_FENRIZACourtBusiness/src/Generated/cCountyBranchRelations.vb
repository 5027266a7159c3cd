' Generated: the child collections (loaded by CountyBranchID) and the referenced objects of cCountyBranch.
Namespace FENRIZA.Court.Business

    Partial Public Class cCountyBranch
        ''' <summary>The cCountyBranches that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCountyBranches As cCountyBranches
            Get
                Return TryCast(ParentCollection, cCountyBranches)
            End Get
        End Property

    End Class

End Namespace
