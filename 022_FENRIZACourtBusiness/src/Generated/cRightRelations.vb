' Generated: the child collections (loaded by RightID) and the referenced objects of cRight.
Namespace FENRIZA.Court.Business

    Partial Public Class cRight
        ''' <summary>The cRights that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentRights As cRights
            Get
                Return TryCast(ParentCollection, cRights)
            End Get
        End Property

    End Class

End Namespace
