' Generated: the child collections (loaded by MasterGLID) and the referenced objects of cMasterGL.
Namespace FENRIZA.Court.Business

    Partial Public Class cMasterGL
        ''' <summary>The cMasterGLs that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentMasterGLs As cMasterGLs
            Get
                Return TryCast(ParentCollection, cMasterGLs)
            End Get
        End Property

    End Class

End Namespace
