' Generated: the child collections (loaded by TaskTypeID) and the referenced objects of cTaskType.
Namespace FENRIZA.Court.Business

    Partial Public Class cTaskType
        ''' <summary>The cTaskTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentTaskTypes As cTaskTypes
            Get
                Return TryCast(ParentCollection, cTaskTypes)
            End Get
        End Property

    End Class

End Namespace
