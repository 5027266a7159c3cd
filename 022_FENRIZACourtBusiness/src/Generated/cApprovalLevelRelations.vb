' Generated: the child collections (loaded by ApprovalLevelID) and the referenced objects of cApprovalLevel.
Namespace FENRIZA.Court.Business

    Partial Public Class cApprovalLevel
        ''' <summary>The cApprovalLevels that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentApprovalLevels As cApprovalLevels
            Get
                Return TryCast(ParentCollection, cApprovalLevels)
            End Get
        End Property

    End Class

End Namespace
