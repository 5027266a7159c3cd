' Generated: the child collections (loaded by ActionTaskID) and the referenced objects of cActionTask.
Namespace FENRIZA.Court.Business

    Partial Public Class cActionTask
        ''' <summary>The cActionTasks that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentActionTasks As cActionTasks
            Get
                Return TryCast(ParentCollection, cActionTasks)
            End Get
        End Property

    End Class

End Namespace
