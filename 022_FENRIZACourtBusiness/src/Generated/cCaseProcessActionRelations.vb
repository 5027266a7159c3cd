' Generated: the child collections (loaded by CaseProcessActionID) and the referenced objects of cCaseProcessAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessAction
        Private _CasePetitionCaseProcessActions As cCasePetitionCaseProcessActions

        <ForeignKeyTable("tblCasePetitionCaseProcessAction")>
        Public ReadOnly Property CasePetitionCaseProcessActions As cCasePetitionCaseProcessActions
            Get
                Return ChildList(_CasePetitionCaseProcessActions, Me)
            End Get
        End Property

    End Class

    Partial Public Class cBaseCaseProcessAction
        Private _CaseProcessActionCaseCharges As cCaseProcessActionCaseCharges

        <ForeignKeyTable("tblCaseProcessActionCaseCharge")>
        Public ReadOnly Property CaseProcessActionCaseCharges As cCaseProcessActionCaseCharges
            Get
                Return ChildList(_CaseProcessActionCaseCharges, Me)
            End Get
        End Property
    End Class

    Partial Public Class cCaseProcessAction

        ''' <summary>The cProcessActionType of ProcessActionTypeID, from the global list.</summary>
        Public ReadOnly Property ProcessActionType As cProcessActionType
            Get
                Return CType(GlobalClass, cGlobal).ProcessActionTypes.GetByID(ProcessActionTypeID)
            End Get
        End Property

        ''' <summary>The cCaseProcessActions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseProcessActions As cCaseProcessActions
            Get
                Return TryCast(ParentCollection, cCaseProcessActions)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
