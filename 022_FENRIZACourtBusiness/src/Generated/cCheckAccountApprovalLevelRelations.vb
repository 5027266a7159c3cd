' Generated: the child collections (loaded by CheckAccountApprovalLevelID) and the referenced objects of cCheckAccountApprovalLevel.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheckAccountApprovalLevel
        ''' <summary>The cCheckAccountApprovalLevels that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCheckAccountApprovalLevels As cCheckAccountApprovalLevels
            Get
                Return TryCast(ParentCollection, cCheckAccountApprovalLevels)
            End Get
        End Property

    End Class

End Namespace
