' Watches the application's message queue and calls the owner's TabHit each time a Tab key-down
' message passes through. It acts only while registered through Application.AddMessageFilter, and
' after Dispose the owner reference is gone, so later messages are ignored.
Imports System.Windows.Forms

Public Class TabMessageFilter
    Implements IMessageFilter, IDisposable
    Protected Const WM_KEYDOWN As Integer = &H100
    Protected _OwnerControl As INeedsTabHint

    Public Sub New(ByVal pcOwnerControl As INeedsTabHint)
        _OwnerControl = pcOwnerControl
    End Sub

    ''' <summary>
    ''' No value is returned explicitly, so the result is False and every message, Tab included,
    ''' still reaches its target control after TabHit runs.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        If _OwnerControl IsNot Nothing Then
            If m.Msg = WM_KEYDOWN Then
                ' For a key-down, WParam holds the virtual-key code alone, so Shift+Tab also
                ' matches here.
                If CInt(m.WParam) = Keys.Tab Then
                    _OwnerControl.TabHit()
                End If
            End If
        End If
    End Function
#Region " IDisposable Support "
    ' local members
    Private disposedValue As Boolean   ' To detect redundant dispose calls
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' With the owner cleared, PreFilterMessage skips all later messages even if the
                ' filter is still registered.
                _OwnerControl = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' dispose the class properties
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
