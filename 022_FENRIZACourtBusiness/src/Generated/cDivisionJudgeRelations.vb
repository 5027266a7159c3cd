' Generated: the child collections (loaded by DivisionJudgeID) and the referenced objects of cDivisionJudge.
Namespace FENRIZA.Court.Business

    Partial Public Class cDivisionJudge
        ''' <summary>The cDivisionJudges that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentDivisionJudges As cDivisionJudges
            Get
                Return TryCast(ParentCollection, cDivisionJudges)
            End Get
        End Property

    End Class

End Namespace
