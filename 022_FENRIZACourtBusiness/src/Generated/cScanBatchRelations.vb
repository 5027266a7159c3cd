' Generated: the child collections (loaded by ScanBatchID) and the referenced objects of cScanBatch.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatch
        Private _CaseDockets As cCaseDockets

        <ForeignKeyTable("tblCaseDocket")>
        Public ReadOnly Property CaseDockets As cCaseDockets
            Get
                Return ChildList(_CaseDockets, Me)
            End Get
        End Property

        ''' <summary>The cScanBatchType of ScanBatchTypeID, from the global list.</summary>
        Public ReadOnly Property ScanBatchType As cScanBatchType
            Get
                Return CType(GlobalClass, cGlobal).ScanBatchTypes.GetByID(ScanBatchTypeID)
            End Get
        End Property

        ''' <summary>The cScanBatches that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentScanBatches As cScanBatches
            Get
                Return TryCast(ParentCollection, cScanBatches)
            End Get
        End Property

    End Class

End Namespace
