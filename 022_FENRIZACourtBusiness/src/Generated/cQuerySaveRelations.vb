' Generated: the child collections (loaded by QuerySaveID) and the referenced objects of cQuerySave.
Namespace FENRIZA.Court.Business

    Partial Public Class cQuerySave
        Private _QueryField As cQueryField

        ''' <summary>The cQueryField of QueryFieldID, loaded on first use.</summary>
        Public ReadOnly Property QueryField As cQueryField
            Get
                If _QueryField Is Nothing OrElse _QueryField.ID <> QueryFieldID Then
                    _QueryField = New cQueryField(_DB)
                    If QueryFieldID <= 0 OrElse _QueryField.Load(QueryFieldID) = 0 Then _QueryField = Nothing
                End If
                Return _QueryField
            End Get
        End Property

        ''' <summary>The cQuerySaves that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentQuerySaves As cQuerySaves
            Get
                Return TryCast(ParentCollection, cQuerySaves)
            End Get
        End Property

    End Class

End Namespace
