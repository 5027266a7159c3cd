' Generated: the child collections (loaded by PersistTextID) and the referenced objects of cPersistText.
Namespace FENRIZA.Court.Business

    Partial Public Class cPersistText
        ''' <summary>The cPersistTexts that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPersistTexts As cPersistTexts
            Get
                Return TryCast(ParentCollection, cPersistTexts)
            End Get
        End Property

    End Class

End Namespace
