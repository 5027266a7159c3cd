' Generated: the child collections (loaded by RelatedCaseBondID) and the referenced objects of cRelatedCaseBond.
Namespace FENRIZA.Court.Business

    Partial Public Class cRelatedCaseBond
        Private _CaseBond As cCaseBond

        ''' <summary>The cCaseBond of CaseBondID, loaded on first use.</summary>
        Public ReadOnly Property CaseBond As cCaseBond
            Get
                If _CaseBond Is Nothing OrElse _CaseBond.ID <> CaseBondID Then
                    _CaseBond = New cCaseBond(_DB)
                    If CaseBondID <= 0 OrElse _CaseBond.Load(CaseBondID) = 0 Then _CaseBond = Nothing
                End If
                Return _CaseBond
            End Get
        End Property

        ''' <summary>The cRelatedCaseBonds that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentRelatedCaseBonds As cRelatedCaseBonds
            Get
                Return TryCast(ParentCollection, cRelatedCaseBonds)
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
