' Generated: the child collections (loaded by CheckApprovalID) and the referenced objects of cCheckApproval.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheckApproval
        ''' <summary>The cCheckApprovals that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCheckApprovals As cCheckApprovals
            Get
                Return TryCast(ParentCollection, cCheckApprovals)
            End Get
        End Property

    End Class

End Namespace
