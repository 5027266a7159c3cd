' Generated: the child collections (loaded by BondTypeID) and the referenced objects of cBondType.
Namespace FENRIZA.Court.Business

    Partial Public Class cBondType
        ''' <summary>The cBondTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentBondTypes As cBondTypes
            Get
                Return TryCast(ParentCollection, cBondTypes)
            End Get
        End Property

    End Class

End Namespace
