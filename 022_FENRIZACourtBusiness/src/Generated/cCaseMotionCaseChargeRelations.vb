' Generated: the child collections (loaded by CaseMotionCaseChargeID) and the referenced objects of cCaseMotionCaseCharge.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseMotionCaseCharge
        ''' <summary>The cCaseMotionCaseCharges that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseMotionCaseCharges As cCaseMotionCaseCharges
            Get
                Return TryCast(ParentCollection, cCaseMotionCaseCharges)
            End Get
        End Property

    End Class

End Namespace
