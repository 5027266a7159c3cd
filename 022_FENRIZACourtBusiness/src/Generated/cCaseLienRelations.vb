' Generated: the child collections (loaded by CaseLienID) and the referenced objects of cCaseLien.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseLien
        Private _CaseLienCaseFees As cCaseLienCaseFees

        <ForeignKeyTable("tblCaseLienCaseFee")>
        Public ReadOnly Property CaseLienCaseFees As cCaseLienCaseFees
            Get
                Return ChildList(_CaseLienCaseFees, Me)
            End Get
        End Property

    End Class

End Namespace
