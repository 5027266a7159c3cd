''' <summary>
''' The completion delegates and event args of wsImage's XxxAsync calls: Result holds the
''' service's answer, and reading it rethrows the call's error.
''' </summary>
Public Class wsImageCompletedEventArgs(Of T)
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' These are the service call's return values in order; only the first is ever read, through
    ''' Result.
    ''' </summary>
    Private ReadOnly results() As Object

    ''' <summary>
    ''' The constructor is Friend, so only this assembly can build these args; the error and the
    ''' cancel flag are kept by AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As T
        Get
            ' This throws a TargetInvocationException wrapping the call's error, or an
            ' InvalidOperationException if the call was cancelled, before results is touched, so a
            ' failed call never yields a value.
            Me.RaiseExceptionIfNecessary()
            ' CType turns the first slot into T; a Nothing slot gives Nothing for Byte() and False
            ' or 0 for Boolean and Long.
            Return CType(Me.results(0), T)
        End Get
    End Property
End Class

''' <summary>
''' Result is a Byte(), like the synchronous GetCurrentImage that GetCitationsForBatch calls once
''' per document.
''' </summary>
Public Delegate Sub GetCurrentImageCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentImageCompletedEventArgs)

Public Class GetCurrentImageCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Byte())
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub GetOriginalImageCompletedEventHandler(ByVal sender As Object, ByVal e As GetOriginalImageCompletedEventArgs)

''' <summary>
''' This has the same Byte() result as GetCurrentImage, for the GetOriginalImage call.
''' </summary>
Public Class GetOriginalImageCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Byte())
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub SaveImage_v2_2CompletedEventHandler(ByVal sender As Object, ByVal e As SaveImage_v2_2CompletedEventArgs)

''' <summary>
''' Each Boolean result below is read the same way: an errored call throws when Result is read
''' instead of giving False.
''' </summary>
Public Class SaveImage_v2_2CompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub DeleteImageFileCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteImageFileCompletedEventArgs)

''' <summary>
''' Each call gets its own delegate and args class even though the bodies are identical; they differ
''' only in the T passed to the base.
''' </summary>
Public Class DeleteImageFileCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub SaveImageCompletedEventHandler(ByVal sender As Object, ByVal e As SaveImageCompletedEventArgs)

''' <summary>
''' These are the args of the asynchronous SaveImage; the synchronous SaveImage that UploadBatch
''' calls returns the same Boolean.
''' </summary>
Public Class SaveImageCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub SaveImageWithModeCompletedEventHandler(ByVal sender As Object, ByVal e As SaveImageWithModeCompletedEventArgs)

Public Class SaveImageWithModeCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub DeleteImageCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteImageCompletedEventArgs)

''' <summary>
''' DeleteImage and DeleteImage2 have separate args types, so a handler written for one cannot be
''' attached to the other's delegate.
''' </summary>
Public Class DeleteImageCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub DeleteImage2CompletedEventHandler(ByVal sender As Object, ByVal e As DeleteImage2CompletedEventArgs)

Public Class DeleteImage2CompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub HasImageCompletedEventHandler(ByVal sender As Object, ByVal e As HasImageCompletedEventArgs)

''' <summary>
''' A handler that must not throw has to check e.Error and e.Cancelled before it reads Result.
''' </summary>
Public Class HasImageCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Boolean)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub GetImageChunkCompletedEventHandler(ByVal sender As Object, ByVal e As GetImageChunkCompletedEventArgs)

''' <summary>
''' The Byte() result of GetImageChunk; an errored call throws when Result is read rather than
''' giving Nothing.
''' </summary>
Public Class GetImageChunkCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Byte())
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub DataLengthCompletedEventHandler(ByVal sender As Object, ByVal e As DataLengthCompletedEventArgs)

''' <summary>
''' This is the only Long result here; CType brings the boxed Long out of results(0).
''' </summary>
Public Class DataLengthCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Long)
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub GetReportCompletedEventHandler(ByVal sender As Object, ByVal e As GetReportCompletedEventArgs)

''' <summary>
''' GetReport, RunReport and InCourtRunReport all hand back a Byte() through Result.
''' </summary>
Public Class GetReportCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Byte())
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub RunReportCompletedEventHandler(ByVal sender As Object, ByVal e As RunReportCompletedEventArgs)

Public Class RunReportCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Byte())
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Delegate Sub InCourtRunReportCompletedEventHandler(ByVal sender As Object, ByVal e As InCourtRunReportCompletedEventArgs)

''' <summary>
''' Like every class here, this constructor only passes its four values up to
''' wsImageCompletedEventArgs.
''' </summary>
Public Class InCourtRunReportCompletedEventArgs
    Inherits wsImageCompletedEventArgs(Of Byte())
    Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class
