' Generated: the child collections (loaded by MotionResultID) and the referenced objects of cMotionResult.
Namespace FENRIZA.Court.Business

    Partial Public Class cMotionResult
        ''' <summary>The cMotionResults that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentMotionResults As cMotionResults
            Get
                Return TryCast(ParentCollection, cMotionResults)
            End Get
        End Property

    End Class

End Namespace
