' Generated: the child collections (loaded by EfileDocumentID) and the referenced objects of cEfileDocument.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfileDocument
        Implements IImageClass

        Public ReadOnly Property DocumentCount As Integer Implements IImageClass.DocumentCount
            Get
                Return Documents.Count
            End Get
        End Property

        Public ReadOnly Property ClassID As Integer Implements IImageClass.ClassID
            Get
                Return ID
            End Get
        End Property

        Public Function ClassGetTableName() As String Implements IImageClass.ClassGetTableName
            Return GetTableName()
        End Function

        Private _Documents As cDocuments

        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments Implements IImageClass.Documents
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
