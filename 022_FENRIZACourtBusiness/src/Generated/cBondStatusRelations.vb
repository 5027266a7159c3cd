' Generated: the child collections (loaded by BondStatusID) and the referenced objects of cBondStatus.
Namespace FENRIZA.Court.Business

    Partial Public Class cBondStatus
        ''' <summary>The cBondStatuses that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentBondStatuses As cBondStatuses
            Get
                Return TryCast(ParentCollection, cBondStatuses)
            End Get
        End Property

    End Class

End Namespace
