' Helper routines for WinForms: clearing a TreeView after setting the Tag of every node in the
' whole tree to Nothing, building a text description of a control and its chain of parents, and
' making a solid brush from a color.
Imports System.Windows.Forms
Imports System.Text

Public Module Utilities
    Public Sub ClearTree(ByVal tTree As System.Windows.Forms.TreeView)
        If tTree IsNot Nothing AndAlso tTree.IsDisposed = False Then
            'remove sub objects from the tags in the nodes
            For Each Node As TreeNode In tTree.Nodes
                ' Tags are cleared before Nodes.Clear, so objects stored in them lose this
                ' reference even if the removed nodes are still referenced elsewhere.
                CleanNodeTags(Node)
            Next
            tTree.Nodes.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Recurses depth-first through the child nodes. pNode must not be Nothing.
    ''' </summary>
    Public Sub CleanNodeTags(ByVal pNode As TreeNode)
        pNode.Tag = Nothing
        For Each tChildNode As TreeNode In pNode.Nodes
            CleanNodeTags(tChildNode)
        Next
    End Sub

    Public Function GetControlHeirarchy(ByVal tControl As Control) As String
        Dim sbString As New StringBuilder
        If tControl IsNot Nothing Then
            Call AddChildControlName(tControl, sbString)
        Else
            sbString.AppendLine("(Unknown)")
        End If
        Return sbString.ToString
    End Function
    ''' <summary>
    ''' Walks up through the Parent chain. For example, a Button named btnOk on a form named Main
    ''' gives "btnOk (System.Windows.Forms.Button)", the marker line, then ".Main (its type)" and
    ''' the marker again, so the topmost control also ends with the marker.
    ''' </summary>
    Private Sub AddChildControlName(ByVal tControl As Control, ByVal sbString As StringBuilder)
        If sbString.Length > 0 Then
            sbString.Append(".")
        End If
        If tControl.Name <> "" Then
            sbString.Append(tControl.Name)
            sbString.Append(" ")
        End If
        sbString.Append("(")
        sbString.Append(tControl.GetType.FullName)
        sbString.AppendLine(")")
        sbString.AppendLine("-Parent Control below -")
        ' do the parent
        If tControl.Parent IsNot Nothing Then
            AddChildControlName(tControl.Parent, sbString)
        End If
    End Sub

    ''' <summary>
    ''' The caller owns the returned brush and must dispose it.
    ''' </summary>
    Public Function CreateSolidBrush(ByVal pColor As Color) As SolidBrush
        Return New SolidBrush(pColor)
    End Function

End Module
