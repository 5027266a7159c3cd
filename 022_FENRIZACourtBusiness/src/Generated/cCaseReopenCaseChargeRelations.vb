' Generated: the child collections (loaded by CaseReopenCaseChargeID) and the referenced objects of cCaseReopenCaseCharge.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseReopenCaseCharge
        ''' <summary>The cCaseReopenCaseCharges that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseReopenCaseCharges As cCaseReopenCaseCharges
            Get
                Return TryCast(ParentCollection, cCaseReopenCaseCharges)
            End Get
        End Property

    End Class

End Namespace
