' Generated: the child collections (loaded by ProcessActionTypeID) and the referenced objects of cProcessActionType.
Namespace FENRIZA.Court.Business

    Partial Public Class cProcessActionType
        ''' <summary>The cProcessActionTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentProcessActionTypes As cProcessActionTypes
            Get
                Return TryCast(ParentCollection, cProcessActionTypes)
            End Get
        End Property

    End Class

End Namespace
