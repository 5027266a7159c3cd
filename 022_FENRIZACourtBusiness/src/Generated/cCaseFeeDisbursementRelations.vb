' Generated: the child collections (loaded by CaseFeeDisbursementID) and the referenced objects of cCaseFeeDisbursement.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFeeDisbursement
        ''' <summary>The cCaseFeeDisbursements that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFeeDisbursements As cCaseFeeDisbursements
            Get
                Return TryCast(ParentCollection, cCaseFeeDisbursements)
            End Get
        End Property

    End Class

End Namespace
