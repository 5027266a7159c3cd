' Generated: the child collections (loaded by FeeDisbursementID) and the referenced objects of cFeeDisbursement.
Namespace FENRIZA.Court.Business

    Partial Public Class cFeeDisbursement
        ''' <summary>The cFeeDisbursements that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentFeeDisbursements As cFeeDisbursements
            Get
                Return TryCast(ParentCollection, cFeeDisbursements)
            End Get
        End Property

    End Class

End Namespace
