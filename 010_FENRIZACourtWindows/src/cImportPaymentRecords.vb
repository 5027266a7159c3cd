Imports System.Collections.ObjectModel
''' <summary>
''' Import records keyed by CaseID, one per case. Add throws ArgumentException for a case already
''' present, so ValidateFile checks Contains and reuses the record from Item.
''' </summary>
Public Class cImportPaymentRecords
    Inherits KeyedCollection(Of Integer, cImportPaymentRecord)
    Implements IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Tell the KeyedCollection what the key is.  
    ''' This function may not be necessary depending on how the collection class is implemented.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetKeyForItem(item As cImportPaymentRecord) As Integer
        Return item.CaseID
    End Function


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposing the collection disposes each record as well.
                For Each Item As cImportPaymentRecord In Me
                    Item.Dispose()
                Next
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


End Class
