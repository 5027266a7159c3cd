' Generated: the child collections (loaded by InterestTypeID) and the referenced objects of cInterestType.
Namespace FENRIZA.Court.Business

    Partial Public Class cInterestType
        ''' <summary>The cInterestTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentInterestTypes As cInterestTypes
            Get
                Return TryCast(ParentCollection, cInterestTypes)
            End Get
        End Property

    End Class

End Namespace
