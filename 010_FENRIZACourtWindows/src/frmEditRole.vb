' A dialog that adds or edits a security role. The constructor stores the security object and the
' role id. Load calls PopulateRoleDropdown, which fills the fields from GetRoles and the
' Globals.Roles cache. OK sends the values through ModifyRole and mirrors them into the cached
' role. Copying rights takes effect at once and sets ReloadRights so the caller knows to refresh.
' A role id of zero means a new role.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Public Class frmEditRole
  ''' <summary>
  ''' Zero means a new role and positive values are existing RoleIDs; ids 1 and 2 get a locked name
  ''' and no copy-rights controls.
  ''' </summary>
  Private _baseRole As Integer
  ''' <summary>
  ''' Set by a copy-rights attempt and read by the caller through ReloadRights; the form itself
  ''' never acts on it.
  ''' </summary>
  Private _reloadRights As Boolean
  Private m_SecurityObject As UserSecurity

  Sub New(ByVal pSecurity As UserSecurity, ByVal pInitialRole As Integer)
    _baseRole = pInitialRole
    m_SecurityObject = pSecurity
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
  End Sub
  Property ReloadRights As Boolean
    Get
      Return _reloadRights
    End Get
    Set(value As Boolean)

      _reloadRights = value
    End Set
  End Property

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    ' Runs for new roles too, with id 0; CIntFromObj converts the timeout text, which the
    ' Validating handler restricts to a non-negative integer.
    m_SecurityObject.ModifyRole(_baseRole, _
                                txtRoleName.Text.Trim, _
                                txtRoleDescription.Text.Trim, _
                                chkRoleActive.Checked, _
                                lkpRoleType.SelectedCode, _
                                CIntFromObj(txtWebTimeout.Text))
    ' The cache is updated only for a positive id already present, so a newly added role is not
    ' inserted here.
    If _baseRole > 0 AndAlso Globals.Roles.Contains(_baseRole) Then
      Globals.Roles(_baseRole).RoleName = txtRoleName.Text.Trim
      Globals.Roles(_baseRole).RoleDescription = txtRoleDescription.Text.Trim
      Globals.Roles(_baseRole).RoleType = lkpRoleType.SelectedCode
      Globals.Roles(_baseRole).Active = chkRoleActive.Checked
      Globals.Roles(_baseRole).WebTimeout = CIntFromObj(txtWebTimeout.Text)
      Globals.Roles(_baseRole).Save()
    End If

    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub btnCopyRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyRights.Click
    If (MsgBox("Are you Sure you wish to copy rights from """ & cboCopyRights.Text & """ this will overwrite any right settings in the current Role?" & vbCrLf & "This action takes effect immediately", MsgBoxStyle.YesNo, "Copy Rights to " & txtRoleName.Text & "?") = MsgBoxResult.Yes) Then

      Try
        ' The source id comes from SelectedValue, which is RoleID through ValueMember; the copy is
        ' applied before OK or Cancel is chosen.
        m_SecurityObject.CopyRoleRightsToRole(CType(cboCopyRights.SelectedValue, Integer), _baseRole)
      Catch ex As Exception
        ShowError(ex, "")
      End Try
      ' Set after the Try block, so it is true even when the copy raised an error.
      _reloadRights = True
    End If

  End Sub
  Public Sub PopulateRoleDropdown()
    ' One view is reused: it is first filtered to the base role to read its fields, then
    ' refiltered to exclude that role for the copy source list.
    Dim lvDV As DataView = m_SecurityObject.GetRoles.Tables(0).DefaultView
    Dim lvDT As DataTable
    If (_baseRole <> 0) Then
      lvDV.RowFilter = "RoleID = " & _baseRole
      lvDT = lvDV.ToTable
      ' A non-zero id must have a row in GetRoles, because Rows(0) is read without checking the
      ' row count.
      txtRoleName.Text = lvDT.Rows(0).Item("RoleName").ToString
      chkRoleActive.Checked = CBoolFromObj(lvDT.Rows(0).Item("Active"))

      txtRoleDescription.Text = lvDT.Rows(0).Item("RoleDescription").ToString
      If _baseRole > 0 AndAlso _baseRole < 3 Then
        txtRoleName.ReadOnly = True
        btnCopyRights.Enabled = False
        cboCopyRights.Enabled = False
      End If

      ' The role type from the row is matched against the list items by trimmed, case-insensitive
      ' code.
      If Globals.Lookups.GetByCode(lvDT.Rows(0).Item("RoleType").ToString, "RoleType") IsNot Nothing Then
        For Each lvLKU In lkpRoleType.Items
          If String.Equals(lvLKU.Code.Trim, Globals.Lookups.GetByCode(lvDT.Rows(0).Item("RoleType").ToString, "RoleType").Code.Trim, StringComparison.CurrentCultureIgnoreCase) Then
            lkpRoleType.SelectedItem = lvLKU
          End If
        Next
      End If


      Me.Text = "Edit Role """ & txtRoleName.Text & """"
    Else
      cboCopyRights.Visible = False
      btnCopyRights.Visible = False
      Me.Text = "Add New Role"
    End If

    ' For example, when editing role 5 the combo lists every role except 5.
    lvDV.RowFilter = "RoleID <> " & _baseRole
    cboCopyRights.DataSource = lvDV
    cboCopyRights.DisplayMember = "RoleName"
    cboCopyRights.ValueMember = "RoleID"
    ' This block overrides the earlier role type selection with the cached role's type, and it
    ' also sets the timeout; an uncached or new role gets no selection and a timeout of "0".
    If (_baseRole > 0) Then
      Dim lvRole = Globals.Roles.Where(Function(x) x.RoleID = _baseRole).FirstOrDefault
      If lvRole IsNot Nothing Then
        Dim lvLKP = Globals.Lookups.Where(Function(x) (x.LookupGroup = "RoleType" AndAlso x.Code = lvRole.RoleType)).FirstOrDefault
        If lvLKP IsNot Nothing Then
          lkpRoleType.SelectedValue = lvLKP.Code
        Else
          lkpRoleType.SelectedIndex = -1
        End If
        txtWebTimeout.Text = lvRole.WebTimeout.ToString
      Else
        lkpRoleType.SelectedIndex = -1
        txtWebTimeout.Text = "0"
      End If

    Else
      lkpRoleType.SelectedIndex = -1
      txtWebTimeout.Text = "0"
    End If

  End Sub

  Private Sub frmEditRole_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Only the unmodified cancel key closes the form, and no DialogResult is set here.
    If e.Modifiers = 0 AndAlso e.KeyData = CourtKeys.CancelOperation Then Me.Close()
  End Sub

  Private Sub frmEditRole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    PopulateRoleDropdown()

  End Sub

  Private Sub txtWebTimeout_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtWebTimeout.Validating
    ' Validate value of web timeout is an positive integer
    ' Validate entered value using .TryParse, if failed then show error message
    ' and reset cursor to text control

    Dim lvText As String = txtWebTimeout.Text
    Dim lvInt As Int32 = 0
    Dim lvFlagIsValid As Boolean = True

    ' For example, "abc" or an empty box fails to parse, "-5" parses but fails the next check, and
    ' "0" is accepted.
    If Int32.TryParse(lvText, lvInt) = False Then
      MessageBox.Show("Please enter a valid integer", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
      lvFlagIsValid = False
    End If

    If lvFlagIsValid AndAlso lvInt < 0 Then
      MessageBox.Show("Please enter a valid positive integer", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
      lvFlagIsValid = False
    End If

    ' Keep focus in the text control until input is valid
    ' And select all the text
    If lvFlagIsValid = False Then
      ' Cancelling keeps focus in the box until the value is valid.
      e.Cancel = True
      txtWebTimeout.SelectAll()
    End If
  End Sub
End Class
