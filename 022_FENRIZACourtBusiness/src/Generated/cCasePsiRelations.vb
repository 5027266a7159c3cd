' Generated: the child collections (loaded by CasePsiID) and the referenced objects of cCasePsi.
Namespace FENRIZA.Court.Business

    Partial Public Class cCasePsi
        ''' <summary>The cCasePsis that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCasePsis As cCasePsis
            Get
                Return TryCast(ParentCollection, cCasePsis)
            End Get
        End Property

    End Class

End Namespace
