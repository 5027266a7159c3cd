''' <summary>
''' An empty control class with no members beyond its declaration.
''' </summary>
Public Class ucSearchItemGrid

End Class
