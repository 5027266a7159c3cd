' Generated: the child collections (loaded by CheckDetailImageID) and the referenced objects of cCheckDetailImage.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheckDetailImage
        ''' <summary>The cCheckDetailImages that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCheckDetailImages As cCheckDetailImages
            Get
                Return TryCast(ParentCollection, cCheckDetailImages)
            End Get
        End Property

    End Class

End Namespace
