' Hosts a role editor that lists roles with their member counts and shows the rights of the
' selected role in a tree. Display must run first, because it stores the security object that
' every later load, edit and delete goes through. Each list item carries a cRoleStats in its Tag,
' and selection, edit and remove handlers read the role from there. Selecting a role loads its
' rights into m_Rights, which the tree then shows. Any edit that returns OK and any delete clears
' the tree and rebuilds the list.
Option Explicit On
Option Strict On

Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Shared

Imports FENRIZALib
Imports FENRIZALib.Conversion
Imports FENRIZA.SharedRemoting

Public Class ctlRoleEditor
	''' <summary>
	''' Set only by Display; all data calls depend on it.
	''' </summary>
	Private m_SecurityObject As UserSecurity
	''' <summary>
	''' Rights of the selected role, or Nothing when no role is selected.
	''' </summary>
	Private m_Rights As FENRIZARights


	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	Public Overloads Sub Display(ByRef pSecObj As UserSecurity)
		m_SecurityObject = pSecObj
		' Passing Nothing clears the tree until a role is selected.
		Me.RightsTree.Display(Nothing, pSecObj)

		PopulateRolesListView()
	End Sub

	Public Sub PopulateRolesListView()
		Dim ds As DataSet
		Dim row As DataRow

		Dim item As UltraListViewItem

		Try
			ds = m_SecurityObject.GetRoleStats()

			ulvRoleList.SuspendLayout()
			ulvRoleList.Items.Clear()

			' Each row becomes one item whose Tag holds a cRoleStats built from the same row.
			For Each row In ds.Tables(0).Rows
				item = New UltraListViewItem
				item.Value = StringUtils.GetString(row("RoleName"), "")

				'Information for Members Field
				Dim rs As cRoleStats

				rs = New cRoleStats
				rs.InitFromDataRow(row)
				item.Tag = rs
				ulvRoleList.Items.Add(item)
				item.SubItems(1).Value = CIntFromObj(row("MemberCount"))
				' An inactive role's description gets the prefix "*INACTIVE* ", so a description
				' of "Clerks" shows as "*INACTIVE* Clerks".
				item.SubItems(0).Value = CStr(IIf(CBoolFromObj(row("Active")), "", "*INACTIVE* ")) & _
				 StringUtils.GetString(row("RoleDescription"), "")
			Next row
			ulvRoleList.ResumeLayout()
		Catch ex As Exception
			FENRIZAControlGlobal.ShowError(ex, "")
		End Try
	End Sub

	<Obsolete("This is to be used only for Excise and Dratarel.")> _
	Public Sub PopulateRolesListViewExcise()
		Dim ds As DataSet
		Dim row As DataRow

		Dim item As UltraListViewItem

		Try
			ds = m_SecurityObject.GetRoleStatsExcise()

			ulvRoleList.SuspendLayout()
			ulvRoleList.Items.Clear()

			For Each row In ds.Tables(0).Rows
				item = New UltraListViewItem
				item.Value = StringUtils.GetString(row("RoleName"), "")

				'Information for Members Field
				Dim rs As cRoleStats

				rs = New cRoleStats
				rs.InitFromDataRow(row)
				item.Tag = rs
				ulvRoleList.Items.Add(item)
				item.SubItems(1).Value = CIntFromObj(row("MemberCount"))
				item.SubItems(0).Value = CStr(IIf(CBoolFromObj(row("Active")), "", "*INACTIVE* ")) & _
				 StringUtils.GetString(row("RoleDescription"), "")
			Next row
			ulvRoleList.ResumeLayout()
		Catch ex As Exception
			FENRIZAControlGlobal.ShowError(ex, "")
		End Try
	End Sub

	Private Sub ulvRoleList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ulvRoleList.DoubleClick
		If ulvRoleList.SelectedItems.Count > 0 Then
			Dim r As cRoleStats

			' Only the first selected item is edited.
			r = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)
			EditRole(r.RoleID)
		End If
	End Sub

	Private Sub ulvRoleList_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles ulvRoleList.ItemSelectionChanged
		Dim c As Cursor

		c = Me.Cursor
		' The wait cursor covers the rights load and the member-login lookup, and the saved cursor
		' is put back at the end.
		Me.Cursor = Cursors.WaitCursor

		If e.SelectedItems.Count = 0 Then
			m_Rights = Nothing
			Me.RightsTree.Display(Nothing, m_SecurityObject)
			Me.gbRights.Text = "No Role Selected"
			Me.txtRoleInfo.Text = "Select a Row From the Above List"
			Me.btnRemove.Enabled = False
		Else
			Dim rs As cRoleStats

			rs = CType(e.SelectedItems(0).Tag, cRoleStats)
			m_Rights = m_SecurityObject.LoadRoleRights(rs.RoleID, 0, 0)
			Me.gbRights.Text = "Rights for """ & rs.RoleName & """ Role"
			Me.txtRoleInfo.Text = rs.GetLongDescription & ControlChars.NewLine & m_SecurityObject.GetCSVListOfRoleMemberLogins(rs.RoleID)
			' Remove is enabled only for a role with no members and an ID above 2. For example,
			' RoleID 2 with 0 members stays disabled.
			Me.btnRemove.Enabled = FENRIZALib.[Shared].CBoolFromObj(IIf((rs.MemberCount = 0 AndAlso rs.RoleID > 2), True, False))
		End If

		Me.RightsTree.Display(m_Rights, m_SecurityObject)
		Me.Cursor = c
	End Sub

	''' <summary>
	''' An ID of 0 opens the dialog for a new role.
	''' </summary>
	Private Sub EditRole(ByVal pRoleID As Integer)
		Try
			Dim dlg As New frmEditRole(m_SecurityObject, pRoleID)

			If dlg.ShowDialog() = DialogResult.OK Then
				Me.RightsTree.Display(Nothing, m_SecurityObject)
				PopulateRolesListView()
			Else
				If dlg.ReloadRights Then
					' Reloads using the RoleID in m_Rights, which is the role that was last
					' selected, rather than pRoleID.
					m_Rights = m_SecurityObject.LoadRoleRights(m_Rights.RoleID, 0, 0)
					Me.RightsTree.Display(m_Rights, m_SecurityObject)
				End If
			End If
		Catch ex As Exception
			FENRIZAControlGlobal.ShowError(ex, "")
		End Try
	End Sub

	Private Sub btnCopyRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopyRight.Click
		If ulvRoleList.SelectedItems.Count > 0 Then
			Dim r As cRoleStats

			r = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)
			' Opens the same editor as a double-click on the selected role.
			EditRole(r.RoleID)
		End If
	End Sub

	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		EditRole(0)
	End Sub

	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		Try
			If ulvRoleList.SelectedItems.Count > 0 Then
				Dim r As cRoleStats

				r = CType(ulvRoleList.SelectedItems(0).Tag, cRoleStats)

				' Repeats the member check, because the button state alone does not block the
				' delete.
				If r.MemberCount > 0 Then
					MsgBox("You cannot remove a role that still has members in it.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Role Still has Members")
				Else
					If MsgBox("Are you sure you wish to delete the role """ & r.RoleName & """?", MsgBoxStyle.YesNo, "Delete Role Confirmation") = MsgBoxResult.Yes Then
						m_SecurityObject.DeleteRole(r.RoleID, 0)
						Me.RightsTree.Display(Nothing, m_SecurityObject)
						' Once the role is deleted, the tree is cleared and the list is rebuilt so
						' that stale items disappear.
						PopulateRolesListView()
					End If
				End If
			End If
		Catch ex As Exception
			FENRIZAControlGlobal.ShowError(ex, "")
		End Try
	End Sub
End Class
