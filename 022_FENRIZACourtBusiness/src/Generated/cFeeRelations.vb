' Generated: the child collections (loaded by FeeID) and the referenced objects of cFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cFee
        Private _FeeDisbursements As cFeeDisbursements

        <ForeignKeyTable("tblFeeDisbursement")>
        Public ReadOnly Property FeeDisbursements As cFeeDisbursements
            Get
                Return ChildList(_FeeDisbursements, Me)
            End Get
        End Property

        ''' <summary>The cFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentFees As cFees
            Get
                Return TryCast(ParentCollection, cFees)
            End Get
        End Property

    End Class

End Namespace
