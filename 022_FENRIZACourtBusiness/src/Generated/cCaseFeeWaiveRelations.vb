' Generated: the child collections (loaded by CaseFeeWaiveID) and the referenced objects of cCaseFeeWaive.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFeeWaive
        Private _CaseFeeWaiveDisbursements As cCaseFeeWaiveDisbursements

        <ForeignKeyTable("tblCaseFeeWaiveDisbursement")>
        Public ReadOnly Property CaseFeeWaiveDisbursements As cCaseFeeWaiveDisbursements
            Get
                Return ChildList(_CaseFeeWaiveDisbursements, Me)
            End Get
        End Property

        ''' <summary>The cCaseFeeWaives that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFeeWaives As cCaseFeeWaives
            Get
                Return TryCast(ParentCollection, cCaseFeeWaives)
            End Get
        End Property

    End Class

End Namespace
