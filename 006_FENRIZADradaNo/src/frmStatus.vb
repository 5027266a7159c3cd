''' <summary>
''' Fixed, topmost status window. Callers update lblStatus and pbStatus directly.
''' </summary>
Public Class frmStatus

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
