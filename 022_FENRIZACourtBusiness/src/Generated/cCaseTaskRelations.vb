' Generated: the child collections (loaded by CaseTaskID) and the referenced objects of cCaseTask.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseTask
        ''' <summary>The code of the task's type (TaskTypeCode, else the code of TaskTypeID's type).</summary>
        Public ReadOnly Property TaskType As String
            Get
                If Not String.IsNullOrEmpty(TaskTypeCode) OrElse TaskTypeID <= 0 Then Return If(TaskTypeCode, "")
                Return If(CType(GlobalClass, cGlobal).TaskTypes.GetByID(TaskTypeID)?.TaskTypeCode, "")
            End Get
        End Property

        ''' <summary>The cCaseTasks that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseTasks As cCaseTasks
            Get
                Return TryCast(ParentCollection, cCaseTasks)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
