' Generated: the child collections (loaded by CaseNoteID) and the referenced objects of cCaseNote.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseNote
        Private _Documents As cDocuments

        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments
            Get
                Return ChildList(_Documents, Me)
            End Get
        End Property

    End Class

End Namespace
