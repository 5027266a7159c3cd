''' <summary>
''' Maintains a storage hierarchy of locations, containers and stored items in a tree, alongside a
''' grid of items that have no storage place yet. The tree starts with only location nodes and fills
''' in child containers and items when a node is selected. Each node's Tag holds its business
''' object, which drives the detail pane, the toolbar button states and every tree action. Moving
''' checked nodes and assigning grid rows both work in two steps: a toolbar click sets a mode flag,
''' and the next node the user selects is taken as the destination in AfterSelect. That selection
''' opens a confirmation dialog, then the business objects are updated and the tree nodes are moved
''' or reloaded.
''' </summary>
Public Class ucStorageMaintenance
    Inherits FENRIZA.DradaNo.FENRIZAUserControl
#Region "Declarations"
    ''' <summary>
    ''' Column indices of fgItems, starting at 0 for Description and running in order; RefreshRow
    ''' writes cells by these values, so they must match the grid's column layout.
    ''' </summary>
    Private Enum fgCol
        Description = 0
        CaseNumber
        Exhibit
        ExhibitId
        CreateDate
    End Enum
    ''' <summary>
    ''' Created on first use by the UnassignedItems property, and disposed and reset to Nothing by
    ''' ClearUnassignedItems before each grid reload.
    ''' </summary>
    Private _unassignedItems As Business.cStorageItems = Nothing 'Collection of cstorageitems for the unassigned Items Tab

#End Region
#Region "Constructors"
    ''' <summary>
    ''' SetupDisplay has to run after InitializeComponent, because it fills tvStorage and fgItems,
    ''' which must already exist.
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.SetupDisplay()
    End Sub
#End Region
#Region "Properties"
    Private WithEvents _ucStorageDetail As ucStorageDetail = Nothing 'Storage detail view on the right pane
    ''' <summary>
    ''' Lazily builds the unassigned-items collection against the shared database and globals, so a
    ''' fresh one is made after each ClearUnassignedItems.
    ''' </summary>
    Private ReadOnly Property UnassignedItems As Business.cStorageItems
        Get
            If _unassignedItems Is Nothing Then
                _unassignedItems = New Business.cStorageItems(CourtGlobal.Database, CourtGlobal.Globals)
            End If
            Return _unassignedItems
        End Get
    End Property
    ''' <summary>
    ''' The node whose kind (item, container or location) picks the branch in MoveSelectedItems; the
    ''' multi-select start node wins over the tree's current selection when one is set.
    ''' </summary>
    Private ReadOnly Property SelectionNode As TreeNode
        Get
            If _startnode IsNot Nothing Then
                Return _startnode
            Else
                Return Me.tvStorage.SelectedNode
            End If
        End Get
    End Property
    ''' <summary>
    ''' Creates the detail view on first access, hides its check-out display, docks it to fill
    ''' pnlDetail and brings it in front of the panel's other controls.
    ''' </summary>
    Private ReadOnly Property StorageDetail() As ucStorageDetail
        Get
            If _ucStorageDetail Is Nothing Then
                _ucStorageDetail = New ucStorageDetail()
                _ucStorageDetail.ShowCheckOuts = False
                _ucStorageDetail.Dock = DockStyle.Fill
                Me.pnlDetail.Controls.Add(_ucStorageDetail)
                _ucStorageDetail.BringToFront()
            End If
            Return _ucStorageDetail
        End Get
    End Property
#End Region
#Region "Event Handlers"
    Private _controldown As Boolean = False 'Whether or not the Control key is pressed
    Private _startnode As TreeNode = Nothing 'When selecting multiple nodes the first node that is clicked on
    Private _selectednodes As New List(Of TreeNode) 'the list of nodes that are checked in the treeview
    Private _movingItems As Boolean = False 'Whether or not items are in the process of being moved
    Private _assigningItems As Boolean = False 'Whether or not items are in the process of the unassigned items grid being assigned to location/container
    ''' <summary>
    ''' Declared Shared, so handlers attached to the class are raised by any instance of this
    ''' control; it carries the case id and the tab name to open.
    ''' </summary>
    Public Shared Event OpenSingleCase(ByVal caseid As Int32, ByVal pTabName As String)
#End Region

#Region "Methods"
#Region "General"
    ''' <summary>
    ''' Clears and disposes the detail view if it was created, empties the grid, then disposes the
    ''' business object held by every tree node.
    ''' </summary>
    Public Sub ClearControl()
        If _ucStorageDetail IsNot Nothing Then
            _ucStorageDetail.ClearControl()
            _ucStorageDetail.Dispose()
        End If
        Me.ClearfgItems()
        Me.ClearNodes(Me.tvStorage)
    End Sub

    Private Sub SetupDisplay()
        Me.LoadTreeView()
        Me.LoadfgItems()
    End Sub

    ''' <summary>
    ''' Fills utmStorage with the form tools registered under the "StorageMaintenance" key when the
    ''' control loads.
    ''' </summary>
    Private Sub ucStorageMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CourtGlobal.PopulateFormsOnToolbar(Me.utmStorage, "StorageMaintenance", 0)
    End Sub
#End Region
#Region "TreeView"
    ''' <summary>
    ''' Layout is suspended while the old nodes are disposed and the root locations are reloaded,
    ''' then the first root node is selected and the buttons are updated.
    ''' </summary>
    Private Sub LoadTreeView()
        Me.tvStorage.SuspendLayout()
        Me.CleartvStorage()
        Me.LoadtvStorage()

        If Me.tvStorage.Nodes.Count > 0 Then
            ' Selecting a node raises AfterSelect, which shows that location in the detail pane
            ' and adds its container nodes.
            Me.tvStorage.SelectedNode = Me.tvStorage.Nodes(0)
        End If

        Me.SetButtonsEnabled()
        Me.tvStorage.ResumeLayout()

    End Sub
    Private Sub CleartvStorage()

        Me.ClearNodes(Me.tvStorage)

    End Sub
    ''' <summary>
    ''' Walks the root nodes of tvStorage and clears each subtree.
    ''' </summary>
    Private Sub ClearNodes(ByVal ptreeview As TreeView)
        For Each nd As TreeNode In Me.tvStorage.Nodes
            Me.ClearNodes(nd)
        Next

    End Sub
    ''' <summary>
    ''' Depth-first: the children are cleared before the node itself, then the node's Tag object is
    ''' disposed and detached. Every Tag in the subtree must be a FENRIZABaseClassItem, or the
    ''' DirectCast throws.
    ''' </summary>
    Private Sub ClearNodes(ByVal pnode As TreeNode)
        For Each nd As TreeNode In pnode.Nodes
            Me.ClearNodes(nd)
        Next
        DirectCast(pnode.Tag, FENRIZA.SharedRemoting.FENRIZABaseClassItem).Dispose()
        pnode.Tag = Nothing
        pnode.Nodes.Clear()
    End Sub
    Private Sub LoadtvStorage()

        ' Sorts the shared location collection so locations that accept containers come first,
        ' each group in description order; the tree only shows them in this order when built here.
        Call CourtGlobal.Globals.StorageLocations.Sort("AcceptsContainers DESC, Description ASC")
        For Each location As Business.cStorageLocation In CourtGlobal.Globals.StorageLocations
            Me.DisplayLocation(location)
        Next
    End Sub
    ''' <summary>
    ''' Adds a root node keyed by the location id string, with the location as Tag; a location whose
    ''' key is already present is skipped, so repeated calls add no duplicates.
    ''' </summary>
    Private Sub DisplayLocation(ByVal plocation As Business.cStorageLocation)
        If Not Me.tvStorage.Nodes.ContainsKey(plocation.StorageLocationID.ToString) Then
            Dim trnLocation As TreeNode
            trnLocation = Me.tvStorage.Nodes.Add(plocation.StorageLocationID.ToString, plocation.Description)
            trnLocation.Name = plocation.StorageLocationID.ToString
            trnLocation.Tag = plocation
        End If
    End Sub
    ''' <summary>
    ''' Adds one container under the parent node, keyed by container id; an id already present under
    ''' that parent is skipped.
    ''' </summary>
    Private Sub AddContainerNode(ByVal parentTreeNode As TreeNode, ByVal pcontainer As Business.cStorageContainer)
        If Not parentTreeNode.Nodes.ContainsKey(pcontainer.StorageContainerID.ToString) Then
            Dim trnContainer As TreeNode
            trnContainer = parentTreeNode.Nodes.Add(pcontainer.StorageContainerID.ToString, pcontainer.Description)
            trnContainer.Name = pcontainer.StorageContainerID.ToString
            trnContainer.Tag = pcontainer
        End If
    End Sub
    ''' <summary>
    ''' Fills a node's direct child containers on demand: a location's own containers sorted by
    ''' description, or a container's sub-containers. Other Tag types add nothing.
    ''' </summary>
    Private Sub AddContainerNodes(ByVal parentTreeNode As TreeNode)
        If TypeOf parentTreeNode.Tag Is Business.cStorageLocation Then
            Dim lstorageLocation As Business.cStorageLocation
            lstorageLocation = DirectCast(parentTreeNode.Tag, Business.cStorageLocation)
            lstorageLocation.StorageContainers.Sort("Description ASC")
            For Each scontainer As Business.cStorageContainer In lstorageLocation.StorageContainers
                Me.AddContainerNode(parentTreeNode, scontainer)
            Next
            lstorageLocation = Nothing
        ElseIf TypeOf parentTreeNode.Tag Is Business.cStorageContainer Then
            Dim lstorageContainer As Business.cStorageContainer
            lstorageContainer = DirectCast(parentTreeNode.Tag, Business.cStorageContainer)
            Me.AddChildContainerNodes(parentTreeNode, lstorageContainer)
            lstorageContainer = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Sub-containers are added only while the node has no children yet, so they load once per node
    ''' until the node's children are cleared.
    ''' </summary>
    Private Sub AddChildContainerNodes(ByVal parenttreenode As TreeNode, ByVal thiscontainer As Business.cStorageContainer)
        If parenttreenode.Nodes.Count = 0 Then
            Dim alstnd As List(Of TreeNode) = New List(Of TreeNode)
            Dim trncontainer As TreeNode = Nothing
            Dim icount As Int32 = 0
            thiscontainer.ChildContainers.SetSubContainers()
            thiscontainer.ChildContainers.SortByChildContainerDescription()

            Dim linstorageContainers As Business.cChildContainer = Nothing
            ' Reads the children by sort position through SortOrderItem, so the nodes appear in
            ' the description order set just above.
            For Iindex As Int32 = 0 To CInt(thiscontainer.ChildContainers.Count) - 1
                linstorageContainers = CType(thiscontainer.ChildContainers.SortOrderItem(Iindex), Business.cChildContainer)
                With linstorageContainers

                    trncontainer = New TreeNode(.Container.Description)
                    With trncontainer
                        .Name = linstorageContainers.Container.StorageContainerID.ToString
                        .Tag = linstorageContainers.Container
                    End With

                    alstnd.Add(trncontainer)
                    icount = icount + 1
                    ' Nodes are added in batches of 100 with AddRange. For example, 250
                    ' sub-containers are added as 100, 100, then the last 50 after the loop.
                    If icount >= 100 Then
                        parenttreenode.Nodes.AddRange(alstnd.ToArray)
                        alstnd.Clear()
                        icount = 0
                    End If
                End With
            Next
            parenttreenode.Nodes.AddRange(alstnd.ToArray)
        End If

    End Sub
    ''' <summary>
    ''' Loads a container's stored items as child nodes, sorted by description, in batches of 500.
    ''' Nothing is loaded if the node already has children, including sub-containers just added by
    ''' AddContainerNodes. The wait cursor set here is reset by AfterSelect's Finally block.
    ''' </summary>
    Private Sub AddItemNodes(ByVal pcontainerNode As TreeNode)
        Dim storageContainer As Business.cStorageContainer
        Dim trnItem As TreeNode
        Dim alstnd As List(Of TreeNode)
        Dim icnt As Integer

        If Not pcontainerNode.Nodes.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            storageContainer = TryCast(pcontainerNode.Tag, Business.cStorageContainer)

            trnItem = Nothing
            alstnd = New List(Of TreeNode)
            icnt = 0

            ' A location node gives Nothing from the TryCast, so no item nodes are built for it.
            If storageContainer IsNot Nothing Then

                storageContainer.StorageItems.Sort("Description ASC")
                For Each itm As Business.cStorageItem In storageContainer.StorageItems
                    trnItem = New TreeNode(itm.Description)
                    With trnItem
                        .Name = itm.StorageItemID.ToString
                        .Tag = itm
                    End With

                    alstnd.Add(trnItem)
                    icnt = icnt + 1
                    If icnt >= 500 Then
                        pcontainerNode.Nodes.AddRange(alstnd.ToArray)
                        alstnd.Clear()
                        icnt = 0
                    End If
                Next
            End If
            ' Adds whatever is left over from the last partial batch; for example, 1,200 items are
            ' added as 500, 500 and then 200.
            If icnt > 0 Then
                pcontainerNode.Nodes.AddRange(alstnd.ToArray)
                alstnd.Clear()
                icnt = 0
            End If

        End If

    End Sub
    ''' <summary>
    ''' "addcontainer" needs a selected container or location, "removecontainer" a selected
    ''' container, and "removelocation" a selected location. "moveselecteditems" depends on checked
    ''' nodes rather than on the selection.
    ''' </summary>
    Private Sub SetButtonsEnabled()
        Me.utmStorage.Tools("addcontainer").SharedProps.Enabled = (Me.tvStorage.SelectedNode IsNot Nothing _
            AndAlso (TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageContainer _
            OrElse TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageLocation))
        Me.utmStorage.Tools("removecontainer").SharedProps.Enabled = (Me.tvStorage.SelectedNode IsNot Nothing _
                                                                      AndAlso (TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageContainer))
        Me.utmStorage.Tools("removelocation").SharedProps.Enabled = (Me.tvStorage.SelectedNode IsNot Nothing _
                                                                     AndAlso (TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageLocation))

        Me.utmStorage.Tools("moveselecteditems").SharedProps.Enabled = (Me._selectednodes.Count > 0)
    End Sub
    ''' <summary>
    ''' Runs when move mode is on and a destination node is selected. It rejects a destination that
    ''' is one of the moved nodes, checks container capacity, then asks for confirmation through
    ''' frmMoveItems.
    ''' </summary>
    Private Sub ShowMoveItems(ByVal destinationNode As TreeNode, ByVal nodestomove As List(Of TreeNode))
        If Not nodestomove.Any(Function(x) x.Tag Is destinationNode.Tag) Then
            Dim mytag As Business.cStorageContainer = TryCast(destinationNode.Tag, Business.cStorageContainer)

            ' A max of 0 means no limit. Example: a container holding 8 items, with max 10,
            ' receiving 3 more gives 8 + 3 = 11 > 10, so the move is refused and move mode ends.
            If mytag IsNot Nothing AndAlso mytag.CurrentNumberStorageItems + nodestomove.Count > mytag.MaxNumberStorageItems _
                                            AndAlso mytag.MaxNumberStorageItems > 0 Then
                MessageBox.Show(String.Format("This container has {0} items currently.  Adding {1} more would make it exceed it's max number of {2}. ", mytag.CurrentNumberStorageItems, nodestomove.Count, mytag.MaxNumberStorageItems), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me._movingItems = False
                Exit Sub
            Else
                Using ns As New frmMoveItems(destinationNode, nodestomove)
                    ' Yes performs the move and ends move mode; Cancel ends move mode and unchecks
                    ' every checked node. No leaves move mode on, so the next selected node is
                    ' offered as the destination.
                    Select Case ns.ShowDialog
                        Case DialogResult.Yes
                            Try
                                Me.MoveSelectedItems(destinationNode)
                            Finally
                                Me._movingItems = False
                            End Try
                        Case DialogResult.Cancel
                            Me._movingItems = False
                            ' Unchecking raises AfterCheck, which removes the node from
                            ' _selectednodes, so the loop runs backward to keep the remaining
                            ' indices valid.
                            For ict As Int32 = Me._selectednodes.Count - 1 To 0 Step -1
                                Me._selectednodes(ict).Checked = False
                            Next
                            Me._startnode = Nothing
                        Case DialogResult.No

                    End Select
                    Me.tvStorage.SelectedNode = destinationNode
                End Using
            End If

        Else
            Me._movingItems = False
            MessageBox.Show("An Item cannot be moved to itself.", "Moving Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    ''' <summary>
    ''' Updates a node's text from its object's description. For a container whose description
    ''' changed, it also rewrites the stored location path of its items first.
    ''' </summary>
    Private Sub RefreshNode(ByVal pnode As TreeNode)
        Select Case True
            Case TypeOf pnode.Tag Is Business.cStorageItem
                pnode.Text = DirectCast(pnode.Tag, Business.cStorageItem).Description
            Case TypeOf pnode.Tag Is Business.cStorageContainer
                Dim tmpSC As Business.cStorageContainer
                tmpSC = CType(pnode.Tag, Business.cStorageContainer)
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' The node text still holds the old name, so a case-insensitive mismatch means
                    ' the container was renamed since the node was drawn.
                    If Not pnode.Text.ToUpper.Equals(tmpSC.Description.ToUpper) Then
                        For Each sitm As Business.cStorageItem In tmpSC.StorageItems
                            ' Only the segment after the last "~~" is replaced, and only when it
                            ' matches the old name. Example: "Main~~Shelf A" under a node reading
                            ' "Shelf A", renamed to "Shelf B", becomes "Main~~Shelf B" and is
                            ' saved.
                            If Not String.IsNullOrEmpty(sitm.Location) AndAlso sitm.Location.Substring(sitm.Location.LastIndexOf("~~") + 2).ToUpper.Equals(pnode.Text.ToUpper) Then
                                sitm.Location = sitm.Location.Substring(0, sitm.Location.LastIndexOf("~~") + 2) & tmpSC.Description
                                sitm.Save()
                            End If

                        Next
                    End If
                Catch ex As Exception
                    CourtGlobal.ShowError(ex, "")
                Finally
                    Me.Cursor = Cursors.Default
                End Try
                pnode.Text = tmpSC.Description
                tmpSC = Nothing
            Case TypeOf pnode.Tag Is Business.cStorageLocation
                pnode.Text = CType(pnode.Tag, Business.cStorageLocation).Description
        End Select
    End Sub
    ''' <summary>
    ''' The kind of SelectionNode decides what may move where: items only into a container that
    ''' accepts items, and containers into a container or into a location that accepts containers.
    ''' Any other pairing returns without changes. The business objects are reassigned first, then
    ''' the tree nodes are moved to match.
    ''' </summary>
    Private Sub MoveSelectedItems(ByVal destinationnode As TreeNode)
        If destinationnode IsNot Nothing AndAlso Me.SelectionNode IsNot Nothing Then
            Select Case True
                Case TypeOf Me.SelectionNode.Tag Is Business.cStorageItem
                    If TypeOf destinationnode.Tag Is Business.cStorageContainer Then
                        With DirectCast(destinationnode.Tag, Business.cStorageContainer)
                            If Not .AcceptsStorageItems Then
                                MessageBox.Show("This container does not accept storage items.", "Invalid Container", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            Else
                                With CType(destinationnode.Tag, Business.cStorageContainer)
                                    .AssignStorageItems(Me._selectednodes)
                                End With
                                ' The old parent is refreshed before the node leaves it, and the
                                ' destination is refreshed after the node is added, since
                                ' nd.Parent is then the destination node.
                                For Each nd As TreeNode In Me._selectednodes
                                    Me.RefreshNode(nd.Parent)
                                    nd.Parent.Nodes.Remove(nd)
                                    destinationnode.Nodes.Add(nd)
                                    Me.RefreshNode(nd.Parent)
                                Next
                            End If
                        End With
                    Else
                        Exit Sub
                    End If
                Case TypeOf Me.SelectionNode.Tag Is Business.cStorageContainer
                    If TypeOf destinationnode.Tag Is Business.cStorageContainer OrElse TypeOf destinationnode.Tag Is Business.cStorageLocation Then
                        Dim mystorageloc As Business.cStorageLocation = TryCast(destinationnode.Tag, Business.cStorageLocation)
                        Dim mystoragecont As Business.cStorageContainer = TryCast(destinationnode.Tag, Business.cStorageContainer)
                        If TypeOf destinationnode.Tag Is Business.cStorageLocation AndAlso Not DirectCast(destinationnode.Tag, Business.cStorageLocation).AcceptsContainers Then
                            MessageBox.Show("This location does not accept containers", "Invalid Location", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            If mystorageloc IsNot Nothing Then
                                mystorageloc.AssignChildStorageContainers(Me._selectednodes)
                            ElseIf mystoragecont IsNot Nothing Then
                                mystoragecont.AssignChildStorageContainers(Me._selectednodes)
                            End If
                            For Each nd As TreeNode In Me._selectednodes
                                Me.RefreshNode(nd.Parent)
                                nd.Parent.Nodes.Remove(nd)
                                destinationnode.Nodes.Add(nd)
                                Me.RefreshNode(nd.Parent)
                            Next
                            mystoragecont = Nothing
                            mystorageloc = Nothing
                        End If
                    Else
                        Exit Sub
                    End If
                Case Else
                    Exit Sub
            End Select
            ' Backward loop, because each uncheck removes the node from _selectednodes through
            ' AfterCheck; this ends multi-select after a successful move.
            For It As Int32 = Me._selectednodes.Count - 1 To 0 Step -1
                Me._selectednodes(It).Checked = False
            Next
            Me._startnode = Nothing
        End If
    End Sub
#Region "Treeview Events"
    Private Sub tvStorage_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvStorage.MouseDoubleClick
        'If the node clicked on is a storage item, open that item in the case/evidence tree from this screeen
        If Me.tvStorage.SelectedNode IsNot Nothing AndAlso TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageItem Then
            With DirectCast(Me.tvStorage.SelectedNode.Tag, Business.cStorageItem)

                ' A right named from the case's court type is required, for example
                ' "AccessCourtType_" followed by that court type's CourtType value. Items without
                ' a case are ignored.
                If .CaseID > 0 Then
                    Dim lcourttypeid = Business.cCase.CourtTypeIDByCaseID(.CaseID)
                    If CourtGlobal.CurrentUser.Rights.CanAccess(String.Format("AccessCourtType_{0}", CType(CourtGlobal.Globals.CourtTypes(lcourttypeid), Business.cCourtType).CourtType)) Then
                        RaiseEvent OpenSingleCase(.CaseID, "General")
                    End If
                End If
            End With
        End If
    End Sub
    Private Sub tvStorage_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvStorage.BeforeSelect
        'Refreshes the node you are navigating away from incase you changed something
        If Me.tvStorage.SelectedNode IsNot Nothing AndAlso DirectCast(Me.tvStorage.SelectedNode.Tag, FENRIZA.SharedRemoting.FENRIZABaseClassItem).IsDirty Then
            Me.RefreshNode(Me.tvStorage.SelectedNode)
        End If
    End Sub
    ''' <summary>
    ''' A checked node joins the multi-select only if it is the same kind as the current start node;
    ''' an ineligible node stays checked but is not added. Unchecking always removes it.
    ''' </summary>
    Private Sub tvStorage_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvStorage.AfterCheck

        If e.Node.Checked Then
            If Me.IsEligibleToSelect(e.Node) Then
                Me.AddNodetoMultiSelect(e.Node)
            End If
        Else
            Me.RemoveNodeFromMultiSelect(e.Node)
        End If

    End Sub
    ''' <summary>
    ''' Move and assign modes are handled first, with the newly selected node as the destination.
    ''' Only then does the node show in the detail pane and get its child containers and items
    ''' loaded.
    ''' </summary>
    Private Sub tvStorage_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvStorage.AfterSelect
        Try
            Me.Cursor = Cursors.WaitCursor

            If Me._movingItems Then
                Me.ShowMoveItems(e.Node, Me._selectednodes)
            ElseIf Me._assigningItems Then
                Me.ShowAssigningItems(e.Node)
            End If
            ' The selection can be Nothing, for example after SetAssigningItems or
            ' AssignItemsToContainer clears it, in which case the detail pane is emptied.
            If tvStorage.SelectedNode IsNot Nothing Then
                Me.StorageDetail.DisplayObject = TryCast(Me.tvStorage.SelectedNode.Tag, Business.IStorage)

                Me.AddContainerNodes(Me.tvStorage.SelectedNode)
                Me.AddItemNodes(Me.tvStorage.SelectedNode)
            Else
                Me.StorageDetail.DisplayObject = Nothing
            End If
            Me.SetButtonsEnabled()

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub
#Region "Multi-select"
    ''' <summary>
    ''' Eligible when nothing is selected yet, or when the node's Tag is the same business type as
    ''' the start node's; for example, a container can't join a selection that started with an item.
    ''' </summary>
    Private Function IsEligibleToSelect(ByVal pnode As TreeNode) As Boolean
        Dim lblnEligable As Boolean

        If Me._startnode Is Nothing Then
            lblnEligable = True
        ElseIf TypeOf Me._startnode.Tag Is Business.cStorageItem AndAlso TypeOf pnode.Tag Is Business.cStorageItem Then
            lblnEligable = True
        ElseIf TypeOf Me._startnode.Tag Is Business.cStorageContainer AndAlso TypeOf pnode.Tag Is Business.cStorageContainer Then
            lblnEligable = True
        ElseIf TypeOf Me._startnode.Tag Is Business.cStorageLocation AndAlso TypeOf pnode.Tag Is Business.cStorageLocation Then
            lblnEligable = True
        Else
            lblnEligable = False
        End If

        Return lblnEligable
    End Function
    ''' <summary>
    ''' The most recently checked eligible node becomes the start node. The move tool is enabled
    ''' when the list grows from empty to one node.
    ''' </summary>
    Private Sub AddNodetoMultiSelect(ByVal pnode As TreeNode)
        Me._startnode = pnode
        If Not Me._selectednodes.Contains(pnode) Then
            Me._selectednodes.Add(pnode)
            If Me._selectednodes.Count = 1 Then
                Me.utmStorage.Tools("moveselecteditems").SharedProps.Enabled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Emptying the list clears the start node and disables the move tool. If the removed node was
    ''' the start node, the first remaining node takes its place, so its kind still matches the
    ''' rest.
    ''' </summary>
    Private Sub RemoveNodeFromMultiSelect(ByVal pnode As TreeNode)

        If Me._selectednodes.Contains(pnode) Then
            Me._selectednodes.Remove(pnode)

            If Me._selectednodes.Count = 0 Then
                Me._startnode = Nothing
                Me.utmStorage.Tools("moveselecteditems").SharedProps.Enabled = False
            Else
                If pnode Is Me._startnode Then
                    Me._startnode = Me._selectednodes(0)
                End If
            End If
        End If

    End Sub
#End Region
#End Region
#Region "Toolbar"
    ''' <summary>
    ''' Tools in the "report" category (compared in lower case) print a query; any other tool is
    ''' dispatched by its key.
    ''' </summary>
    Private Sub utmStorage_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmStorage.ToolClick
        Select Case e.Tool.SharedProps.Category.ToLower
            Case "report"
                ' The query id is the third underscore-separated part of the tool key, so a key of
                ' the form "a_b_12" prints query 12. Fewer than three parts throws here.
                Dim lstreportparts As String() = e.Tool.Key.Split("_"c)
                Printing.ClearPrintVariables()

                Me.PrintReport(CInt(lstreportparts(2)))

            Case Else
                Select Case e.Tool.Key
                    Case "addlocation"
                        Me.AddLocation()
                    Case "removelocation"
                        Me.RemoveLocation()
                    Case "addcontainer"
                        Me.AddContainer()
                    Case "removecontainer"
                        Me.RemoveContainer()
                    Case "moveselecteditems"
                        ' Only turns move mode on; the move itself happens when the user next
                        ' selects a destination node in the tree.
                        Me._movingItems = True
                    Case "Search"
                        Using cs As New frmSearchCase(Nothing)
                            cs.btnPrint.Visible = True
                            cs.ShowDialog()
                        End Using
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Prints the chosen query for the selected node's object, passed as a one-item array. A
    ''' storage item also brings in its case when it has one, or otherwise loads its evidence. Any
    ''' loaded case or evidence is disposed after printing.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Int32)
        Dim pItem = If(Me.tvStorage.SelectedNode Is Nothing, Nothing, TryCast(Me.tvStorage.SelectedNode.Tag, FENRIZA.SharedRemoting.FENRIZABaseClassItem))
        If pItem Is Nothing Then
            MessageBox.Show("Please select a node before printing.", "No Storage Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim loCase As Business.cCase = Nothing
        Dim loEvidence As Business.cEvidence = Nothing
        Dim lposeList As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)

        lposeList.Add(pItem)

        If TypeOf pItem Is Business.cStorageItem Then
            With CType(pItem, Business.cStorageItem)
                If .CaseID > 0 Then
                    loCase = New Business.cCase(CourtGlobal.Database, CourtGlobal.Globals)
                    loCase.Load(.CaseID)
                Else
                    If .EvidenceID > 0 Then
                        loEvidence = New Business.cEvidence(CourtGlobal.Database, CourtGlobal.Globals)
                        loEvidence.Load(.EvidenceID)
                    End If
                End If
            End With
        End If
        Call Printing.Print(CourtGlobal.Globals.Queries(piQueryID), lposeList.ToArray, loCase, Nothing, Nothing, "", 1, True)

        If loCase IsNot Nothing Then
            loCase.Dispose()
            loCase = Nothing
        End If
        If loEvidence IsNot Nothing Then
            loEvidence.Dispose()
            loEvidence = Nothing
        End If
        lposeList.Clear()
        lposeList = Nothing

    End Sub
    Private Sub AddLocation()
        Using api As New frmAddLocation

            If api.ShowDialog = DialogResult.OK Then
                Dim lloca As Business.cStorageLocation = Nothing
                ' The count box sets how many locations are created. The first one gets every
                ' field from the form, and the rest are named "Location 2", "Location 3" and so
                ' on, with the same accepts-containers setting. A count below 1 creates none.
                For i As Int32 = 1 To CInt(FENRIZALib.Conversion.CIntFromString(api.txtCount.Text))
                    lloca = CourtGlobal.Globals.StorageLocations.CreateNew
                    With lloca
                        If i = 1 Then
                            .Description = api.txtDescription.Text
                            .Address1 = api.txtAddress1.Text
                            .Address2 = api.txtAddress2.Text
                            .City = api.txtCity.Text
                            .State = api.txtState.Text
                            .Zip = api.txtZip.Text
                            .AcceptsContainers = api.chkAcceptsContainers.Checked
                        Else
                            .Description = String.Format("Location {0}", i)
                            .AcceptsContainers = api.chkAcceptsContainers.Checked
                        End If
                        .Save()
                        Me.DisplayLocation(lloca)
                    End With
                Next
            End If
        End Using

    End Sub
    ''' <summary>
    ''' Adds containers under the selected container or location. A location has to accept
    ''' containers, and any other selection does nothing. The count box works as in AddLocation,
    ''' giving "Container 2" onward to the extra containers.
    ''' </summary>
    Private Sub AddContainer()
        Dim lsctnr As Business.cStorageContainer = Nothing
        Dim lsloc As Business.cStorageLocation = Nothing

        If Me.tvStorage.SelectedNode Is Nothing Then Exit Sub
        Select Case True
            Case TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageContainer
                lsctnr = CType(Me.tvStorage.SelectedNode.Tag, Business.cStorageContainer)
            Case TypeOf Me.tvStorage.SelectedNode.Tag Is Business.cStorageLocation
                If Not CType(Me.tvStorage.SelectedNode.Tag, Business.cStorageLocation).AcceptsContainers Then
                    MessageBox.Show("This location does not accept containers", "Invalid Selection", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    lsloc = CType(Me.tvStorage.SelectedNode.Tag, Business.cStorageLocation)
                End If
            Case Else
                Exit Sub
        End Select

        Using ac As New frmAddContainer
            If ac.ShowDialog = DialogResult.OK Then
                Dim linstorageContainer As Business.cStorageContainer = Nothing
                If lsctnr IsNot Nothing Then
                    For i As Int32 = 1 To CInt(FENRIZALib.Conversion.CIntFromString(ac.txtCount.Text))

                        linstorageContainer = New Business.cStorageContainer(CourtGlobal.Database, CourtGlobal.Globals)
                        Dim lloc As Business.cStorageLocation = Nothing
                        Dim lparents As FENRIZA.SharedRemoting.IPTGBaseClassCollection = lsctnr.ParentCollection
                        ' Climbs ParentItem and ParentCollection links from the parent container
                        ' until one belongs to a location, whose id the new sub-container must
                        ' carry.
                        Do Until lloc IsNot Nothing
                            If TypeOf lparents.ParentItem Is Business.cStorageLocation Then
                                lloc = DirectCast(lparents.ParentItem, Business.cStorageLocation)
                            Else
                                lparents = lparents.ParentItem.ParentCollection
                            End If
                        Loop

                        With linstorageContainer
                            If i = 1 Then
                                .Description = ac.txtDescription.Text
                            Else
                                .Description = String.Format("Container {0}", i)
                            End If
                            .MaxNumberStorageItems = FENRIZALib.Conversion.CIntFromString(ac.txtMaxNumber.Text)
                            .AcceptsStorageItems = ac.chkAcceptsStorageItems.Checked
                            .ContainerType = ac.SelectedContainerEnum
                            .ParentCollection = lsctnr.ChildContainers
                            .StorageLocationID = lloc.StorageLocationID
                            .Save()

                        End With

                        ' A sub-container also needs a child-container link record joining the
                        ' parent id to the new container id, saved after the container so that its
                        ' id is known.
                        With lsctnr.ChildContainers.CreateNew
                            .StorageContainerID = lsctnr.StorageContainerID
                            .SubContainerID = linstorageContainer.StorageContainerID
                            .SetContainer(linstorageContainer)
                            .Save()
                        End With

                        Call Me.AddContainerNode(Me.tvStorage.SelectedNode, linstorageContainer)

                    Next

                Else

                    For i As Int32 = 1 To CInt(FENRIZALib.Conversion.CIntFromString(ac.txtCount.Text))

                        ' Under a location, the new container comes from the location's own
                        ' container collection, so it needs no parent walk or link record.
                        linstorageContainer = lsloc.StorageContainers.CreateNew
                        With linstorageContainer
                            If i = 1 Then
                                .Description = ac.txtDescription.Text
                            Else
                                .Description = String.Format("Container {0}", i)
                            End If
                            .MaxNumberStorageItems = FENRIZALib.Conversion.CIntFromString(ac.txtMaxNumber.Text)
                            .AcceptsStorageItems = ac.chkAcceptsStorageItems.Checked
                            .ContainerType = ac.SelectedContainerEnum
                            .Save()
                        End With

                        Call Me.AddContainerNode(Me.tvStorage.SelectedNode, linstorageContainer)
                    Next
                End If

                ' The selected node's text is refreshed from its object after the new nodes are
                ' added.
                Me.RefreshNode(Me.tvStorage.SelectedNode)

            End If
        End Using

    End Sub
    ''' <summary>
    ''' Shares RemoveContainer, since RemoveNode deletes whichever kind of object the node holds.
    ''' </summary>
    Private Sub RemoveLocation()
        RemoveContainer()
    End Sub
    ''' <summary>
    ''' Removes the checked nodes, or the selected node when none are checked, after
    ''' frmConfirmDelete returns OK.
    ''' </summary>
    Private Sub RemoveContainer()
        Dim lstnodestoremove As List(Of TreeNode)
        If Me._selectednodes.Count = 0 Then
            If Me.tvStorage.SelectedNode Is Nothing Then
                MessageBox.Show("Please select a container or check the box next to several containers.", "No Containers Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                lstnodestoremove = New List(Of TreeNode)
                lstnodestoremove.Add(Me.tvStorage.SelectedNode)
            End If
        Else
            lstnodestoremove = Me._selectednodes
        End If

        Using cd As New frmConfirmDelete(lstnodestoremove)
            If cd.ShowDialog = DialogResult.OK Then
                Dim mnode As TreeNode = Nothing
                For It As Int32 = 0 To lstnodestoremove.Count - 1
                    ' Index 0 is read each time. When the list is _selectednodes itself,
                    ' RemoveNode drops the removed node from it, so the next node shifts to the
                    ' front.
                    mnode = lstnodestoremove(0)
                    Me.RemoveNode(mnode)
                Next
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Deletes the node's location or container unless it is already disposed or deleted. For a
    ''' sub-container, the parent's link record is deleted first. The node is then removed from its
    ''' parent or from the root, and from the multi-select list.
    ''' </summary>
    Private Sub RemoveNode(ByVal pnode As TreeNode)
        Dim mystorageloc As Business.cStorageLocation = TryCast(pnode.Tag, Business.cStorageLocation)
        Dim mystoragecont As Business.cStorageContainer = TryCast(pnode.Tag, Business.cStorageContainer)
        If mystorageloc IsNot Nothing AndAlso Not mystorageloc.IsDisposed AndAlso Not mystorageloc.IsDeleted Then
            mystorageloc.Delete(True)
        End If
        If mystoragecont IsNot Nothing AndAlso Not mystoragecont.IsDisposed AndAlso Not mystoragecont.IsDeleted Then
            If pnode.Parent IsNot Nothing AndAlso TypeOf pnode.Parent.Tag Is Business.cStorageContainer Then
                Dim lchildcontainer As Business.cChildContainer = CType(pnode.Parent.Tag, Business.cStorageContainer).ChildContainers.GetBySubContainerID(mystoragecont.StorageContainerID)
                If lchildcontainer IsNot Nothing Then
                    lchildcontainer.Delete(True)
                End If
            End If
            mystoragecont.Delete(True)
        End If
        If pnode.Parent IsNot Nothing Then
            ' Removal is by key, which works because every node's Name was set to its object id
            ' string when it was created.
            pnode.Parent.Nodes.RemoveByKey(pnode.Name)
        Else
            Me.tvStorage.Nodes.RemoveByKey(pnode.Name)
        End If
        If Me._selectednodes IsNot Nothing AndAlso Me._selectednodes.Contains(pnode) Then
            Me._selectednodes.Remove(pnode)
        End If
        pnode = Nothing
    End Sub
    ''' <summary>
    ''' Checked hides root locations that don't accept containers. Unchecked adds them back,
    ''' skipping any already shown; they are appended after the existing roots, not placed in sorted
    ''' order.
    ''' </summary>
    Private Sub chkShowStorageOnly_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowStorageOnly.CheckedChanged
        If Me.chkShowStorageOnly.Checked Then
            Dim mylocation As Business.cStorageLocation = Nothing
            ' Runs backward so that RemoveAt doesn't shift the indices of nodes still to be
            ' checked.
            For ic As Int32 = Me.tvStorage.Nodes.Count - 1 To 0 Step -1
                mylocation = TryCast(Me.tvStorage.Nodes(ic).Tag, Business.cStorageLocation)
                If mylocation IsNot Nothing Then
                    If Not mylocation.AcceptsContainers Then
                        Me.tvStorage.Nodes.RemoveAt(ic)
                    End If
                End If
            Next
        Else
            For Each itm As Business.cStorageLocation In CourtGlobal.Globals.StorageLocations
                If Not itm.AcceptsContainers Then
                    Me.DisplayLocation(itm)
                End If
            Next
        End If
    End Sub
#End Region
#End Region
#Region "Unassigned Items"
    ''' <summary>
    ''' Detaches each row's storage item, then cuts the grid back to its fixed header rows. It is
    ''' skipped while the grid is being disposed.
    ''' </summary>
    Private Sub ClearfgItems()
        If Not fgItems.IsDisposed AndAlso Not fgItems.Disposing Then
            For Iindex As Int32 = 0 To Me.fgItems.Rows.Count - 1
                CType(Me.fgItems.Rows(Iindex), C1.Win.C1FlexGrid.Row).UserData = Nothing
            Next

            Me.fgItems.Rows.Count = Me.fgItems.Rows.Fixed
        End If
    End Sub
    ''' <summary>
    ''' Clears the case-number lookup and disposes the collection, so the next UnassignedItems
    ''' access builds a new one.
    ''' </summary>
    Private Sub ClearUnassignedItems()
        If _unassignedItems IsNot Nothing Then
            Me._unassignedItems.StorageItemCaseNumbers.Clear()
            _unassignedItems.Dispose()
            _unassignedItems = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from a freshly loaded unassigned collection, adding one row per item the
    ''' user's rights allow. Each row keeps its item in UserData for RefreshRow and NodesToAssign.
    ''' </summary>
    Private Sub LoadfgItems()

        If Not fgItems.IsDisposed AndAlso Not Me.fgItems.Disposing Then
            Call Me.ClearfgItems()
            Call Me.ClearUnassignedItems()
            Call Me.UnassignedItems.LoadUnassignedItems()
            Dim lrw As C1.Win.C1FlexGrid.Row = Nothing
            Dim lblnhaseviassign As Boolean = CourtGlobal.CurrentUser.Rights.CanAccess("AssignHomeLocation_Evidence")
            Dim lblnhascaseassign As Boolean = CourtGlobal.CurrentUser.Rights.CanAccess("AssignHomeLocation_Casefile")
            Dim lblnCanAdd As Boolean = False

            For Each itm As Business.cStorageItem In Me.UnassignedItems
                lblnCanAdd = False
                ' Case-file items are listed only for users with the AssignHomeLocation_Casefile
                ' right. Evidence items are listed only for users with the
                ' AssignHomeLocation_Evidence right.
                If itm.CaseID > 0 Then
                    If lblnhascaseassign Then
                        lblnCanAdd = True
                    End If
                End If
                ' An item carrying both a case id and an evidence id is listed when the user holds
                ' either right.
                If itm.EvidenceID > 0 AndAlso lblnhaseviassign Then
                    lblnCanAdd = True
                End If
                If lblnCanAdd Then
                    lrw = Me.fgItems.Rows.Add
                    lrw.UserData = itm
                    Call Me.RefreshRow(lrw.Index)

                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Writes one row's cells from the storage item in its UserData, taking the case number from
    ''' the collection's lookup by item id. Fixed header rows and out-of-range indices are ignored.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Int32)
        If Not fgItems.IsDisposed AndAlso Not fgItems.Disposing AndAlso index >= Me.fgItems.Rows.Fixed AndAlso index <= Me.fgItems.Rows.Count - 1 Then
            Dim lineitem As C1.Win.C1FlexGrid.Row = Me.fgItems.Rows(index)
            With TryCast(lineitem.UserData, Business.cStorageItem)
                lineitem(fgCol.Description) = .Description
                lineitem(fgCol.CaseNumber) = Me.UnassignedItems.StorageItemCaseNumbers(.StorageItemID)
                lineitem(fgCol.Exhibit) = CType(lineitem.UserData, Business.cStorageItem).Exhibit
                lineitem(fgCol.ExhibitId) = CType(lineitem.UserData, Business.cStorageItem).ExhibitID
                ' Date.MinValue marks a missing create date and shows as blank; otherwise only the
                ' date part is shown, without the time.
                If .CreateDate <> Date.MinValue Then
                    lineitem(fgCol.CreateDate) = CType(lineitem.UserData, Business.cStorageItem).CreateDate.Date
                Else
                    lineitem(fgCol.CreateDate) = ""
                End If

            End With

        End If
    End Sub
    ''' <summary>
    ''' "refresh" reloads the grid, and "assign" turns on assign mode when grid rows are selected.
    ''' </summary>
    Private Sub utmUnassigned_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmUnassigned.ToolClick

        Select Case e.Tool.Key
            Case "refresh"
                LoadfgItems()
            Case "assign"
                Me.SetAssigningItems()

        End Select
    End Sub
    ''' <summary>
    ''' Clearing the tree selection means the user's next pick raises AfterSelect even if it is the
    ''' node that was selected before. Assign mode is turned on only when at least one grid row is
    ''' selected.
    ''' </summary>
    Private Sub SetAssigningItems()
        'You will then be able to pick one location/container and Assign items to it
        Me.tvStorage.SelectedNode = Nothing
        Dim ict As Int32 = 0
        For Each row As C1.Win.C1FlexGrid.Row In Me.fgItems.Rows
            If row.Selected Then ict += 1
        Next
        If ict > 0 Then
            Me._assigningItems = True
        Else
            MessageBox.Show("Please select some items to assign first!", "No Items Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me._assigningItems = False
        End If
    End Sub
    ''' <summary>
    ''' Only a container that accepts items is handled. Selecting any other node does nothing and
    ''' leaves assign mode on, so another node can be tried.
    ''' </summary>
    Private Sub ShowAssigningItems(ByVal destinationNode As TreeNode)
        Select Case True
            Case TypeOf destinationNode.Tag Is Business.cStorageContainer AndAlso DirectCast(destinationNode.Tag, Business.cStorageContainer).AcceptsStorageItems
                Dim mycont As Business.cStorageContainer = TryCast(destinationNode.Tag, Business.cStorageContainer)

                ' Same capacity rule as ShowMoveItems: with max 5, 4 current and 2 selected rows,
                ' 4 + 2 = 6 > 5, so assignment is refused and assign mode ends.
                If mycont IsNot Nothing AndAlso mycont.CurrentNumberStorageItems + NodesToAssign.Count > mycont.MaxNumberStorageItems _
                                                AndAlso mycont.MaxNumberStorageItems > 0 Then
                    MessageBox.Show(String.Format("This container has {0} items currently.  Adding {1} more would make it exceed it's max number of {2}. ", mycont.CurrentNumberStorageItems, NodesToAssign.Count, mycont.MaxNumberStorageItems), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me._assigningItems = False
                    Exit Sub
                Else
                    Using ns As New frmAssignItems(destinationNode, NodesToAssign)
                        ' Yes assigns and ends assign mode, Cancel ends it, and No keeps it on for
                        ' another destination.
                        Select Case ns.ShowDialog
                            Case DialogResult.Yes
                                Try
                                    Me.AssignItemsToContainer(destinationNode)

                                Finally
                                    Me._assigningItems = False
                                End Try
                            Case DialogResult.Cancel
                                Me._assigningItems = False
                            Case DialogResult.No

                        End Select
                    End Using
                End If

            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Wraps each selected non-fixed grid row's storage item in a new TreeNode named by item id,
    ''' because the assign dialog and AssignStorageItems work with node lists. Each call builds a
    ''' new list from the current grid selection.
    ''' </summary>
    Private Function NodesToAssign() As List(Of TreeNode)
        Dim lstorageItem As Business.cStorageItem = Nothing
        Dim nnd As TreeNode = Nothing
        Dim NNDLIST As New List(Of TreeNode)
        For Each row As C1.Win.C1FlexGrid.Row In Me.fgItems.Rows
            If row.Index >= Me.fgItems.Rows.Fixed Then
                If row.Selected Then

                    lstorageItem = TryCast(row.UserData, Business.cStorageItem)
                    If lstorageItem IsNot Nothing Then
                        nnd = New TreeNode(lstorageItem.Description)
                        With nnd
                            .Name = lstorageItem.StorageItemID.ToString
                            .Tag = lstorageItem
                        End With
                        If Not NNDLIST.Contains(nnd) Then
                            NNDLIST.Add(nnd)
                        End If
                    End If

                End If
            End If
        Next
        Return NNDLIST
    End Function
    ''' <summary>
    ''' After assigning, the destination's child nodes are cleared so AddItemNodes can reload them.
    ''' The selection is then cleared and set again to force AfterSelect, and the grid is reloaded.
    ''' </summary>
    Private Sub AssignItemsToContainer(ByVal destinationNode As TreeNode)
        Try
            Dim mystoragecont As Business.cStorageContainer = TryCast(destinationNode.Tag, Business.cStorageContainer)
            If mystoragecont IsNot Nothing Then
                mystoragecont.AssignStorageItems(NodesToAssign)
            End If
            destinationNode.Nodes.Clear()
            Call RefreshNode(destinationNode)
            ' Assign mode must be off before the reselect below, otherwise AfterSelect would open
            ' the assign dialog again for the same container.
            _assigningItems = False
            Me.tvStorage.SelectedNode = Nothing
            Me.tvStorage.SelectedNode = destinationNode
            ' Reloads the unassigned list from the data source, so the grid reflects the new
            ' assignment.
            LoadfgItems()
        Finally
            _assigningItems = False
        End Try

    End Sub
#End Region

#End Region
End Class
