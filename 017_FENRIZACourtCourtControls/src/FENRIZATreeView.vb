' Builds a WinForms tree from a collection of base-class items, where each item's tree field holds
' one or more delimited paths and the item becomes a tagged leaf at the end of each path. Loading
' the control, or calling RebuildTree, clears the tree and walks the collection. AddNodes splits
' one path into levels, and AddNode reuses or creates each level before adding the leaf.
' Double-clicking or pressing Enter on a tagged node stores its item in ReturnObject and raises
' SelectionMade. The collection, field names and delimiters are read only while building, so they
' must be set before Load or before a rebuild.
Imports System.Windows.Forms
Imports FENRIZA.SharedRemoting

<System.ComponentModel.Description("Tree View that's aware of the base classes")> _
<System.ComponentModel.Category("FENRIZA")> _
<System.Drawing.ToolboxBitmap(GetType(FENRIZATreeView), "FENRIZATreeView.bmp")> _
Public Class FENRIZATreeView

    ''' <summary>
    ''' Only stores the settings; the tree is built later on Load, so the properties can still be
    ''' changed until then.
    ''' </summary>
    Public Sub New(ByRef pcFENRIZABaseCollection As IPTGBaseClassCollection, ByVal psTreeField As String, ByVal psDisplayField As String)

        'This call is required by the Win Form Designer
        InitializeComponent()

        mcCollection = pcFENRIZABaseCollection
        msTreeField = psTreeField
        msDisplayField = psDisplayField

    End Sub

    ''' <summary>
    ''' Raised only for nodes whose Tag holds an item, which are the leaves; intermediate path nodes
    ''' never raise it.
    ''' </summary>
    Public Event SelectionMade(ByRef sender As Object, ByRef e As SelectionMadeEventArgs)

    Private mcCollection As IPTGBaseClassCollection = Nothing
    Private msTreeField As String = String.Empty
    Private mcReturnObject As FENRIZABaseClassItem = Nothing
    Private msDisplayField As String = String.Empty
    ''' <summary>
    ''' Separates levels within one path, e.g. "A.B" gives node A with child B. It is split per
    ''' character, so a multi-character value acts as a set of separators.
    ''' </summary>
    Private msTreeFieldDelimiter As String = "."
    ''' <summary>
    ''' Separates several paths in one field value, so one item can appear in several places in the
    ''' tree; it is also split per character.
    ''' </summary>
    Private msTreeNodesDelimiter As String = ";"

    Public Property BaseCollection() As IPTGBaseClassCollection
        Get
            Return mcCollection
        End Get
        Set(ByVal value As IPTGBaseClassCollection)
            mcCollection = value
        End Set
    End Property

    Public Property TreeField() As String
        Get
            Return msTreeField
        End Get
        Set(ByVal value As String)
            msTreeField = value
        End Set
    End Property

    Public ReadOnly Property ReturnObject() As FENRIZABaseClassItem
        Get
            Return mcReturnObject
        End Get

    End Property

    Public Property DisplayField() As String
        Get
            Return msDisplayField
        End Get
        Set(ByVal value As String)
            msDisplayField = value
        End Set
    End Property

    Public ReadOnly Property BaseTree() As TreeView
        Get
            Return tvTree
        End Get
    End Property

    Private ReadOnly Property ReturnEventArgs() As SelectionMadeEventArgs
        Get
            ' Returns a new args object on each read, wrapping whatever ReturnObject holds at that
            ' moment, so mcReturnObject must be set before this is read.
            Return New SelectionMadeEventArgs(ReturnObject)
        End Get
    End Property

    Public Property TreeFieldDelimiter() As String
        Get
            Return msTreeFieldDelimiter
        End Get
        Set(ByVal value As String)
            msTreeFieldDelimiter = value
        End Set
    End Property

    Public Property TreeNodesDelimiter() As String
        Get
            Return msTreeNodesDelimiter
        End Get
        Set(ByVal value As String)
            msTreeNodesDelimiter = value
        End Set
    End Property

    Private Sub ucTreeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            CreateTreeView()

        Catch ex As Exception
            ' Rethrows wrapped with the original as inner exception; nested builders wrap too, so
            ' the message carries each level's text.
            Throw New ApplicationException("Could not Create TreeView: " & ex.Message, ex)
        End Try
    End Sub

    Private Sub CreateTreeView()

        Dim sTreeText As String

        Try

            ' Clearing first makes a rebuild replace the tree rather than append; a Nothing
            ' collection fails on the loop below and is rethrown wrapped.
            tvTree.Nodes.Clear()
            sTreeText = String.Empty

            For Each oItem As FENRIZABaseClassItem In BaseCollection.InnerList

                sTreeText = oItem.FieldByName(TreeField).ToString

                ' With the defaults, the value "A.B;C" gives "A.B" and "C", and each is passed to
                ' AddNodes separately.
                Dim sArrTree() As String = sTreeText.Split(TreeNodesDelimiter.ToCharArray)

                For Each sNode As String In sArrTree
                    AddNodes(sNode, oItem)
                Next

            Next

        Catch ex As Exception
            Throw New ApplicationException("Could not Create Tree View: " & ex.Message, ex)
        End Try

    End Sub

    Private Sub AddNodes(ByVal psTreeText As String, ByVal pcObject As FENRIZABaseClassItem)

        Try

            'Split the Tree field 
            'loop through the array of node names and add them
            Dim sArrTree() As String = psTreeText.Split(TreeFieldDelimiter.ToCharArray)
            Dim tParentNode As TreeNode = Nothing


            'Loop through the Array of nodes and create the parent/child trees
            For Each sAnyNode As String In sArrTree
                ' Each level becomes the parent of the next. Split always returns at least one
                ' element, so tParentNode is set before the leaf is added and the leaf is never a
                ' root node. For "A.B" this yields root A, child B, then the display-field leaf
                ' under B.
                tParentNode = AddNode(sAnyNode, tParentNode)

            Next
            'following adds the object to the last node which is the node names
            AddNode(pcObject.FieldByName(DisplayField).ToString, tParentNode, pcObject)

        Catch ex As Exception
            Throw New ApplicationException("Could not add Node " & psTreeText & " - " & ex.Message, ex)

        End Try

    End Sub

    Private Function AddNode(ByVal psNodeName As String, ByRef pParentNode As TreeNode, Optional ByRef pcObject As FENRIZABaseClassItem = Nothing) As TreeNode

        Dim tReturn As TreeNode = Nothing

        Try
            'Check the parentnode of Treenode, if nothing, this is the first node level going into treeview
            'Otherwise we are adding child nodes

            If pParentNode Is Nothing Then
                'There is no parent so this is a main node
                If tvTree.Nodes.ContainsKey(psNodeName) = False Then
                    tvTree.Nodes.Add(psNodeName, psNodeName)
                End If
                ' Root nodes are deduplicated by key, so this lookup returns either the existing
                ' node or the one just added.
                tReturn = tvTree.Nodes(psNodeName)
            Else
                'Parent node filled means we're adding children
                If pcObject IsNot Nothing OrElse pParentNode.Nodes.ContainsKey(psNodeName) = False Then
                    ' When an item is passed, the leaf is always added, even if a sibling has the
                    ' same name, so items with equal display text each get their own node; path
                    ' levels without an item reuse an existing child.
                    tReturn = pParentNode.Nodes.Add(psNodeName, psNodeName)
                Else
                    tReturn = pParentNode.Nodes(psNodeName)
                End If
            End If

            'most of the time this will be the child of a parent node
            'when there is no child node, this is a main top node and Pcobject will be null
            If pcObject IsNot Nothing Then
                tReturn.Tag = pcObject
            End If

        Catch ex As Exception
            Throw New ApplicationException("Could not add the node with name " & psNodeName & " - " & ex.Message, ex)
        End Try

        Return tReturn

    End Function

    Public Sub RebuildTree()
        ' Repopulates from scratch after the collection, fields or delimiters have changed.
        CreateTreeView()
    End Sub

    ''' <summary>
    ''' Handles double-clicks on both the control and the inner tree, and acts on the selected node
    ''' rather than the node under the mouse.
    ''' </summary>
    Public Sub ucTreeView_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDoubleClick, tvTree.MouseDoubleClick
        Try

            Dim tActiveNode As TreeNode = tvTree.SelectedNode

            If tActiveNode IsNot Nothing AndAlso tActiveNode.Tag IsNot Nothing Then

                ' Stored before raising because the event args are built from ReturnObject.
                mcReturnObject = tActiveNode.Tag
                RaiseEvent SelectionMade(Me, ReturnEventArgs)

            End If

        Catch ex As Exception
            Throw New ApplicationException("Could not doubleclick select on Tree " & Name & " - " & ex.Message, ex)
        End Try
    End Sub

    Private Sub tvTree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvTree.KeyDown

        Try

            ' Only Enter is handled; other keys are left to the tree's normal behaviour.
            Select Case e.KeyCode
                Case Keys.Enter

                    Dim tActiveNode As TreeNode = tvTree.SelectedNode

                    If tActiveNode IsNot Nothing AndAlso tActiveNode.Tag IsNot Nothing Then
                        mcReturnObject = tActiveNode.Tag
                        RaiseEvent SelectionMade(Me, ReturnEventArgs)
                    End If

            End Select


        Catch ex As Exception
            Throw New ApplicationException("Failure on Treeview keydown " & Name & " - " & ex.Message, ex)
        End Try
    End Sub

End Class

'Normal EventArgs for returning a the selected object of a collection
Public Class SelectionMadeEventArgs
    Inherits EventArgs

    Private mcSelection As FENRIZABaseClassItem = Nothing

    Public Sub New(ByRef pcFENRIZABaseItem As FENRIZABaseClassItem)
        MyBase.New()
        ' Keeps the chosen item for the handler to read through Selection.
        mcSelection = pcFENRIZABaseItem
    End Sub

    Public ReadOnly Property Selection() As FENRIZABaseClassItem
        Get
            Return mcSelection
        End Get
    End Property

End Class
