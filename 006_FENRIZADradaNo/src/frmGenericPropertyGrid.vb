''' <summary>
''' Wraps a PropertyGrid so callers set or read the displayed object through GridSelectedObject,
''' which passes straight through to the grid.
''' </summary>
Public Class frmGenericPropertyGrid

    <System.ComponentModel.Description("Gets sets the object displayed in the grid")> _
    <System.ComponentModel.Category("FENRIZA")> _
    Public Property GridSelectedObject() As Object
        Get
            Return pgrGrid.SelectedObject
        End Get
        Set(ByVal value As Object)
            pgrGrid.SelectedObject = value
        End Set
    End Property

End Class
