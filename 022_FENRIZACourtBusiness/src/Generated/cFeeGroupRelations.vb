' Generated: the child collections (loaded by FeeGroupID) and the referenced objects of cFeeGroup.
Namespace FENRIZA.Court.Business

    Partial Public Class cFeeGroup
        Private _Fees As cFees

        <ForeignKeyTable("tblFee")>
        Public ReadOnly Property Fees As cFees
            Get
                Return ChildList(_Fees, Me)
            End Get
        End Property

        ''' <summary>The cFeeGroups that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentFeeGroups As cFeeGroups
            Get
                Return TryCast(ParentCollection, cFeeGroups)
            End Get
        End Property

    End Class

End Namespace
