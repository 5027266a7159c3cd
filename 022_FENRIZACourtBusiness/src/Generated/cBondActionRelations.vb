' Generated: the child collections (loaded by BondActionID) and the referenced objects of cBondAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cBondAction
        ''' <summary>The cBondActions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentBondActions As cBondActions
            Get
                Return TryCast(ParentCollection, cBondActions)
            End Get
        End Property

    End Class

End Namespace
