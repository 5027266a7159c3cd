' Generated: the child collections (loaded by CaseProcessActionID) and the referenced objects of cCaseProcessAction.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessAction
        Private _CaseProcessActionCaseCharges As cCaseProcessActionCaseCharges

        <ForeignKeyTable("tblCaseProcessActionCaseCharge")>
        Public ReadOnly Property CaseProcessActionCaseCharges As cCaseProcessActionCaseCharges
            Get
                Return ChildList(_CaseProcessActionCaseCharges, Me)
            End Get
        End Property

    End Class

End Namespace
