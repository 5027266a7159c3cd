' Generated: the child collections (loaded by ScanBatchTypeID) and the referenced objects of cScanBatchType.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatchType
        ''' <summary>The cScanBatchTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentScanBatchTypes As cScanBatchTypes
            Get
                Return TryCast(ParentCollection, cScanBatchTypes)
            End Get
        End Property

    End Class

End Namespace
