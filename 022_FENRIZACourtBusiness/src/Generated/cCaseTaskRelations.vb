' Generated: the child collections (loaded by CaseTaskID) and the referenced objects of cCaseTask.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseTask
        ''' <summary>The cTaskType of TaskTypeID, from the global list.</summary>
        Public ReadOnly Property TaskType As cTaskType
            Get
                Return CType(GlobalClass, cGlobal).TaskTypes.GetByID(TaskTypeID)
            End Get
        End Property

    End Class

End Namespace
