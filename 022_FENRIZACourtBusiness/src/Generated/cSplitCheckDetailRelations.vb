' Generated: the child collections (loaded by SplitCheckDetailID) and the referenced objects of cSplitCheckDetail.
Namespace FENRIZA.Court.Business

    Partial Public Class cSplitCheckDetail
        ''' <summary>The cSplitCheckDetails that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentSplitCheckDetails As cSplitCheckDetails
            Get
                Return TryCast(ParentCollection, cSplitCheckDetails)
            End Get
        End Property

    End Class

End Namespace
