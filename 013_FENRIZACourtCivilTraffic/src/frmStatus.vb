''' <summary>
''' Declares frmStatus with an empty body that adds no fields, methods or event handlers.
''' </summary>
Public Class frmStatus

End Class
