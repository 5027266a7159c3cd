''' <summary>
''' Wraps a Windows Forms Shortcut value so it shows as text, for example in a list. ToString gives
''' the enum name, or {None} for Shortcut.None.
''' </summary>
Public Class ShortcutWrapper

    Private m_shortcut As Windows.Forms.Shortcut = Nothing

    Public Sub New(ByVal shortcut As Windows.Forms.Shortcut)
        m_shortcut = shortcut
    End Sub
    Public ReadOnly Property Shortcut() As Windows.Forms.Shortcut
        Get
            Return m_shortcut
        End Get
    End Property
    Public Overrides Function ToString() As String
        If m_shortcut = Windows.Forms.Shortcut.None Then
            Return "{None}"
        End If
        Return m_shortcut.ToString
    End Function
End Class
