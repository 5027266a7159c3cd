' Generated: the child collections (loaded by CaseBondID) and the referenced objects of cCaseBond.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond
        ''' <summary>The cBondType of BondTypeID, from the global list.</summary>
        Public ReadOnly Property BondType As cBondType
            Get
                Return CType(GlobalClass, cGlobal).BondTypes.GetByID(BondTypeID)
            End Get
        End Property

        Private _CaseCharge As cCaseCharge

        ''' <summary>The cCaseCharge of CaseChargeID, loaded on first use.</summary>
        Public ReadOnly Property CaseCharge As cCaseCharge
            Get
                If _CaseCharge Is Nothing OrElse _CaseCharge.ID <> CaseChargeID Then
                    _CaseCharge = New cCaseCharge(_DB)
                    If CaseChargeID <= 0 OrElse Not _CaseCharge.Load(CaseChargeID) Then _CaseCharge = Nothing
                End If
                Return _CaseCharge
            End Get
        End Property

        Private _CaseProcessAction As cCaseProcessAction

        ''' <summary>The cCaseProcessAction of CaseProcessActionID, loaded on first use.</summary>
        Public ReadOnly Property CaseProcessAction As cCaseProcessAction
            Get
                If _CaseProcessAction Is Nothing OrElse _CaseProcessAction.ID <> CaseProcessActionID Then
                    _CaseProcessAction = New cCaseProcessAction(_DB)
                    If CaseProcessActionID <= 0 OrElse Not _CaseProcessAction.Load(CaseProcessActionID) Then _CaseProcessAction = Nothing
                End If
                Return _CaseProcessAction
            End Get
        End Property

    End Class

End Namespace
