' FENRIZA.SharedRemoting: the administration of
' roles and their rights (tblRole, tblRight, tblRoleRight.RightPermission), whose members are
' counted by tblParty.UserRoleID.
Imports System.Data.Common

Namespace FENRIZA.SharedRemoting

    ''' <summary>
    ''' Each method runs its SQL through the one FENRIZADataBase given to the constructor; the
    ''' changes that take several statements are wrapped in PushTrans and PopTrans, so a failure
    ''' rolls them back as a whole.
    ''' </summary>
    Public Class UserSecurity
        Private ReadOnly _DB As FENRIZADataBase

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            _DB = pDataBase
        End Sub

        Private Function Command(ByVal pSQL As String, ParamArray pValues() As Object) As DbCommand
            Dim lCmd As DbCommand = _DB.GetCommand(pSQL)
            For i As Integer = 0 To pValues.Length - 1
                lCmd.Parameters.Add(_DB.Param("@p" & i, pValues(i)))
            Next
            Return lCmd
        End Function

        Public Function GetRoles() As DataSet
            Return _DB.GetDataSet("SELECT * FROM tblRole ORDER BY RoleName", False)
        End Function

        ''' <summary>Every role with MemberCount, the number of users in it.</summary>
        Public Function GetRoleStats() As DataSet
            ' The correlated subquery counts the tblParty rows of each role, so a role with no
            ' users still appears, with MemberCount 0.
            Return _DB.GetDataSet("SELECT r.*, (SELECT COUNT(*) FROM tblParty p WHERE p.UserRoleID = r.RoleID) AS MemberCount FROM tblRole r ORDER BY r.RoleName", False)
        End Function

        ''' <summary>As GetRoleStats, without the inactive roles.</summary>
        Public Function GetRoleStatsExcise() As DataSet
            ' ISNULL(r.Active, 1) treats a role with no Active value as active, the same rule that
            ' LoadRoleRights and cRoleStats apply.
            Return _DB.GetDataSet("SELECT r.*, (SELECT COUNT(*) FROM tblParty p WHERE p.UserRoleID = r.RoleID) AS MemberCount FROM tblRole r WHERE ISNULL(r.Active, 1) = 1 ORDER BY r.RoleName", False)
        End Function

        ''' <summary>Every right with the permission the role has for it (NoAccess where it has none).</summary>
        Public Function LoadRoleRights(ByVal pRoleID As Integer, ByVal pPartyID As Integer, ByVal pCourtTypeID As Integer) As FENRIZALib.FENRIZARights
            Dim lRights As New FENRIZALib.FENRIZARights With {.RoleID = pRoleID}
            Dim lRole As DataTable = _DB.GetDataSet(Command("SELECT * FROM tblRole WHERE RoleID = @p0", pRoleID), False).Tables(0)
            ' When no role has this ID, the name, description and active flag are left as
            ' FENRIZARights sets them, and the rights below are still loaded.
            If lRole.Rows.Count > 0 Then
                lRights.RoleName = FENRIZALib.Conversion.CStrFromObj(lRole.Rows(0)("RoleName"))
                lRights.RoleDescription = FENRIZALib.Conversion.CStrFromObj(lRole.Rows(0)("RoleDescription"))
                lRights.RoleActive = lRole.Rows(0).IsNull("Active") OrElse FENRIZALib.Conversion.CBoolFromObj(lRole.Rows(0)("Active"))
            End If
            ' The RoleID test sits in the ON clause, not in WHERE, so every right is returned even
            ' when the role has no tblRoleRight row for it; such rows carry a DBNull
            ' RightPermission. Rows come ordered by category, then by name.
            Dim lTable As DataTable = _DB.GetDataSet(Command("SELECT r.*, rr.RightPermission FROM tblRight r LEFT OUTER JOIN tblRoleRight rr ON rr.RightID = r.RightID AND rr.RoleID = @p0 ORDER BY r.RightCategory, r.RightName", pRoleID), False).Tables(0)
            For Each lRow As DataRow In lTable.Rows
                lRights.Add(New FENRIZALib.FENRIZARight With {
                    .RightID = FENRIZALib.Conversion.CIntFromObj(lRow("RightID")), .RoleID = pRoleID,
                    .RightName = FENRIZALib.Conversion.CStrFromObj(lRow("RightName")),
                    .RightDescription = FENRIZALib.Conversion.CStrFromObj(lRow("RightDescription")),
                    .RightCategory = FENRIZALib.Conversion.CStrFromObj(lRow("RightCategory")),
                    .RightType = FENRIZALib.Conversion.CStrFromObj(lRow("RightType")),
                    .RightPermission = CType(FENRIZALib.Conversion.CIntFromObj(lRow("RightPermission")), FENRIZALib.FENRIZARight.PermissionEnum)})
            Next
            Return lRights
        End Function

        ''' <summary>Gives the role that permission for the right; NoAccess removes the right from the role.</summary>
        Public Sub SetRolePermission(ByVal pRightID As Integer, ByVal pRoleID As Integer, ByVal pPermission As FENRIZALib.FENRIZARight.PermissionEnum)
            ' Deleting first leaves at most one tblRoleRight row per role and right; a NoAccess
            ' permission is stored as the absence of a row.
            _DB.ExecuteNonQuery(Command("DELETE FROM tblRoleRight WHERE RightID = @p0 AND RoleID = @p1", pRightID, pRoleID))
            If pPermission <> FENRIZALib.FENRIZARight.PermissionEnum.NoAccess Then
                _DB.ExecuteNonQuery(Command("INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) VALUES (@p0, @p1, @p2)", pRoleID, pRightID, CInt(pPermission)))
            End If
        End Sub

        ''' <summary>Replaces the target role's rights with a copy of the source role's.</summary>
        Public Sub CopyRoleRightsToRole(ByVal pFromRoleID As Integer, ByVal pToRoleID As Integer)
            _DB.PushTrans("CopyRoleRightsToRole")
            Try
                ' The target's rows are removed before the copy, so rights that the source lacks
                ' do not survive; when both IDs are equal, the delete empties the role before the
                ' INSERT reads it, and the role ends with no rights.
                _DB.ExecuteNonQuery(Command("DELETE FROM tblRoleRight WHERE RoleID = @p0", pToRoleID))
                _DB.ExecuteNonQuery(Command("INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT @p0, RightID, RightPermission FROM tblRoleRight WHERE RoleID = @p1", pToRoleID, pFromRoleID))
                _DB.PopTrans()
            Catch
                ' On any failure both statements are rolled back, so the target keeps its old
                ' rights, and the exception is rethrown to the caller.
                _DB.RollbackTransNow()
                Throw
            End Try
        End Sub

        ''' <summary>Stores a role; role ID 0 adds a new one. Returns the role's ID.</summary>
        Public Function ModifyRole(ByVal pRoleID As Integer, ByVal pRoleName As String, ByVal pRoleDescription As String, ByVal pActive As Boolean, ByVal pRoleType As String, ByVal pWebTimeout As Integer) As Integer
            If pRoleID = 0 Then
                ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so the scalar is the
                ' identity value this insert generated, cast to int.
                Return FENRIZALib.Conversion.CIntFromObj(_DB.ExecuteScalar(Command("INSERT INTO tblRole (RoleName, RoleDescription, Active, RoleType, WebTimeout) VALUES (@p0, @p1, @p2, @p3, @p4); SELECT CAST(SCOPE_IDENTITY() AS int)", pRoleName, pRoleDescription, pActive, pRoleType, pWebTimeout)))
            End If
            ' An ID that matches no row updates nothing, and the same ID is still returned.
            _DB.ExecuteNonQuery(Command("UPDATE tblRole SET RoleName = @p0, RoleDescription = @p1, Active = @p2, RoleType = @p3, WebTimeout = @p4 WHERE RoleID = @p5", pRoleName, pRoleDescription, pActive, pRoleType, pWebTimeout, pRoleID))
            Return pRoleID
        End Function

        ''' <summary>Deletes a role and its rights; its members move to pNewRoleID.</summary>
        Public Sub DeleteRole(ByVal pRoleID As Integer, ByVal pNewRoleID As Integer)
            _DB.PushTrans("DeleteRole")
            Try
                ' Members are moved to pNewRoleID before the role row is deleted, all in one
                ' transaction; if pNewRoleID equals pRoleID, they keep the ID of the deleted role.
                _DB.ExecuteNonQuery(Command("UPDATE tblParty SET UserRoleID = @p1 WHERE UserRoleID = @p0", pRoleID, pNewRoleID))
                _DB.ExecuteNonQuery(Command("DELETE FROM tblRoleRight WHERE RoleID = @p0", pRoleID))
                _DB.ExecuteNonQuery(Command("DELETE FROM tblRole WHERE RoleID = @p0", pRoleID))
                _DB.PopTrans()
            Catch
                _DB.RollbackTransNow()
                Throw
            End Try
        End Sub

        ''' <summary>"Members: " and the logins of the role's users, separated by commas.</summary>
        Public Function GetCSVListOfRoleMemberLogins(ByVal pRoleID As Integer) As String
            Dim lTable As DataTable = _DB.GetDataSet(Command("SELECT UserLogin FROM tblParty WHERE UserRoleID = @p0 ORDER BY UserLogin", pRoleID), False).Tables(0)
            ' A role with no members gives "Members: " with nothing after it; the logins admin and
            ' clerk give "Members: admin, clerk".
            Return "Members: " & String.Join(", ", lTable.Rows.Cast(Of DataRow).Select(Function(r) FENRIZALib.Conversion.CStrFromObj(r(0))))
        End Function
    End Class

    ''' <summary>A role as GetRoleStats lists it.</summary>
    Public Class cRoleStats
        Public Property RoleID As Integer
        Public Property RoleName As String = ""
        Public Property RoleDescription As String = ""
        Public Property Active As Boolean = True
        Public Property MemberCount As Integer

        Public Sub InitFromDataRow(ByVal pRow As DataRow)
            ' lGet returns Nothing for a column that the row's table lacks, so rows from GetRoles,
            ' which have no MemberCount, still load; the conversions then decide what an absent
            ' value becomes.
            Dim lGet As Func(Of String, Object) = Function(c) If(pRow.Table.Columns.Contains(c), pRow(c), Nothing)
            RoleID = FENRIZALib.Conversion.CIntFromObj(lGet("RoleID"))
            RoleName = FENRIZALib.Conversion.CStrFromObj(lGet("RoleName"))
            RoleDescription = FENRIZALib.Conversion.CStrFromObj(lGet("RoleDescription"))
            ' A missing or null Active counts as active, matching ISNULL(r.Active, 1) in
            ' GetRoleStatsExcise.
            Active = lGet("Active") Is Nothing OrElse TypeOf lGet("Active") Is DBNull OrElse FENRIZALib.Conversion.CBoolFromObj(lGet("Active"))
            MemberCount = FENRIZALib.Conversion.CIntFromObj(lGet("MemberCount"))
        End Sub

        Public Function GetLongDescription() As String
            ' For example, RoleName "Clerks", RoleID 4, inactive, description "Front desk" and 3
            ' members give three lines: "Clerks (4) *INACTIVE*", "Front desk" and "3 member(s)".
            Return RoleName & " (" & RoleID & ")" & If(Active, "", " *INACTIVE*") & vbCrLf & RoleDescription & vbCrLf & MemberCount & " member(s)"
        End Function
    End Class

End Namespace
