' Generated: the child collections (loaded by ActionID) and the referenced objects of cAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cAction
        Private _ActionTasks As cActionTasks

        <ForeignKeyTable("tblActionTask")>
        Public ReadOnly Property ActionTasks As cActionTasks
            Get
                Return ChildList(_ActionTasks, Me)
            End Get
        End Property

    End Class

End Namespace
