' A scan batch deleted (the batch monitor's Delete Batch, refused once a docket is on a case) takes
' with it what only the batch holds: its dockets with their pages, and its queue rows.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatch
        Public Overrides Sub Delete(Optional ByVal pDeleteNow As Boolean = True)
            For Each lDocket As cCaseDocket In CaseDockets.ToList
                lDocket.Documents.DeleteAll()
                lDocket.Delete(True)
            Next
            ScanBatchQueues.DeleteAllItemsInCollection(True)
            MyBase.Delete(pDeleteNow)
        End Sub
    End Class

End Namespace
