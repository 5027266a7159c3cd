' Generated: the child collections (loaded by EfileDocumentID) and the referenced objects of cEfileDocument.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfileDocument
        Private _Documents As cDocuments

        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        ''' <summary>The cEfileDocuments that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentEfileDocuments As cEfileDocuments
            Get
                Return TryCast(ParentCollection, cEfileDocuments)
            End Get
        End Property

    End Class

End Namespace
