''' <summary>
''' Lists the storage containers about to be removed and asks to confirm; OK removes them.
''' </summary>
Public Class frmConfirmDelete

    Public Sub New(ByVal pNodes As List(Of TreeNode))
        InitializeComponent()
        For Each lNode As TreeNode In pNodes
            lstContainers.Items.Add(lNode.Text)
        Next
        lblMessage.Text = String.Format("The following {0} container(s) and their contents will be removed. Continue?", pNodes.Count)
    End Sub

End Class
