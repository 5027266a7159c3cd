' Generated: the child collections (loaded by ScanBatchQueueID) and the referenced objects of cScanBatchQueue.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatchQueue
        ''' <summary>The cScanBatchQueues that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentScanBatchQueues As cScanBatchQueues
            Get
                Return TryCast(ParentCollection, cScanBatchQueues)
            End Get
        End Property

    End Class

End Namespace
