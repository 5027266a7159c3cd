''' <summary>
''' Caps the panel's maximum width at its parent's current width, read again on each get, so it
''' cannot grow wider than its container.
''' </summary>
Public Class NonHorizontalTableLayoutPanel
    Inherits TableLayoutPanel

    Public Overrides Property MaximumSize() As System.Drawing.Size
        Get
            Dim l_Size As Size

            If Me.Parent IsNot Nothing Then
                ' A height of 0 means no height limit in WinForms.
                l_Size = New Size(Me.Parent.Width, 0)
            Else
                l_Size = MyBase.MaximumSize
            End If

            Return l_Size
        End Get
        Set(ByVal value As System.Drawing.Size)
            ' The stored value is returned only while the panel has no parent.
            MyBase.MaximumSize = value
        End Set
    End Property
End Class
