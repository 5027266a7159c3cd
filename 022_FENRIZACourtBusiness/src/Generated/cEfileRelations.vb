' Generated: the child collections (loaded by EfileID) and the referenced objects of cEfile.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfile
        Private _EfileDocuments As cEfileDocuments

        <ForeignKeyTable("tblEfileDocument")>
        Public ReadOnly Property EfileDocuments As cEfileDocuments
            Get
                Return ChildList(_EfileDocuments, Me)
            End Get
        End Property

        Private _EfilePartys As cEfilePartys

        <ForeignKeyTable("tblEfileParty")>
        Public ReadOnly Property EfilePartys As cEfilePartys
            Get
                Return ChildList(_EfilePartys, Me)
            End Get
        End Property

    End Class

End Namespace
