' Shows a role's rights in a two-column tree grid and writes edits back through the security
' object. Display stores the role's rights and the security object, then Refresh rebuilds the grid
' from the global right list. For each right, AddRight asks FindOrCreateCategoryNode for the node
' of its dotted category and inserts a value row beneath that node. Each value row keeps its right
' in UserData, which AfterEdit reads to find the role's right and pass the new value to
' SetRolePermission. CanEdit gates both editing and the cell shading, and node expansion is saved
' by node key across refreshes.
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class ucRightsGrid
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Declarations"
    ''' <summary>
    ''' Set by Display and used only by AfterEdit, which sends each edited value to it.
    ''' </summary>
    Protected _SecurityObject As UserSecurity
    ''' <summary>
    ''' The role's rights, looked up by right name. While this is Nothing, Refresh leaves only the
    ''' header row and CanEdit is not called, because CanEdit reads RoleID from it.
    ''' </summary>
    Protected _Rights As FENRIZARights
    ''' <summary>
    ''' True until the first Refresh finishes. The first build opens every category, and later
    ''' builds restore the saved expansion state instead.
    ''' </summary>
    Protected _bFirstRun As Boolean = True
    ''' <summary>
    ''' Maps a category node key, which is the full dotted path such as "A.B", to whether that node
    ''' was expanded. It is captured at the start of each later Refresh.
    ''' </summary>
    Protected _NodeKeyDictionary As New Hashtable
    ''' <summary>
    ''' Maps the integer stored in a case-access cell to the enum value that is shown. It is filled
    ''' once in Refresh and attached as the DataMap of the "CaseAccess" style.
    ''' </summary>
    Private dataMap As New System.Collections.Generic.SortedList(Of Integer, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess)
#End Region

#Region "New / Dispose / etc"
    Private Sub ucRightsGrid_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If dataMap IsNot Nothing Then
            dataMap.Clear()
            dataMap = Nothing
        End If
       
    End Sub



    ''' <summary>
    ''' Re-evaluates editing whenever ReadOnly flips. The guard is needed because CanEdit reads
    ''' _Rights.RoleID.
    ''' </summary>
    Private Sub ucRightsGrid_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReadOnlyChanged
        If _Rights IsNot Nothing Then
            fgRights.AllowEditing = CanEdit()
        End If
    End Sub

#End Region

#Region "Display/Refresh/AddRight"
    ''' <summary>
    ''' Rebuilds the grid for the given rights and then sets whether it can be edited.
    ''' </summary>
    Public Sub Display(ByVal pRights As FENRIZARights, ByRef pSecurityObject As UserSecurity)
        _SecurityObject = pSecurityObject
        _Rights = pRights
        Me.Refresh()

        If _Rights IsNot Nothing Then
            fgRights.AllowEditing = CanEdit()
        End If
    End Sub

    Public Overrides Sub Refresh()
        Dim iRow As Integer
        Dim oRow As C1.Win.C1FlexGrid.Row
        CourtGlobal.FreezePainting(fgRights, True)
        ' Before the rows are discarded, records each category node's expansion state so it can be
        ' reapplied after the rebuild. The loop starts at 1 because row 0 is the header.
        If Not _bFirstRun Then
            For iRow = 1 To fgRights.Rows.Count - 1
                oRow = fgRights.Rows(iRow)
                If oRow.IsNode Then
                    _NodeKeyDictionary(oRow.Node.Key) = oRow.Node.Expanded
                End If
            Next
        End If
        ' Cuts the grid down to the tree column, the value column and the header row.
        fgRights.Cols.Fixed = 0 '(flexGridFlat)
        fgRights.Cols.Count = 2
        fgRights.Rows.Count = 1
        ' Each style is looked up by name first, so repeated refreshes reuse it instead of adding
        ' it again.
        If fgRights.Styles("CategoryLine") Is Nothing Then
            With fgRights.Styles.Add("CategoryLine")
                .BackColor = Color.AliceBlue
                .TextEffect = C1.Win.C1FlexGrid.TextEffectEnum.Inset
            End With
        End If
        If fgRights.Styles("BooleanCell") Is Nothing Then
            With fgRights.Styles.Add("BooleanCell")
                .DataType = GetType(Boolean)
            End With
        End If

        If fgRights.Styles("CrudCell") Is Nothing Then
            With fgRights.Styles.Add("CrudCell")
                .DataType = GetType(FENRIZALib.FENRIZARight.PermissionEnum)
            End With
        End If

        ' The keys are the stored integers: -2 shows NotSet, and 0 to 4 show the case access
        ' levels up to None.
        If dataMap.Count = 0 Then
            dataMap.Add(-2, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess.NotSet)
            dataMap.Add(0, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess.PublicDefendant)
            dataMap.Add(1, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess.Private)
            dataMap.Add(2, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess.PrivateMCRemoved)
            dataMap.Add(3, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess.Sealed)
            dataMap.Add(4, FENRIZALib.FENRIZARight.PermissionEnum_CaseAccess.None)
        End If

        If fgRights.Styles("CaseAccess") Is Nothing Then
            With fgRights.Styles.Add("CaseAccess")
                .DataMap = Me.dataMap
            End With
        End If

        fgRights.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        fgRights.ExtendLastCol = True
        fgRights.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        fgRights.Clear(C1.Win.C1FlexGrid.ClearFlags.All)
        ' Without rights, the grid keeps only its captions.
        If _Rights IsNot Nothing Then
            Dim oColor As Color = Color.White
            ' Value cells turn grey when the role cannot be edited, so the shading matches
            ' AllowEditing.
            If Not Me.CanEdit Then
                oColor = Color.LightGray
            End If
            fgRights.Styles("CrudCell").BackColor = oColor
            fgRights.Styles("BooleanCell").BackColor = oColor
            fgRights.Styles("CaseAccess").BackColor = oColor

            fgRights.Tree.Column = 0
            fgRights.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
            fgRights.Tree.LineColor = Color.DarkBlue

            ' Sorting by category and then description means each right is inserted after the
            ' earlier rights of its category, so rows read in description order within each node.
            CourtGlobal.Globals.Rights.Sort("RightCategory,RightDescription")
            For Each oRight As FENRIZA.Court.Business.cRight In CourtGlobal.Globals.Rights
                Me.AddRight(oRight)
            Next oRight
        End If


        fgRights.Cols(0).AllowEditing = False
        fgRights.Cols(0).Caption = "Right"
        fgRights.Cols(1).Caption = "Value"

        fgRights.AutoSizeCols()

        ' Category rows are created with Expanded set to False. The first build opens them all,
        ' and later builds reapply the states saved above.
        If _bFirstRun Then
            _bFirstRun = False
            For iRow = 0 To fgRights.Rows.Count - 1
                oRow = fgRights.Rows(iRow)
                If oRow.IsNode Then
                    oRow.Node.Collapsed = False
                End If
            Next
        Else
            For iRow = 0 To fgRights.Rows.Count - 1
                oRow = fgRights.Rows(iRow)
                If oRow.IsNode Then
                    oRow.Node.Expanded = CBoolFromObj(_NodeKeyDictionary(oRow.Node.Key))
                End If
            Next
        End If

        ' Painting was frozen at the start so the grid is not redrawn row by row while it is
        ' rebuilt.
        CourtGlobal.FreezePainting(fgRights, False)
    End Sub

    ''' <summary>
    ''' Inserts one value row directly below the last row of its category's range. For example, if
    ''' the category node covers rows 3 to 5, the new row goes at 6. The value cell's style is
    ''' chosen from the right's type and name.
    ''' </summary>
    Protected Sub AddRight(ByVal pRight As Business.cRight)
        Dim oCategoryNode As C1.Win.C1FlexGrid.Node = FindOrCreateCategoryNode(pRight.RightCategory)
        If oCategoryNode IsNot Nothing Then
            Dim cr As C1.Win.C1FlexGrid.CellRange = oCategoryNode.GetCellRange()
            Dim oRow As C1.Win.C1FlexGrid.Row = fgRights.AddItem(pRight.RightDescription, cr.BottomRow + 1)
            oRow.UserData = pRight
            ' The type is compared case-insensitively. The types "boolean", "access" and "bit"
            ' show a check box bound to CanAccess.
            If pRight.RightType.ToLower = "boolean" OrElse pRight.RightType.ToLower = "access" OrElse pRight.RightType.ToLower = "bit" Then
                oRow(1) = _Rights(pRight.RightName).CanAccess
                fgRights.SetCellStyle(oRow.Index, 1, "BooleanCell")
            Else
                oRow(1) = CIntFromObj(_Rights(pRight.RightName).RightPermission)

                ' Rights whose names start with accesscourttype or accesscasetype store an integer
                ' that goes through dataMap, so the cell offers the case access levels. Other
                ' rights hold the PermissionEnum value.
                If pRight.RightName.ToLower.StartsWith("accesscourttype") OrElse pRight.RightName.ToLower.StartsWith("accesscasetype") Then
                    ' for case rights allow them to select a permission of none 
                    oRow(1) = CIntFromObj(_Rights(pRight.RightName).RightPermission)
                    fgRights.SetCellStyle(oRow.Index, 1, "CaseAccess")
                Else
                    oRow(1) = _Rights(pRight.RightName).RightPermission
                    fgRights.SetCellStyle(oRow.Index, 1, "CrudCell")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the dotted path one segment at a time. For "Case.Filing", it finds or appends a
    ''' level-0 node keyed "Case", then searches only inside that node's range for "Case.Filing",
    ''' inserting it at level 1 if absent. It returns the deepest node.
    ''' </summary>
    Public Function FindOrCreateCategoryNode(ByVal psCategoryName As String) As C1.Win.C1FlexGrid.Node
        Dim asParts() As String = psCategoryName.Split("."c)
        Dim oNode As C1.Win.C1FlexGrid.Node = Nothing
        Dim sb As New System.Text.StringBuilder
        Dim iLevel As Integer = 0
        For Each sPart As String In asParts
            If sb.Length > 0 Then
                sb.Append(".")
            End If
            sb.Append(sPart)
            Dim bHaveTest As Boolean = False
            Dim oTestNode As C1.Win.C1FlexGrid.Node = Nothing

            ' The top level searches every row after the header, while deeper levels search only
            ' within the parent's range. Keys hold the full path, so one segment name under two
            ' different parents gives two distinct nodes.
            If oNode Is Nothing Then
                For iRow As Integer = 1 To fgRights.Rows.Count - 1
                    oTestNode = fgRights.Rows(iRow).Node
                    If oTestNode IsNot Nothing AndAlso CStr(oTestNode.Key) = sb.ToString Then
                        bHaveTest = True
                        Exit For
                    End If
                Next
            Else
                Dim cr As C1.Win.C1FlexGrid.CellRange = oNode.GetCellRange
                For iRow As Integer = cr.TopRow To cr.BottomRow
                    oTestNode = fgRights.Rows(iRow).Node
                    If oTestNode IsNot Nothing AndAlso CStr(oTestNode.Key) = sb.ToString Then
                        bHaveTest = True
                        Exit For
                    End If
                Next
            End If

            If bHaveTest Then
                oNode = oTestNode
            Else
                Dim iNewLoc As Integer = fgRights.Rows.Count
                Dim oRow As C1.Win.C1FlexGrid.Row
                ' New top-level nodes go at the end of the grid. A child is placed after its
                ' parent's last row so it stays inside that subtree.
                If oNode Is Nothing Then
                    oRow = fgRights.AddItem(sPart)
                Else
                    Dim cr As C1.Win.C1FlexGrid.CellRange = oNode.GetCellRange()
                    oRow = fgRights.AddItem(sPart, cr.BottomRow + 1)
                End If
                oRow.AllowMerging = True
                oRow.IsNode = True
                oNode = oRow.Node
                oNode.Level = iLevel
                oRow.AllowEditing = False
                oRow.Style = fgRights.Styles("CategoryLine")
                oNode.Key = sb.ToString
                oNode.Expanded = False
            End If
            iLevel += 1
        Next
        Return oNode
    End Function
#End Region

#Region "Events - BeforeMouseDown/BeforeDoubleClick/AfterEdit"

    ''' <summary>
    ''' The row's UserData links back to the role's right. A Boolean cell becomes 0 or 1 before it
    ''' is cast to PermissionEnum, and other cells already hold an integer or enum. The value goes
    ''' to SetRolePermission with the right and role IDs, then is copied into the in-memory right.
    ''' </summary>
    Private Sub fgRights_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRights.AfterEdit
        If Not Me.ReadOnly Then
            Dim oRight As Business.cRight = fgRights.Rows(e.Row).UserData
            If oRight IsNot Nothing Then
                Dim oFENRIZARight = _Rights(oRight.RightName)
                If oFENRIZARight IsNot Nothing Then
                    If TypeOf fgRights.Rows(e.Row)(1) Is Boolean Then
                        Dim i1 As Integer = Convert.ToInt32(CBool(fgRights.Rows(e.Row)(1)))
                        _SecurityObject.SetRolePermission(oFENRIZARight.RightID, oFENRIZARight.RoleID, CType(i1, FENRIZARight.PermissionEnum))
                        oFENRIZARight.RightPermission = CType(i1, FENRIZARight.PermissionEnum)
                    Else
                        _SecurityObject.SetRolePermission(oFENRIZARight.RightID, oFENRIZARight.RoleID, CType(CInt(fgRights.Rows(e.Row)(1)), FENRIZARight.PermissionEnum))
                        oFENRIZARight.RightPermission = CType(CInt(fgRights.Rows(e.Row)(1)), FENRIZARight.PermissionEnum)
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Double-clicking a category row toggles it, because setting Collapsed to the current Expanded
    ''' value flips its state. A negative hit row means the click fell outside any row.
    ''' </summary>
    Private Sub fgRights_BeforeDoubleClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles fgRights.BeforeDoubleClick
        Dim hti As C1.Win.C1FlexGrid.HitTestInfo = fgRights.HitTest(e.X, e.Y)
        If hti.Row >= 0 AndAlso fgRights.Rows(hti.Row).IsNode Then
            Dim oNode As C1.Win.C1FlexGrid.Node = fgRights.Rows(hti.Row).Node
            oNode.Collapsed = oNode.Expanded
        End If
    End Sub
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Editing needs three things: the control is not read-only, the role ID is above 1, and the
    ''' current user can update "RightsAdmin". _Rights must already be set.
    ''' </summary>
    Public Function CanEdit() As Boolean
        Return Not Me.ReadOnly AndAlso _Rights.RoleID > 1 AndAlso CourtGlobal.CurrentUser.Rights.CanUpdate("RightsAdmin")
    End Function
#End Region


End Class
