' Generated: the child collections (loaded by CaseFeeInterestDisbursementID) and the referenced objects of cCaseFeeInterestDisbursement.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFeeInterestDisbursement
        ''' <summary>The cCaseFeeInterestDisbursements that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFeeInterestDisbursements As cCaseFeeInterestDisbursements
            Get
                Return TryCast(ParentCollection, cCaseFeeInterestDisbursements)
            End Get
        End Property

    End Class

End Namespace
