' Generated: the child collections (loaded by CaseFeeWaiveDisbursementID) and the referenced objects of cCaseFeeWaiveDisbursement.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFeeWaiveDisbursement
        ''' <summary>The cCaseFeeWaiveDisbursements that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFeeWaiveDisbursements As cCaseFeeWaiveDisbursements
            Get
                Return TryCast(ParentCollection, cCaseFeeWaiveDisbursements)
            End Get
        End Property

    End Class

End Namespace
