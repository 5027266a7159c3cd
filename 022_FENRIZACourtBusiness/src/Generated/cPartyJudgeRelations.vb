' Generated: the child collections (loaded by PartyJudgeID) and the referenced objects of cPartyJudge.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyJudge
        Private _PartyNames As cPartyNames

        <ForeignKeyTable("tblPartyName")>
        Public ReadOnly Property PartyNames As cPartyNames
            Get
                Return ChildList(_PartyNames, Me)
            End Get
        End Property

    End Class

End Namespace
