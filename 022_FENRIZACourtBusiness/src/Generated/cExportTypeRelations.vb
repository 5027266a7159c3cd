' Generated: the child collections (loaded by ExportTypeID) and the referenced objects of cExportType.
Namespace FENRIZA.Court.Business

    Partial Public Class cExportType
        Private _FieldDefaults As cFieldDefaults

        <ForeignKeyTable("tblFieldDefault")>
        Public ReadOnly Property FieldDefaults As cFieldDefaults
            Get
                Return ChildList(_FieldDefaults, Me)
            End Get
        End Property

    End Class

End Namespace
