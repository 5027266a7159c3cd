''' <summary>
''' Carries the popup form and cursor point for a cancellable event. Popup and CursorLocation are
''' fixed at construction, and Cancel is the only value a handler can change.
''' </summary>
Public Class PopupCancelEventArgs
    Inherits EventArgs

    Private m_cancel As Boolean = False
    Private m_popup As Windows.Forms.Form = Nothing
    Private location As Drawing.Point


    Public Sub New(ByVal popup As Windows.Forms.Form, ByVal location As Drawing.Point)
        m_popup = popup
        Me.location = location
        m_cancel = False


    End Sub

    Public ReadOnly Property Popup() As Windows.Forms.Form
        Get
            Return m_popup
        End Get
    End Property
    Public ReadOnly Property CursorLocation() As Drawing.Point
        Get
            Return location
        End Get
    End Property
    ''' <summary>
    ''' Starts False, and any handler may set it; a later handler can set it back.
    ''' </summary>
    Public Property Cancel() As Boolean
        Get
            Return m_cancel
        End Get
        Set(ByVal value As Boolean)
            m_cancel = value
        End Set
    End Property
End Class
