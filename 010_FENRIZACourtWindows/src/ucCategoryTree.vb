''' <summary>
''' A user control that builds a single-rooted tree from dotted category paths, with one node per
''' path prefix whose key, Tag and tooltip are that full prefix and whose text is the last segment.
''' The public AddCategory overloads find or create the root node and then hand each path to the
''' protected overload, which walks down one level at a time through FindSingleNode. Selecting a
''' node raises SelectChange with its Tag, except while the array overload selects the root with
''' _SupressChange set.
''' </summary>
Public Class ucCategoryTree
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Set only while the code itself selects the root, so AfterSelect does not raise SelectChange
    ''' for that selection.
    ''' </summary>
    Private _SupressChange As Boolean = False
    Private _Seperator As String = "." 'Default
    Private _RootName As String = "(All)"

    Public Event SelectChange(ByVal psNodeKey As String)

    Public Property RootName() As String
        Get
            Return _RootName
        End Get
        Set(ByVal Value As String)
            _RootName = Value
        End Set
    End Property

    Public ReadOnly Property Tree() As TreeView
        Get
            Return tvCategoryTree
        End Get
    End Property

    Public Property Seperator() As String
        Get
            Return _Seperator
        End Get
        Set(ByVal Value As String)
            _Seperator = Value
        End Set
    End Property

    Public Sub Clear()
        tvCategoryTree.Nodes.Clear()
    End Sub

    Public Function AddCategory(ByVal psCategory As String) As TreeNode
        Dim loNode As TreeNode = Nothing
        Dim loNodes() As TreeNode

        'Call Find and see if we already have the node.
        'If so, do not need to add it.
        loNodes = tvCategoryTree.Nodes.Find(psCategory, True)
        If loNodes.Length > 0 Then
            loNode = loNodes(0)
        End If

        'If we do not have it yet...
        If loNode Is Nothing Then
            'Check for the root node.
            'We always have just one, named 'ALL'
            loNode = RootNode()
            If loNode Is Nothing Then
                'Add the root
                loNode = tvCategoryTree.Nodes.Add(_RootName)
                'Expand it
                loNode.Expand()
            End If
            'Now add the category
            loNode = AddCategory(psCategory, loNode)
        End If
        Return loNode
    End Function

    Public Function AddCategory(ByRef psaCatagories As String()) As TreeNode
        Dim lsCat As String
        Dim loNode As TreeNode = Nothing

        ' Sorting changes the caller's array in place and puts a parent such as "A" before "A.B".
        Array.Sort(psaCatagories)
        For Each lsCat In psaCatagories
            loNode = AddCategory(lsCat)
        Next

        ' Expanding and selecting the root runs once, after all paths are added.
        tvCategoryTree.ExpandAll()
        _SupressChange = True
        tvCategoryTree.SelectedNode = RootNode()
        _SupressChange = False

        ' This is the node for the last path in sorted order, or Nothing for an empty array.
        Return loNode
    End Function

    Protected Function AddCategory(ByRef psCategory As String, ByRef pParentNode As TreeNode) As TreeNode
        Dim loSB As New System.Text.StringBuilder
        Dim laOfCategory() As String
        Dim lsCat As String
        Dim loNode As TreeNode
        Dim loPrevious As TreeNode = pParentNode

        ' For "A.B.C" the keys become "A", "A.B" and "A.B.C". Each key is looked up only among the
        ' previous node's direct children, and any missing level is added there.
        laOfCategory = Split(psCategory, Seperator)
        For Each lsCat In laOfCategory
            If loSB.Length > 0 Then loSB.Append(Seperator)
            loSB.Append(lsCat)
            loNode = FindSingleNode(loSB.ToString, loPrevious)
            If loNode IsNot Nothing Then
                loPrevious = loNode
            Else
                loPrevious = loPrevious.Nodes.Add(Key:=loSB.ToString(), Text:=lsCat)
                loPrevious.Tag = loSB.ToString()
                loPrevious.ToolTipText = loSB.ToString()
                loPrevious.Expand()
            End If
        Next
        Return loPrevious
    End Function

    Public Function FindSingleNode(ByRef psNodeName As String, Optional ByRef pParentNode As TreeNode = Nothing, Optional pbSearchChildren As Boolean = False) As TreeNode

        If pParentNode Is Nothing Then pParentNode = RootNode()
        ' By default only direct children are searched, which is what the per-level walk needs.
        Dim loNodes As TreeNode() = pParentNode.Nodes.Find(psNodeName, pbSearchChildren)

        'I trust no one :-)
        If loNodes.Length > 0 Then
            Return loNodes(0)
        End If

        Return Nothing
    End Function

    Public Function RootNode() As TreeNode
        If tvCategoryTree.Nodes.Count > 0 Then
            Return tvCategoryTree.Nodes(0)
        Else
            Return Nothing
        End If
    End Function

    Private Sub tvCategoryTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCategoryTree.AfterSelect
        If _SupressChange = False Then
            ' Tag carries the full category path set when the node was created.
            RaiseEvent SelectChange(CStr(e.Node.Tag))
        End If
    End Sub
End Class
