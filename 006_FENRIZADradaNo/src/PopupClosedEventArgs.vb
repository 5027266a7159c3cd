''' <summary>
''' Carries the closed popup form to event handlers; it is set once in the constructor and is
''' read-only afterwards.
''' </summary>
Public Class PopupClosedEventArgs
    Inherits EventArgs

    Private m_popup As Windows.Forms.Form = Nothing

    Public ReadOnly Property Popup() As Windows.Forms.Form
        Get
            Return m_popup
        End Get
    End Property
    Public Sub New(ByVal popup As Windows.Forms.Form)
        m_popup = popup
    End Sub
End Class
