' Shows one role's rights as a tree grouped by dotted category, with description and value
' columns, and lets the user change the selected right's permission level with a set of radio
' buttons. Display stores the rights list and the security object, then calls Refresh. Refresh
' records which nodes were expanded, rebuilds the columns and nodes, and restores those states.
' Selecting a node fills the editor group from the FENRIZARight held in its Tag. Checking a radio
' writes the new level to that right, to its value cell and to the security object. The code tells
' right nodes from category nodes by whether they have any cells.
Imports FENRIZALib
Imports FENRIZA.SharedRemoting

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree

Public Class ctlRoleRights
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The rights being shown. Refresh adds no nodes while this is Nothing, and its RoleName and
    ''' RoleID feed the editor caption and the lock on role 1.
    ''' </summary>
    Private m_Rights As FENRIZARights
    Private mNameColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
    Private mValueColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
    Private mDescriptionColumn As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
    ''' <summary>
    ''' Receives one SetRolePermission call for each permission change that gets saved.
    ''' </summary>
    Private m_SecurityObject As UserSecurity
    ''' <summary>
    ''' A single editor shared by the value cells of every "method" right. Display replaces it
    ''' before it rebuilds the tree.
    ''' </summary>
    Private WithEvents AccessCheckbox As UltraWinEditors.UltraCheckEditor
    ''' <summary>
    ''' Maps each node Key to its Expanded flag. SaveExpansionState fills it and GetCategoryNode
    ''' reads it. It is never cleared, so after any refresh of a tree that had nodes the first-show
    ''' defaults no longer apply, and keys of nodes that are gone stay in it.
    ''' </summary>
    Private m_ExpansionStates As Hashtable = New Hashtable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Takes the role's rights and the object used to save changes, then rebuilds the tree through
    ''' Refresh. If pRights is Nothing, the tree ends up with only its columns.
    ''' </summary>
    Public Sub Display(ByVal pRights As FENRIZALib.FENRIZARights, ByRef pSecurityObject As FENRIZA.SharedRemoting.UserSecurity)

        m_SecurityObject = pSecurityObject
        m_Rights = pRights

        AccessCheckbox = New UltraWinEditors.UltraCheckEditor
        Me.Refresh()


    End Sub


    ''' <summary>
    ''' Walks the tree depth first and records each node's Expanded flag under its Key, right nodes
    ''' included. A later node with the same key overwrites the earlier value.
    ''' </summary>
    Private Sub SaveExpansionState(ByVal pNodes As TreeNodesCollection)

        If Not IsNothing(pNodes) Then
            Dim c As NodeEnumerator = pNodes.GetEnumerator
            While c.MoveNext
                Dim n As UltraTreeNode = c.Current

                m_ExpansionStates(n.Key) = n.Expanded
                SaveExpansionState(n.Nodes)


            End While
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree instead of only repainting, and does not call the base Refresh.
    ''' Expansion states are saved before the nodes are cleared because the same categories rebuild
    ''' the same keys.
    ''' </summary>
    Public Overrides Sub Refresh()

        RightsTree.SuspendLayout()


        Me.SaveExpansionState(RightsTree.Nodes)
        RightsTree.Nodes.Clear()


        RightsTree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.OutlookExpress

        RightsTree.ColumnSettings.RootColumnSet.Columns.Clear()


        ' Size is a value type, so each column keeps its own copy of pSize, and later width
        ' changes do not reach columns already set. The widths come out as Name 120, Description
        ' 220 and Value 145.
        Dim pWidth As Integer = 120

        Dim pSize As New Size
        pSize.Width = pWidth

        mNameColumn = New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        mNameColumn.Key = "Name"
        mNameColumn.Text = "Name"


        mNameColumn.Visible = True
        mNameColumn.AllowCellEdit = AllowCellEdit.DisplayOnly

        mNameColumn.LayoutInfo.PreferredCellSize = pSize
        mNameColumn.LayoutInfo.PreferredLabelSize = pSize

        mNameColumn.LayoutInfo.LabelPosition = NodeLayoutLabelPosition.WithinNodeArea
        ' This overrides the True set above, so the Name column is added hidden.
        mNameColumn.Visible = False

        RightsTree.ColumnSettings.RootColumnSet.Columns.Add(mNameColumn)

        mNameColumn.AutoSizeMode = Infragistics.Win.UltraWinTree.ColumnAutoSizeMode.AllNodes

        mDescriptionColumn = New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        mDescriptionColumn.Visible = True
        mDescriptionColumn.Key = "Description"
        mDescriptionColumn.Text = "Description"
        mDescriptionColumn.AutoSizeMode = Infragistics.Win.UltraWinTree.ColumnAutoSizeMode.AllNodes
        mDescriptionColumn.AllowCellEdit = AllowCellEdit.DisplayOnly
        pSize.Width = pWidth + 100

        mDescriptionColumn.LayoutInfo.PreferredCellSize = pSize
        mDescriptionColumn.LayoutInfo.PreferredLabelSize = pSize
        mDescriptionColumn.LayoutInfo.LabelPosition = NodeLayoutLabelPosition.WithinNodeArea

        RightsTree.ColumnSettings.RootColumnSet.Columns.Add(mDescriptionColumn)


        mValueColumn = New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        mValueColumn.Visible = True
        mValueColumn.Key = "Value"
        mValueColumn.Text = "Value"
        mValueColumn.AutoSizeMode = Infragistics.Win.UltraWinTree.ColumnAutoSizeMode.AllNodes

        mValueColumn.AllowCellEdit = AllowCellEdit.AllowEdit


        pSize.Width = pWidth + 25
        mValueColumn.LayoutInfo.PreferredCellSize = pSize
        mValueColumn.LayoutInfo.PreferredLabelSize = pSize
        mValueColumn.LayoutInfo.LabelPosition = NodeLayoutLabelPosition.WithinNodeArea

        RightsTree.ColumnSettings.RootColumnSet.Columns.Add(mValueColumn)

        ' Rights are added in list order, and each call creates any category nodes still missing
        ' on its path.
        If Not IsNothing(m_Rights) Then
            For i As Integer = 0 To m_Rights.Count - 1
                Me.AddRightToTree(m_Rights(i))
            Next
        End If

        RightsTree.ResumeLayout()

    End Sub


    ''' <summary>
    ''' Places one right under its category path: "Admin.Users" gives a node Admin, then Users under
    ''' it, with the right beneath Users. The FENRIZARight is stored in Tag so the editor and the
    ''' radio handler can read it back.
    ''' </summary>
    Private Sub AddRightToTree(ByVal pRight As FENRIZALib.FENRIZARight)
        Dim pStr() As String = pRight.RightCategory.Split(".".ToCharArray)

        Dim pParentNode As UltraTreeNode = Me.GetCategoryNode(pStr)

        Dim nd As New UltraTreeNode

        nd.Tag = pRight
        nd.Key = "ITEM_" & pRight.RightCategory & "_" & pRight.RightName
        nd.Text = pRight.RightName
        pParentNode.Nodes.Add(nd)

        nd.SetCellValue(mNameColumn, CObj(pRight.RightName))
        ' This permission value is overwritten just below: method rights show CanExecute in the
        ' shared checkbox, and all others show PermissionDescription.
        nd.SetCellValue(mValueColumn, CObj(pRight.RightPermission))

        'Force it to allow cells to be edited
        nd.Cells(mValueColumn).AllowEdit = AllowCellEdit.AllowEdit

        ' The comparison is case-sensitive here, so only the exact type "method" gets the
        ' checkbox.
        If pRight.RightType = "method" Then
            Me.AccessCheckbox.Text = "Allow"
            nd.SetCellValue(mValueColumn, CObj(pRight.CanExecute))
            nd.Cells(mValueColumn).EditorControl = AccessCheckbox

        Else
            nd.SetCellValue(mValueColumn, CObj(pRight.PermissionDescription))
        End If

        ' Set through the column key rather than the field, which reaches the same Description
        ' column.
        nd.Cells("Description").Value = CObj(pRight.RightDescription)

    End Sub

    ''' <summary>
    ''' Finds or creates one node per category segment and returns the deepest one. Split always
    ''' yields at least one segment, so the result is never Nothing.
    ''' </summary>
    Private Function GetCategoryNode(ByVal pCategories() As String) As UltraTreeNode
        Dim pNode As UltraTreeNode = Nothing
        Dim pKey As String
        Dim pNodes As TreeNodesCollection = RightsTree.Nodes
        Dim pCount As Integer = 0
        Dim pCategoryString As String = ""

        For Each pCat As String In pCategories
            pCount += 1
            pCategoryString &= pCat

            ' The key joins the depth, all segments so far with no separator, and the trimmed
            ' lower-case segment. For "Admin.Users" the second key is "2_AdminUsers_catusers", so
            ' equal names on different paths get different nodes.
            pKey = pCount & "_" & pCategoryString & "_cat" & pCat.ToLower.Trim


            If pNodes.Exists(pKey) Then
                pNode = pNodes.Item(pKey)
            Else
                pNode = pNodes.Add(pKey, pCat)

                ' Category nodes hide the columns.
                pNode.Override.ShowColumns = DefaultableBoolean.False

            End If

            ' With no saved states, only top-level categories are expanded. Otherwise a node takes
            ' its saved flag, and a node not seen before keeps the tree's default.
            If m_ExpansionStates.Count = 0 Then
                If pCount = 1 Then
                    pNode.Expanded = True
                End If

            ElseIf Not IsNothing(m_ExpansionStates(pNode.Key)) Then
                pNode.Expanded = CBoolFromObj(m_ExpansionStates(pNode.Key))
            End If

            pNodes = pNode.Nodes
        Next pCat

        Return pNode
    End Function


    Private Sub ctlRoleRights_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim n As UltraTreeNode = RightsTree.GetNodeFromPoint(RightsTree.PointToClient(MousePosition))

        If Not IsNothing(n) Then
            If n.Cells.Count > 0 Then

            End If
        End If
    End Sub

    Private Sub gbEditor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbEditor.Enter

    End Sub

    Private Sub RightsTree_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles RightsTree.AfterSelect
        Me.RefreshSelectedNodeInfo()

    End Sub

    ''' <summary>
    ''' Shows the editor for a right node and hides it when nothing is selected or a category node
    ''' is selected. A node with cells counts as a right whose Tag holds a FENRIZARight.
    ''' </summary>
    Private Sub RefreshSelectedNodeInfo()
        If RightsTree.SelectedNodes.Count = 0 Then
            Me.gbEditor.Text = "Nothing Selected"
            Me.gbEdit.Visible = False
            Me.radAdd.Checked = False

        Else
            Me.gbEdit.Visible = True

            Dim sn As UltraTreeNode = RightsTree.SelectedNodes(0)
            If sn.Cells.Count > 0 Then
                Me.gbEdit.Enabled = True
                Dim pRight As FENRIZARight = sn.Tag
                Me.gbEditor.Text = "&Edit Right """ & pRight.RightName & """ for Role """ & m_Rights.RoleName & """"
                Me.TextBox1.Text = pRight.RightName & " (" & pRight.RightID & ")" & vbCrLf & pRight.RightDescription
                ' Method and query types, matched here without regard to case, use only the deny
                ' and read-only radios, relabelled "Not Allowed" and "Allowed". Every level other
                ' than NoAccess counts as allowed.
                Select Case pRight.RightType.ToLower
                    Case "method", "query"
                        Me.radDeny.Text = "Not Allowed"
                        Me.radReadOnly.Text = "Allowed"
                        Me.radDelete.Visible = False
                        Me.radUpdate.Visible = False
                        Me.radAdd.Visible = False
                        ' The 0 or 1 is passed as a PermissionEnum, so which radio it checks
                        ' depends on that enum's values.
                        SetRadios(CInt(IIf(pRight.RightPermission = FENRIZARight.PermissionEnum.NoAccess, 0, 1)))
                    Case Else
                        Me.radDeny.Text = "No Access"
                        Me.radReadOnly.Text = "Read Only"
                        Me.radDelete.Visible = True
                        Me.radUpdate.Visible = True
                        Me.radAdd.Visible = True
                        SetRadios(pRight.RightPermission)

                End Select

                ' Role 1 still shows its levels, but the edit group is disabled so the user cannot
                ' change them.
                If m_Rights.RoleID = 1 Then
                    'Disable edit for admin
                    gbEdit.Enabled = False
                    Me.TextBox1.Text &= vbCrLf & " *** ADMINISTRATOR CANNOT BE MODIFIED ***"
                End If

            Else
                Me.gbEditor.Text = "Nothing Selected"
                Me.gbEdit.Visible = False
                Me.radAdd.Checked = False

            End If

        End If

    End Sub


    ''' <summary>
    ''' Checking a radio raises its CheckedChanged event, which reaches the handler below. A value
    ''' that matches no case leaves every radio as it was.
    ''' </summary>
    Private Sub SetRadios(ByVal pVal As FENRIZARight.PermissionEnum)
        Select Case pVal
            Case FENRIZARight.PermissionEnum.NoAccess
                Me.radDeny.Checked = True
            Case FENRIZARight.PermissionEnum.Delete
                Me.radDelete.Checked = True
            Case FENRIZARight.PermissionEnum.Add
                Me.radAdd.Checked = True
            Case FENRIZARight.PermissionEnum.ReadOnly
                Me.radReadOnly.Checked = True
            Case FENRIZARight.PermissionEnum.Update
                Me.radUpdate.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Returns the right behind the first selected node. It returns Nothing when nothing is
    ''' selected or only a category is selected.
    ''' </summary>
    Public Function SelectedRight() As FENRIZARight
        Dim pRight As FENRIZARight = Nothing
        If RightsTree.SelectedNodes.Count > 0 Then
            Dim sn As UltraTreeNode = RightsTree.SelectedNodes(0)
            If sn.Cells.Count > 0 Then
                pRight = sn.Tag
            End If
        End If

        Return pRight

    End Function

    ''' <summary>
    ''' Shared by all five radios. A saved change updates the right first, then its value cell, then
    ''' the security object.
    ''' </summary>
    Private Sub radDeny_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDeny.CheckedChanged, _
                                                           radReadOnly.CheckedChanged, radDelete.CheckedChanged, _
                                                           radAdd.CheckedChanged, radUpdate.CheckedChanged
        Try
            'Hack...this is getting called when the new setting is superfluous.  
            Dim pOldPermission As FENRIZALib.FENRIZARight.PermissionEnum
            Dim pRight As FENRIZARight = SelectedRight()

            If Not IsNothing(pRight) AndAlso CType(sender, RadioButton).Checked Then
                Dim sn As UltraTreeNode = RightsTree.SelectedNodes(0)
                pOldPermission = pRight.RightPermission

                ' The level comes from the sender's Name, and only a radio that is now checked gets here.
                ' A renamed radio matches no case, so nothing is saved.
                Select Case CType(sender, RadioButton).Name.ToLower
                    Case "raddeny"
                        pRight.RightPermission = FENRIZARight.PermissionEnum.NoAccess
                    Case "radreadonly"
                        pRight.RightPermission = FENRIZARight.PermissionEnum.ReadOnly
                    Case "raddelete"
                        pRight.RightPermission = FENRIZARight.PermissionEnum.Delete
                    Case "radupdate"
                        pRight.RightPermission = FENRIZARight.PermissionEnum.Update
                    Case "radadd"
                        pRight.RightPermission = FENRIZARight.PermissionEnum.Add
                End Select

                ' Only the radio gaining the check gets here, also when SetRadios runs on a new
                ' selection. A save happens only when the sender's level differs from the
                ' right's stored one.
                If pOldPermission <> pRight.RightPermission Then

                    If pRight.RightType = "method" Then
                        ' Cells(2) is the Value column, the third column added in Refresh. Method
                        ' rights show True for any level except NoAccess.
                        sn.Cells(2).Value = CBoolFromObj(IIf(pRight.RightPermission = FENRIZARight.PermissionEnum.NoAccess, False, True))

                    Else
                        sn.Cells(2).Value = CObj(pRight.RightPermission)
                    End If

                    ' The right and its cell already hold the new level at this point. If this
                    ' call throws, the error is shown but those changes remain.
                    m_SecurityObject.SetRolePermission(pRight.RightID, pRight.RoleID, pRight.RightPermission)

                End If


            End If
        Catch ex As Exception
            ' Errors are reported rather than rethrown, and focus returns to the tree either way.
            FENRIZAControlGlobal.ShowError(ex, "")
        End Try

        RightsTree.Focus()
    End Sub


End Class
