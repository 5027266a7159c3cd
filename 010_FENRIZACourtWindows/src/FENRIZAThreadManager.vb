''' <summary>
''' Runs work on at most one background thread at a time and keeps only the latest pending value.
''' SetNext stores the value under _syncRoot and starts a thread only while _mainThread is Nothing.
''' If a thread is already running, a later SetNext overwrites the waiting value. The worker raises
''' OnThreadWork only for values of type T, so Nothing skips it. Then the private schedule event
''' clears _mainThread and either starts the pending value or raises OnBusy(False). OnBusy(True)
''' precedes every start; when it comes from SetNext it runs on the caller's thread, and all other
''' events run on the worker thread.
''' </summary>
Public Class FENRIZAThreadManager(Of T)
    Public Delegate Sub BusyIndicator(busy As Boolean)
    Private Delegate Sub ThreadScheduler()
    Public Delegate Sub ThreadWork(workValue As T)

    Public Event OnBusy As BusyIndicator
    Public Event OnThreadWork As ThreadWork
    Private Event OnScheduleThread As ThreadScheduler
    Private _nextThreadWork As T = Nothing
    Private _mainThread As System.Threading.Thread = Nothing
    Private ReadOnly _syncRoot As New Object()

    Public Sub SetNext(nextValue As T)
        SyncLock _syncRoot
            _nextThreadWork = nextValue
        End SyncLock
        ThreadStarter()
    End Sub

    Private Sub ThreadStarter()
        Dim worker As System.Threading.Thread = Nothing
        Dim workValue As T = Nothing
        SyncLock _syncRoot
            If _mainThread Is Nothing Then
                _mainThread = New System.Threading.Thread(AddressOf WorkerThread)
                worker = _mainThread
                workValue = _nextThreadWork
                _nextThreadWork = Nothing
            End If
        End SyncLock
        If worker IsNot Nothing Then
            RaiseEvent OnBusy(True)
            worker.Start(workValue)
        End If
    End Sub

    Private Sub WorkerThread(workingValue As Object)
        If TypeOf (workingValue) Is T Then
            RaiseEvent OnThreadWork(workingValue)
        End If

        RaiseEvent OnScheduleThread()
    End Sub

    Public Sub PerformThreadScheduling() Handles Me.OnScheduleThread
        Dim hasNext As Boolean
        SyncLock _syncRoot
            _mainThread = Nothing
            hasNext = _nextThreadWork IsNot Nothing
        End SyncLock
        If hasNext Then
            ThreadStarter()
        Else
            RaiseEvent OnBusy(False)
        End If
    End Sub
End Class
