' Generated: the child collections (loaded by CaseFeeInterestID) and the referenced objects of cCaseFeeInterest.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFeeInterest
        Private _CaseFeeInterestDisbursements As cCaseFeeInterestDisbursements

        <ForeignKeyTable("tblCaseFeeInterestDisbursement")>
        Public ReadOnly Property CaseFeeInterestDisbursements As cCaseFeeInterestDisbursements
            Get
                Return ChildList(_CaseFeeInterestDisbursements, Me)
            End Get
        End Property

        ''' <summary>The cCaseFeeInterests that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFeeInterests As cCaseFeeInterests
            Get
                Return TryCast(ParentCollection, cCaseFeeInterests)
            End Get
        End Property

    End Class

End Namespace
