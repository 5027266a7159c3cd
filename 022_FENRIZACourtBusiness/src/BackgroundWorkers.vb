' What the in-court window (005) calls of the business library beside InCourt/: the background
' jobs that the globals keep.
Namespace FENRIZA.Court.Business

    ''' <summary>A background job that the globals keep until it reports its work completed
    ''' (005's ChangeBackColorBackgroundWorker, which flashes a refused entry).</summary>
    Public Interface IPTGBackGroundWorker
        Sub Dispose()
        Event WorkIsCompleted(ByVal objGuid As Guid, ByVal e As EventArgs)
        Property Globals As cGlobal
        Property GUID As Guid
    End Interface

    Partial Public Class cGlobal

        Private ReadOnly _Workers As New Dictionary(Of Guid, IPTGBackGroundWorker)

        ''' <summary>Keeps the worker, under a new GUID, until it completes; then it is disposed.</summary>
        Public Sub AddWorker(ByVal pWorker As IPTGBackGroundWorker)
            pWorker.GUID = Guid.NewGuid
            pWorker.Globals = Me
            SyncLock _Workers
                _Workers.Add(pWorker.GUID, pWorker)
            End SyncLock
            AddHandler pWorker.WorkIsCompleted, AddressOf Worker_WorkIsCompleted
        End Sub

        Private Sub Worker_WorkIsCompleted(ByVal objGuid As Guid, ByVal e As EventArgs)
            Dim lWorker As IPTGBackGroundWorker = Nothing
            SyncLock _Workers
                If Not _Workers.TryGetValue(objGuid, lWorker) Then Return
                _Workers.Remove(objGuid)
            End SyncLock
            RemoveHandler lWorker.WorkIsCompleted, AddressOf Worker_WorkIsCompleted
            lWorker.Dispose()
        End Sub

    End Class

End Namespace
