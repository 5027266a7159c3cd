' Generated: the child collections (loaded by ScanBatchQueueTypeID) and the referenced objects of cScanBatchQueueType.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatchQueueType
        ''' <summary>The cScanBatchQueueTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentScanBatchQueueTypes As cScanBatchQueueTypes
            Get
                Return TryCast(ParentCollection, cScanBatchQueueTypes)
            End Get
        End Property

    End Class

End Namespace
