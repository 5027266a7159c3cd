' Generated: the child collections (loaded by GLDetailID) and the referenced objects of cGLDetail.
Namespace FENRIZA.Court.Business

    Partial Public Class cGLDetail
        ''' <summary>The cGLDetails that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentGLDetails As cGLDetails
            Get
                Return TryCast(ParentCollection, cGLDetails)
            End Get
        End Property

    End Class

End Namespace
