''' <summary>
''' Dispose here releases nothing and does not dispose the contained cCitation items, so each
''' citation must be disposed on its own.
''' </summary>
Public Class cCitations
    Inherits List(Of cCitation)
    Implements IDisposable

#Region "IDisposable Support "
    Private disposedValue As Boolean = False ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
