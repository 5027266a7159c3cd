' Generated: the child collections (loaded by AppealRecordEntryID) and the referenced objects of cAppealRecordEntry.
Namespace FENRIZA.Court.Business

    Partial Public Class cAppealRecordEntry
        ''' <summary>The cAppealRecordEntries that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentAppealRecordEntries As cAppealRecordEntries
            Get
                Return TryCast(ParentCollection, cAppealRecordEntries)
            End Get
        End Property

    End Class

End Namespace
