' A dialog that adds or edits one security role through the UserSecurity object handed to its
' constructor. On load it reads the role list, fills the fields for the role whose ID is in
' BaseRole, and binds the copy-rights list to the remaining roles. OK saves through ModifyRole and
' stores the returned ID back in BaseRole. Copying rights takes effect at once and sets
' ReloadRights, which the caller can read after the dialog closes.
Option Strict On
Option Explicit On
Imports FENRIZA.SharedRemoting

Public Class frmEditRole
    ''' <summary>
    ''' Zero means a new role; after OK it holds whatever ID ModifyRole returned.
    ''' </summary>
    Public BaseRole as Integer
    Public ReloadRights as Boolean = False
    Private m_SecurityObject As UserSecurity
    ' Kept as loaded, since the dialog does not show them.
    Private m_RoleType As String = ""
    Private m_WebTimeout As Integer

    Public Sub New(pSecurity As UserSecurity, pInitialRole as Integer)

        BaseRole = pInitialRole
        m_SecurityObject = pSecurity

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Role type and web timeout go back exactly as loaded; for a new role they stay "" and 0.
        BaseRole = m_SecurityObject.ModifyRole(BaseRole, txtRoleName.Text.Trim, txtRoleDescription.Text.Trim, chkRoleActive.Checked, m_RoleType, m_WebTimeout)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Public Sub PopulateRoleDropdown()
        Dim dv As DataView

        dv = m_SecurityObject.GetRoles.Tables(0).DefaultView
        If BaseRole <> 0 Then
            dv.RowFilter = "RoleID = " & BaseRole
            Dim dt As DataTable = dv.ToTable
            txtRoleName.Text = dt.Rows(0)("RoleName").ToString()
            chkRoleActive.Checked = FENRIZALib.Conversion.CBoolFromObj(dt.Rows(0)("Active"))
            txtRoleDescription.Text = dt.Rows(0)("RoleDescription").ToString()
            m_RoleType = FENRIZALib.Conversion.CStrFromObj(dt.Rows(0)("RoleType"))
            m_WebTimeout = FENRIZALib.Conversion.CIntFromObj(dt.Rows(0)("WebTimeout"))
            ' Roles 1 and 2 keep their name fixed and cannot receive copied rights.
            If BaseRole > 0 AndAlso BaseRole < 3 Then
                txtRoleName.ReadOnly = True
                btnCopyRights.Enabled = False
                cboCopyRights.Enabled = False
            End If
            Me.Text = "Edit Role """ & txtRoleName.Text & """"
        Else
            cboCopyRights.Visible = False
            btnCopyRights.Visible = False
            Me.Text = "Add New Role"
        End If

        ' The same view is filtered again, so the list shows every role except the one being
        ' edited; with BaseRole 0 that is all roles, though the list is hidden.
        dv.RowFilter = "RoleID <> " & BaseRole
        cboCopyRights.DataSource = dv
        cboCopyRights.DisplayMember = "RoleName"
        cboCopyRights.ValueMember = "RoleID"
    End Sub

    Private Sub frmEditRole_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the dialog only when no modifier key is held.
        If e.Modifiers = 0 Then
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
            End Select
        End If

    End Sub

    Private Sub frmEditRole_Load(sender As object, e As EventArgs) Handles MyBase.Load
        PopulateRoleDropdown()
    End Sub

    Private Sub btnCopyRights_Click(sender As Object, e As EventArgs) Handles btnCopyRights.Click
        If MsgBox("Are you Sure you wish to copy rights from """ & cboCopyRights.Text & """ this will overwrite any right settings in the current Role?" & vbCrLf & _
               "This action takes effect immediately", MsgBoxStyle.YesNo, "Copy Rights to " & txtRoleName.Text & "?") = MsgBoxResult.Yes Then
            Try
                m_SecurityObject.CopyRoleRightsToRole(Convert.ToInt32(cboCopyRights.SelectedValue), BaseRole)
            Catch ex As Exception
                ShowError(ex, "")
            End Try
            ' Set after the attempt even when the copy raised an error shown by ShowError.
            ReloadRights = True
        End If
    End Sub
End Class
