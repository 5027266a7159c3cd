' Lets the user pick a storage container from a tree whose root nodes are the storage locations
' that accept containers. Child nodes are filled only when a node is selected: a location node
' gets its containers, and a container node gets its child containers. Each selection goes through
' the SelectedContainer property, whose setter rewrites the status label and decides whether OK is
' enabled. OK and Cancel only set DialogResult, so the caller reads SelectedContainer after the
' dialog closes.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Public Class frmSelectContainer
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()
    End Sub
#Region " Properties "
    ''' <summary>
    ''' Backing field; assign through SelectedContainer instead so the label and the OK button stay
    ''' in step with it.
    ''' </summary>
    Private _selectedContainer As cStorageContainer = Nothing
    Public Property SelectedContainer() As cStorageContainer
        Get
            Return _selectedContainer
        End Get
        Set(ByVal value As cStorageContainer)
            _selectedContainer = value
            SetLabelText()
        End Set
    End Property
#End Region
#Region " Methods "

    ''' <summary>
    ''' OK is enabled only for a container that accepts storage items. For example, a container
    ''' described as "Shelf A" that holds 3 items with MaxNumberStorageItems 0 shows "Shelf A stores
    ''' 3 of unlimited items."; with a maximum of 10 it shows "3 of 10 items."
    ''' </summary>
    Private Sub SetLabelText()
        If SelectedContainer IsNot Nothing Then
            If SelectedContainer.AcceptsStorageItems Then
                lblSelectedContainer.Text = String.Format("{0} stores {1} of {2} items.", SelectedContainer.StorageDescription, cStorageContainer.ItemCount(SelectedContainer.StorageContainerID), IIf(SelectedContainer.MaxNumberStorageItems = 0, "unlimited", SelectedContainer.MaxNumberStorageItems))
                Me.btnOK.Enabled = True
            Else
                lblSelectedContainer.Text = String.Format("{0} does not accept storage items.", SelectedContainer.StorageDescription)
                Me.btnOK.Enabled = False
            End If
        Else
            lblSelectedContainer.Text = "No storage container selected"
            Me.btnOK.Enabled = False
        End If

    End Sub
    Private Sub SetupDisplay()
        LoadTreeView()
    End Sub
#Region " Treeview related methods "

    ''' <summary>
    ''' Layout is suspended while the tree is cleared and refilled. Selecting the first root raises
    ''' AfterSelect, which loads that location's containers and sets SelectedContainer to Nothing
    ''' because the root holds a location.
    ''' </summary>
    Private Sub LoadTreeView()
        Me.tvStorage.SuspendLayout()
        Me.CleartvStorage()
        Me.LoadtvStorage()
        If tvStorage.Nodes.Count > 0 Then
            tvStorage.SelectedNode = tvStorage.Nodes.Item(0)
        End If
        Me.tvStorage.ResumeLayout()
    End Sub
    Private Sub CleartvStorage()
        ClearNodes(tvStorage)
    End Sub

    ''' <summary>
    ''' Walks the root nodes of tvStorage and clears each one's subtree and Tag.
    ''' </summary>
    Private Sub ClearNodes(ByVal ptreeview As System.Windows.Forms.TreeView)
        For Each lnode As TreeNode In Me.tvStorage.Nodes
            ClearNodes(lnode)
        Next
    End Sub
    ''' <summary>
    ''' Recurses depth-first, so every descendant's Tag is released before this node's child
    ''' collection is emptied.
    ''' </summary>
    Private Sub ClearNodes(ByVal pnode As System.Windows.Forms.TreeNode)
        For Each lnode As System.Windows.Forms.TreeNode In pnode.Nodes
            ClearNodes(lnode)
        Next
        pnode.Tag = Nothing
        pnode.Nodes.Clear()
    End Sub
    Private Sub LoadtvStorage()
        ' The sort puts locations that accept containers first and then orders by description.
        ' Only those locations become root nodes.
        CourtGlobal.Globals.StorageLocations.Sort("AcceptsContainers DESC, Description ASC")
        For Each lLocation As cStorageLocation In CourtGlobal.Globals.StorageLocations
            If lLocation.AcceptsContainers Then DisplayLocation(lLocation)
        Next
    End Sub
    Private Sub DisplayLocation(ByVal plocation As cStorageLocation)
        ' The node key is the location ID as text. A location whose ID is already present adds no
        ' second node, and the existing node is left unchanged.
        If Not tvStorage.Nodes.ContainsKey(plocation.StorageLocationID.ToString) Then
            Dim lNewNode As TreeNode = tvStorage.Nodes.Add(plocation.StorageLocationID.ToString, plocation.Description)
            lNewNode.Name = plocation.StorageLocationID.ToString
            lNewNode.Tag = plocation

        Else
            Dim lexistingnode As TreeNode = tvStorage.Nodes.Item(plocation.StorageLocationID.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Keyed by container ID in the same way, so selecting a location again does not duplicate its
    ''' container nodes.
    ''' </summary>
    Private Sub AddContainerNode(ByVal parentTreeNode As System.Windows.Forms.TreeNode, ByVal pcontainer As cStorageContainer)
        If Not parentTreeNode.Nodes.ContainsKey(pcontainer.StorageContainerID.ToString) Then
            Dim lNewNode As TreeNode = parentTreeNode.Nodes.Add(pcontainer.StorageContainerID.ToString, pcontainer.Description)
            lNewNode.Name = pcontainer.StorageContainerID.ToString
            lNewNode.Tag = pcontainer

        Else
            Dim lexistingnode As TreeNode = parentTreeNode.Nodes.Item(pcontainer.StorageContainerID.ToString)
        End If

    End Sub
    ''' <summary>
    ''' Runs on every selection and chooses the work by the node's Tag. A location adds its
    ''' containers sorted by description, a container adds its child containers, and any other Tag
    ''' adds nothing.
    ''' </summary>
    Private Sub AddContainerNodes(ByVal parentTreeNode As System.Windows.Forms.TreeNode)
        If TypeOf parentTreeNode.Tag Is cStorageLocation Then
            Dim lLocation As cStorageLocation = parentTreeNode.Tag
            lLocation.StorageContainers.Sort("Description ASC")
            For Each lcontainer As cStorageContainer In lLocation.StorageContainers
                AddContainerNode(parentTreeNode, lcontainer)
            Next
            lLocation = Nothing
        ElseIf TypeOf parentTreeNode.Tag Is cStorageContainer Then
            Dim lcontainer As cStorageContainer = parentTreeNode.Tag
            AddChildContainerNodes(parentTreeNode, lcontainer)
            lcontainer = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Loads only when the node has no children yet, so repeated selection does not reload.
    ''' SetSubContainers is called before sorting and indexing the child list. Nodes are added in
    ''' batches of 100; for example, 250 children go in as 100, 100, and then 50 in the final
    ''' AddRange.
    ''' </summary>
    Private Sub AddChildContainerNodes(ByVal parenttreenode As System.Windows.Forms.TreeNode, ByVal thiscontainer As cStorageContainer)
        If parenttreenode.Nodes.Count = 0 Then
            Dim lnodes As New List(Of TreeNode)
            Dim lnode As TreeNode = Nothing
            Dim lNodeCount As Integer = 0
            thiscontainer.ChildContainers.SetSubContainers()

            thiscontainer.ChildContainers.SortByChildContainerDescription()

            Dim lchildcontainer As cChildContainer = Nothing

            For li As Integer = 0 To thiscontainer.ChildContainers.Count - 1

                lchildcontainer = thiscontainer.ChildContainers.SortOrderItem(li)
                lnode = New TreeNode(lchildcontainer.Container.Description)
                With lnode
                    .Name = lchildcontainer.Container.StorageContainerID.ToString
                    .Tag = lchildcontainer.Container
                End With
                lnodes.Add(lnode)

                lNodeCount += 1
                If lNodeCount >= 100 Then
                    parenttreenode.Nodes.AddRange(lnodes.ToArray)
                    lnodes.Clear()
                    lNodeCount = 0
                End If

            Next
            parenttreenode.Nodes.AddRange(lnodes.ToArray)
        End If
    End Sub
    ''' <summary>
    ''' Same lazy pattern for storage items, batched by 500; for example, 1200 items go in as 500,
    ''' 500, and 200. A node whose Tag is not a container gets no children.
    ''' </summary>
    Private Sub AddItemNodes(ByVal pcontainerNode As System.Windows.Forms.TreeNode)
        If pcontainerNode.Nodes.Count = 0 Then
            Me.Cursor = Cursors.WaitCursor
            Dim lcontainer As cStorageContainer = TryCast(pcontainerNode.Tag, cStorageContainer)
            Dim lnode As TreeNode = Nothing
            Dim lnodes As New List(Of TreeNode)
            Dim lNodeCount As Integer = 0
            If lcontainer IsNot Nothing Then
                lcontainer.StorageItems.Sort("Description ASC")
                For Each litem As cStorageItem In lcontainer.StorageItems
                    lnode = New TreeNode(litem.Description)
                    With lnode
                        .Name = litem.StorageItemID.ToString
                        .Tag = litem
                    End With
                    lnodes.Add(lnode)
                    lNodeCount += 1
                    If lNodeCount >= 500 Then
                        pcontainerNode.Nodes.AddRange(lnodes.ToArray)
                        lnodes.Clear()
                        lNodeCount = 0
                    End If
                Next
            End If
            If lNodeCount > 0 Then
                pcontainerNode.Nodes.AddRange(lnodes.ToArray)
                lnodes.Clear()
                lNodeCount = 0
            End If
        End If
    End Sub
#End Region

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' A container node becomes the selection, and a location node clears it. The children of the
    ''' selected node are then loaded, so expanding the tree requires selecting a node.
    ''' </summary>
    Private Sub tvStorage_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvStorage.AfterSelect
        If tvStorage.SelectedNode IsNot Nothing Then
            If TypeOf tvStorage.SelectedNode.Tag Is cStorageContainer Then
                SelectedContainer = tvStorage.SelectedNode.Tag
            Else
                SelectedContainer = Nothing
            End If
            AddContainerNodes(tvStorage.SelectedNode)
        Else
            SelectedContainer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a modally shown form; the caller then reads SelectedContainer.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region
End Class
