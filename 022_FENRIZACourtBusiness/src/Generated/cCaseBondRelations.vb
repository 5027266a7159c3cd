' Generated: the child collections (loaded by CaseBondID) and the referenced objects of cCaseBond.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond
        ''' <summary>The cBondType of BondTypeID, from the global list.</summary>
        Public Property BondType As cBondType
            Get
                Return CType(GlobalClass, cGlobal).BondTypes.GetByID(BondTypeID)
            End Get
            Set(ByVal value As cBondType)
                BondTypeID = If(value Is Nothing, 0, value.BondTypeID)
            End Set
        End Property

        Private _CaseCharge As cCaseCharge

        ''' <summary>The cCaseCharge of CaseChargeID, loaded on first use.</summary>
        Public Property CaseCharge As cCaseCharge
            Set(ByVal value As cCaseCharge)
                _CaseCharge = value
                CaseChargeID = If(value Is Nothing, 0, value.CaseChargeID)
            End Set
            Get
                If _CaseCharge Is Nothing OrElse _CaseCharge.ID <> CaseChargeID Then
                    _CaseCharge = New cCaseCharge(_DB)
                    If CaseChargeID <= 0 OrElse _CaseCharge.Load(CaseChargeID) = 0 Then _CaseCharge = Nothing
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
                    If CaseProcessActionID <= 0 OrElse _CaseProcessAction.Load(CaseProcessActionID) = 0 Then _CaseProcessAction = Nothing
                End If
                Return _CaseProcessAction
            End Get
        End Property

        Private _RelatedCaseBonds As cRelatedCaseBonds

        <ForeignKeyTable("tblRelatedCaseBond")>
        Public ReadOnly Property RelatedCaseBonds As cRelatedCaseBonds
            Get
                Return ChildList(_RelatedCaseBonds, Me)
            End Get
        End Property

        ''' <summary>The cCaseBonds that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseBonds As cCaseBonds
            Get
                Return TryCast(ParentCollection, cCaseBonds)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Private _AssignedParentCase As cCase

        Public Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _AssignedParentCase IsNot Nothing Then Return _AssignedParentCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
            Set(ByVal value As cCase)
                _AssignedParentCase = value
            End Set
        End Property

    End Class

End Namespace
