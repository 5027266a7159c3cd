' Generated: the child collections (loaded by RelatedFeeID) and the referenced objects of cRelatedFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cRelatedFee
        ''' <summary>The cRelatedFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentRelatedFees As cRelatedFees
            Get
                Return TryCast(ParentCollection, cRelatedFees)
            End Get
        End Property

    End Class

End Namespace
