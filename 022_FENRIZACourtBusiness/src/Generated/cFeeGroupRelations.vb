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

    End Class

End Namespace
