' Generated: the child collections (loaded by CaseProcessActionCaseChargeID) and the referenced objects of cCaseProcessActionCaseCharge.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessActionCaseCharge
        Private _CaseCharge As cCaseCharge

        ''' <summary>The cCaseCharge of CaseChargeID, loaded on first use.</summary>
        Public ReadOnly Property CaseCharge As cCaseCharge
            Get
                If _CaseCharge Is Nothing OrElse _CaseCharge.ID <> CaseChargeID Then
                    _CaseCharge = New cCaseCharge(_DB)
                    If CaseChargeID <= 0 OrElse _CaseCharge.Load(CaseChargeID) = 0 Then _CaseCharge = Nothing
                End If
                Return _CaseCharge
            End Get
        End Property

        ''' <summary>The cCaseProcessActionCaseCharges that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseProcessActionCaseCharges As cCaseProcessActionCaseCharges
            Get
                Return TryCast(ParentCollection, cCaseProcessActionCaseCharges)
            End Get
        End Property

    End Class

End Namespace
