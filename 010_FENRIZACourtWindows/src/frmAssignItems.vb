''' <summary>
''' Confirms assigning the grid's selected storage items to the destination container: the move
''' confirmation with "Assign" for its verb. Yes assigns, No lets another container be picked,
''' Cancel leaves assign mode.
''' </summary>
Public Class frmAssignItems
    Inherits frmMoveItems

    Public Sub New(ByVal destinationNode As TreeNode, ByVal nodesToAssign As List(Of TreeNode))
        MyBase.New(destinationNode, nodesToAssign, "Assign")
    End Sub

End Class
