' Event data for a pending change to a control's read-only state: it carries the affected control,
' the requested read-only value and a Cancel flag. Handlers can change ReadOnly or set Cancel to
' alter or veto the change.
Imports System.Windows.Forms
Public Class ReadOnlyBeingSetEventArgs
    Inherits EventArgs


        Private _ActiveControl As Control = Nothing
        Public ReadOnly Property ActiveControl() As Control
            Get
                Return _ActiveControl
            End Get
        End Property

        Private _ReadOnly As Boolean = False
        Public Property [ReadOnly]() As Boolean
            Get
                Return _ReadOnly
            End Get
            Set(ByVal Value As Boolean)
                _ReadOnly = Value
            End Set
        End Property
    Private _Cancel As Boolean = False
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal Value As Boolean)
            _Cancel = Value
        End Set
    End Property

    Public Sub New(ByVal pControl As Control, ByVal pReadOnly As Boolean)
        _ActiveControl = pControl
        _ReadOnly = pReadOnly
    End Sub
    ''' <summary>
    ''' Kept private so every instance must be built with a control and an initial read-only value.
    ''' </summary>
    Private Sub New()
    End Sub
End Class
