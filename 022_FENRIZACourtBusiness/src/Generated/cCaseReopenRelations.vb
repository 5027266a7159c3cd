' Generated: the child collections (loaded by CaseReopenID) and the referenced objects of cCaseReopen.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseReopen
        Private _CaseReopenCaseCharges As cCaseReopenCaseCharges

        <ForeignKeyTable("tblCaseReopenCaseCharge")>
        Public ReadOnly Property CaseReopenCaseCharges As cCaseReopenCaseCharges
            Get
                Return ChildList(_CaseReopenCaseCharges, Me)
            End Get
        End Property

        Private _CaseReopenCasePartys As cCaseReopenCasePartys

        <ForeignKeyTable("tblCaseReopenCaseParty")>
        Public ReadOnly Property CaseReopenCasePartys As cCaseReopenCasePartys
            Get
                Return ChildList(_CaseReopenCasePartys, Me)
            End Get
        End Property

        ''' <summary>The cCaseReopens that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseReopens As cCaseReopens
            Get
                Return TryCast(ParentCollection, cCaseReopens)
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
