' Generated: the child collections (loaded by RoleID) and the referenced objects of cRole.
Namespace FENRIZA.Court.Business

    Partial Public Class cRole
        ''' <summary>The cRoles that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentRoles As cRoles
            Get
                Return TryCast(ParentCollection, cRoles)
            End Get
        End Property

    End Class

End Namespace
