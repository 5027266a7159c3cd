''' <summary>
''' Confirms moving the checked storage nodes to the destination node. Yes moves them, No keeps
''' them checked so another destination can be picked, Cancel gives up the move.
''' </summary>
Public Class frmMoveItems

    Public Sub New(ByVal destinationNode As TreeNode, ByVal nodesToMove As List(Of TreeNode))
        Me.New(destinationNode, nodesToMove, "Move")
    End Sub

    Protected Sub New(ByVal destinationNode As TreeNode, ByVal nodes As List(Of TreeNode), ByVal verb As String)
        InitializeComponent()

        Me.Text = verb & " Items"
        btnYes.Text = verb
        lblPrompt.Text = String.Format("{0} these {1} item(s) to ""{2}""?", verb, nodes.Count, destinationNode.FullPath)
        For Each node As TreeNode In nodes
            lstItems.Items.Add(node.Text)
        Next
    End Sub

End Class
