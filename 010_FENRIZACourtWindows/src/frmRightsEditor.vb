''' <summary>
''' The roles and rights administration tab: the role list with each role's rights, through
''' ucRoleEditor. Users without update permission on RightsAdmin see it read-only.
''' </summary>
Public Class frmRightsEditor

    Private _security As FENRIZA.SharedRemoting.UserSecurity

    Public Sub New()
        InitializeComponent()
        _security = New FENRIZA.SharedRemoting.UserSecurity(CourtGlobal.Database)
        ucRoles.ReadOnly = Not CourtGlobal.CurrentUser.Rights("RightsAdmin").CanUpdate
        ucRoles.Display(_security)
    End Sub

    ''' <summary>Lists the roles again (after a role was added or changed elsewhere).</summary>
    Public Sub RefreshDisplay()
        ucRoles.PopulateRolesListView()
    End Sub

End Class
