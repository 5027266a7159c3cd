' A user control that lists security roles with their member counts, shows the rights of the
' selected role in a tree, and lets the user add, edit or delete roles. Display has to run first,
' because it stores the UserSecurity object that the list, selection, edit and delete code call
' through. Selecting a row loads that role's rights into _Rights and the tree. Editing opens a
' modal dialog and afterwards reloads either the whole list or only the rights. Buttons are
' enabled from the control's ReadOnly flag combined with the current user's add, update and delete
' flags for the RightsAdmin right.
Option Strict On

Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win
Imports FENRIZA.DradaNo

Public Class ucRoleEditor
    Inherits FENRIZAUserControl

    ''' <summary>
    ''' Set only by Display. Code that calls through it must not run before Display.
    ''' </summary>
    Private _SecurityObject As FENRIZA.SharedRemoting.UserSecurity
    ''' <summary>
    ''' Rights of the currently selected role, or Nothing when no row is selected. EditRole reloads
    ''' it using its own RoleID.
    ''' </summary>
    Private _Rights As FENRIZARights
    ''' <summary>
    ''' Key looked up in the current user's rights to gate the add, edit and remove actions.
    ''' </summary>
    Const _AccessRightName = "RightsAdmin"

    ''' <summary>
    ''' Passing Nothing as the rights clears the tree before the role list is refilled.
    ''' </summary>
    Public Sub Display(ByRef pSecObj As UserSecurity)
        _SecurityObject = pSecObj
        RightsTree.Display(Nothing, pSecObj)

        PopulateRolesListView()

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the first table returned by GetRoleStats. Each item's Tag holds a
    ''' cRoleStats built from its row, and the selection and button handlers read the role's ID,
    ''' name and member count from that Tag.
    ''' </summary>
    Public Sub PopulateRolesListView()
        Dim ds As DataSet
        Dim Item As UltraListViewItem

        Try
            ds = _SecurityObject.GetRoleStats()
            ulvRoleList.SuspendLayout()

            ulvRoleList.Items.Clear()

            For Each row As DataRow In ds.Tables(0).Rows
                Item = New UltraListViewItem()
                Item.Value = StringUtils.GetString(row("RoleName"), "")
                Dim rs As FENRIZA.SharedRemoting.cRoleStats = New FENRIZA.SharedRemoting.cRoleStats()
                rs.InitFromDataRow(row)
                Item.Tag = rs
                ulvRoleList.Items.Add(Item)

                ' The sub items are filled after the item is added to the list. Sub item 0 gets
                ' the description, prefixed when Active is false. For example, an inactive row
                ' described "Clerks" shows "*INACTIVE* Clerks".
                Item.SubItems(1).Value = FENRIZALib.Conversion.CIntFromObj(row("MemberCount"))
                Item.SubItems(0).Value = IIf(FENRIZALib.Conversion.CBoolFromObj(row("Active")), "", "*INACTIVE* ").ToString() & StringUtils.GetString(row("RoleDescription"), "")

            Next
            ulvRoleList.ResumeLayout()

        Catch e As Exception
            CourtGlobal.ShowError(e, "")
        End Try

    End Sub

    ''' <summary>
    ''' Double-click checks ReadOnly and CanUpdate itself, so it does not depend on whether the edit
    ''' button is enabled.
    ''' </summary>
    Private Sub ulvRoleList_ItemDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ulvRoleList.ItemDoubleClick
        If ulvRoleList.SelectedItems.Count > 0 Then
            If Me.ReadOnly = False Then
                If CourtGlobal.CurrentUser.Rights(_AccessRightName).CanUpdate = True Then
                    Dim pRole As cRoleStats = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)
                    EditRole(pRole.RoleID)
                End If
            End If
        End If
    End Sub

    Private Sub ulvRoleList_ItemSelectionChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles ulvRoleList.ItemSelectionChanged

        System.Windows.Forms.Application.UseWaitCursor = True
        Try

        ' With nothing selected, the rights are cleared and the info text and group caption are
        ' reset.
        If e.SelectedItems.Count = 0 Then
            _Rights = Nothing
            RightsTree.Display(Nothing, _SecurityObject)
            gbRights.Text = "No Role Selected"
            txtRoleInfo.Text = "Select a Row From the Above List"
            btnRemove.Enabled = False
        Else
            Dim pRole As cRoleStats = CType(e.SelectedItems(0).Tag, cRoleStats)
            ' Zeros are passed for the two trailing arguments.
            _Rights = _SecurityObject.LoadRoleRights(pRole.RoleID, 0, 0)
            gbRights.Text = "Rights for """ & pRole.RoleName & """ Role"
            Dim sb As String = pRole.GetLongDescription() + vbCrLf + _SecurityObject.GetCSVListOfRoleMemberLogins(pRole.RoleID)
            txtRoleInfo.Text = sb
            ' Remove is allowed only for roles with no members and an ID above 2, so roles 1 and 2
            ' can never be removed here. For example, role 3 with 0 members and CanDelete is
            ' removable, while role 2 is not.
            btnRemove.Enabled = FENRIZALib.Shared.CBoolFromObj(IIf(pRole.MemberCount = 0 AndAlso pRole.RoleID > 2, True, False)) AndAlso Not Me.ReadOnly AndAlso CourtGlobal.CurrentUser.Rights(_AccessRightName).CanDelete
        End If

        ' Runs for both branches. In the selected case, this is what shows the rights just loaded.
        RightsTree.Display(_Rights, _SecurityObject)


        Finally
        ' Runs even if loading throws, so the wait cursor is always cleared.
        System.Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' A role ID of 0 comes from the add button.
    ''' </summary>
    Private Sub EditRole(ByVal pRoleID As Integer)
        Try
            If Me.ReadOnly = True Then
                Exit Sub
            End If

            Dim frmEdit As New frmEditRole(_SecurityObject, pRoleID)
            Select Case frmEdit.ShowDialog()
                Case System.Windows.Forms.DialogResult.OK
                    ' After OK, names and counts may have changed, so the tree is cleared and the
                    ' list rebuilt, which also drops the selection.
                    RightsTree.Display(Nothing, _SecurityObject)
                    PopulateRolesListView()
                Case Else
                    ' When the dialog was not confirmed but reports ReloadRights, the rights
                    ' reloaded are those of the role held in _Rights, not necessarily pRoleID.
                    If frmEdit.ReloadRights Then
                        _Rights = _SecurityObject.LoadRoleRights(_Rights.RoleID, 0, 0)
                        RightsTree.Display(_Rights, _SecurityObject)
                    End If
            End Select

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    Private Sub btnEditRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRole.Click
        If ulvRoleList.SelectedItems.Count > 0 Then
            Dim pRole As cRoleStats = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)
            EditRole(pRole.RoleID)
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        EditRole(0)
    End Sub


    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            If ulvRoleList.SelectedItems.Count > 0 Then
                Dim pRole As cRoleStats = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)
                ' Repeats the member-count rule that governs the remove button, since this handler
                ' does not re-check the button's state.
                If pRole.MemberCount > 0 Then
                    MsgBox("You cannot remove a role that still has members in it.", MsgBoxStyle.Exclamation, "Role Still has Members")
                    Exit Sub
                End If

                ' The confirmation defaults to No.
                If MessageBox.Show("Are you sure you wish to delete the role """ & pRole.RoleName & """?", "Delete Role Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    ' After deleting, the tree is cleared and the list rebuilt, so the removed
                    ' role and its rights disappear.
                    _SecurityObject.DeleteRole(pRole.RoleID, 0)
                    RightsTree.Display(Nothing, _SecurityObject)
                    PopulateRolesListView()
                End If
            End If


        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Remove is left to the selection and ReadOnlyChanged handlers, which know the selected role.
    ''' </summary>
    Private Sub ucRoleEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Check to see if the user has update rights
        If Me.ReadOnly = True Then
            btnAdd.Enabled = False
            btnEditRole.Enabled = False
        Else
            btnAdd.Enabled = CourtGlobal.CurrentUser.Rights(_AccessRightName).CanAdd
            btnEditRole.Enabled = CourtGlobal.CurrentUser.Rights(_AccessRightName).CanUpdate
        End If
    End Sub

    ''' <summary>
    ''' Recomputes all three buttons. Edit needs a selection. Remove needs a selection, an empty
    ''' role with an ID above 2, CanDelete and an editable control.
    ''' </summary>
    Private Sub ucRoleEditor_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReadOnlyChanged
        Dim role As cRoleStats
        Dim removeEnabled As Boolean = False
        If Me.ReadOnly = False Then
            removeEnabled = CourtGlobal.CurrentUser.Rights(_AccessRightName).CanDelete
        End If

        ' Check to see if the user has update rights
        If ulvRoleList.SelectedItems.Count > 0 Then
            role = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)
            removeEnabled = removeEnabled AndAlso FENRIZALib.Shared.CBoolFromObj(IIf(role.MemberCount = 0 AndAlso role.RoleID > 2, True, False))
            If Me.ReadOnly = True Then
                btnEditRole.Enabled = False
            Else
                btnEditRole.Enabled = CourtGlobal.CurrentUser.Rights(_AccessRightName).CanUpdate
            End If
        Else
            btnEditRole.Enabled = False
        End If
        btnRemove.Enabled = removeEnabled
        If Me.ReadOnly = True Then
            btnAdd.Enabled = False
        Else
            btnAdd.Enabled = CourtGlobal.CurrentUser.Rights(_AccessRightName).CanAdd AndAlso CourtGlobal.CurrentUser.Rights(_AccessRightName).CanAdd
        End If

    End Sub

End Class
