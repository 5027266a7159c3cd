' Generated: the child collections (loaded by QuerySaveHeaderID) and the referenced objects of cQuerySaveHeader.
Namespace FENRIZA.Court.Business

    Partial Public Class cQuerySaveHeader
        Private _QuerySaves As cQuerySaves

        <ForeignKeyTable("tblQuerySave")>
        Public ReadOnly Property QuerySaves As cQuerySaves
            Get
                Return ChildList(_QuerySaves, Me)
            End Get
        End Property

    End Class

End Namespace
