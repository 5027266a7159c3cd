' Generated: the child collections (loaded by PurgeID) and the referenced objects of cPurge.
Namespace FENRIZA.Court.Business

    Partial Public Class cPurge
        Private _Cases As cCases

        <ForeignKeyTable("tblCase")>
        Public ReadOnly Property Cases As cCases
            Get
                Return ChildList(_Cases, Me)
            End Get
        End Property

    End Class

End Namespace
