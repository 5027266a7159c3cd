' FENRIZALib: the signed-in user, and a role's
' rights with the permission each grants. A right the role does not list grants nothing.
Namespace FENRIZALib

    Public Class FENRIZARight
        ''' <summary>How much a right allows, from nothing up to deleting; each level holds those below it.</summary>
        Public Enum PermissionEnum
            NoAccess = 0
            [ReadOnly] = 1
            Read = [ReadOnly]
            ReadWithAudit = 2
            Update = 3
            Edit = Update
            Add = 4
            Create = Add
            Delete = 5
        End Enum

        ''' <summary>Which cases a role may see.</summary>
        Public Enum PermissionEnum_CaseAccess
            NotSet = -2
            None = -1
            PublicDefendant = 0
            [Private] = 1
            PrivateMCRemoved = 2
            Sealed = 3
        End Enum

        Public Property RightID As Integer
        Public Property RoleID As Integer
        Public Property RightName As String = ""
        Public Property RightDescription As String = ""
        Public Property RightCategory As String = ""
        ''' <summary>"method" for a right that is only allowed or not; else a data right with levels.</summary>
        Public Property RightType As String = ""
        Public Property RightPermission As PermissionEnum = PermissionEnum.NoAccess

        Public ReadOnly Property CanExecute As Boolean
            Get
                Return RightPermission <> PermissionEnum.NoAccess
            End Get
        End Property

        Public ReadOnly Property CanAccess As Boolean
            Get
                Return RightPermission >= PermissionEnum.ReadOnly
            End Get
        End Property

        Public ReadOnly Property CanUpdate As Boolean
            Get
                Return RightPermission >= PermissionEnum.Update
            End Get
        End Property

        Public ReadOnly Property CanAdd As Boolean
            Get
                Return RightPermission >= PermissionEnum.Add
            End Get
        End Property

        Public ReadOnly Property CanDelete As Boolean
            Get
                Return RightPermission >= PermissionEnum.Delete
            End Get
        End Property

        Public ReadOnly Property PermissionDescription As String
            Get
                Return RightPermission.ToString
            End Get
        End Property
    End Class

    ''' <summary>The rights of one role, by right name (any case).</summary>
    Public Class FENRIZARights
        Private ReadOnly _List As New List(Of FENRIZARight)
        Private ReadOnly _ByName As New Dictionary(Of String, FENRIZARight)(StringComparer.OrdinalIgnoreCase)

        Public Property RoleID As Integer
        Public Property RoleName As String = ""
        Public Property RoleDescription As String = ""
        Public Property RoleActive As Boolean = True

        Public Sub Add(ByVal pRight As FENRIZARight)
            _List.Add(pRight)
            _ByName(pRight.RightName) = pRight
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As FENRIZARight
            Get
                Return _List(pIndex)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal pRightName As String) As FENRIZARight
            Get
                Dim lRight As FENRIZARight = Nothing
                _ByName.TryGetValue(If(pRightName, ""), lRight)
                Return lRight
            End Get
        End Property

        Public Function Exists(ByVal pRightName As String) As Boolean
            Return _ByName.ContainsKey(If(pRightName, ""))
        End Function

        Public Function ContainsKey(ByVal pRightName As String) As Boolean
            Return Exists(pRightName)
        End Function

        Private Function Permission(ByVal pRightName As String) As FENRIZARight.PermissionEnum
            Dim lRight As FENRIZARight = Item(pRightName)
            Return If(lRight Is Nothing, FENRIZARight.PermissionEnum.NoAccess, lRight.RightPermission)
        End Function

        ''' <summary>Whether the right grants at least read access; an item that names no right needs none.</summary>
        Public Function CanAccess(ByVal pRightName As String) As Boolean
            If String.IsNullOrWhiteSpace(pRightName) Then Return True
            Return Permission(pRightName) >= FENRIZARight.PermissionEnum.ReadOnly
        End Function

        Public Function HasRight(ByVal pRightName As String) As Boolean
            Return CanAccess(pRightName)
        End Function

        ''' <summary>Access without falling back to an override: the role itself must grant it.</summary>
        Public Function OnlyCanAccess(ByVal pRightName As String) As Boolean
            Return CanAccess(pRightName)
        End Function

        Public Function IsRightReadOnly(ByVal pRightName As String) As Boolean
            Dim lPermission = Permission(pRightName)
            Return lPermission = FENRIZARight.PermissionEnum.ReadOnly OrElse lPermission = FENRIZARight.PermissionEnum.ReadWithAudit
        End Function

        Public Function CanUpdate(ByVal pRightName As String) As Boolean
            Return Permission(pRightName) >= FENRIZARight.PermissionEnum.Update
        End Function

        Public Function CanAdd(ByVal pRightName As String) As Boolean
            Return Permission(pRightName) >= FENRIZARight.PermissionEnum.Add
        End Function

        Public Function CanDelete(ByVal pRightName As String) As Boolean
            Return Permission(pRightName) >= FENRIZARight.PermissionEnum.Delete
        End Function
    End Class

    ''' <summary>The signed-in user, as the data layer's login makes it.</summary>
    Public Class FENRIZAUser
        Public Property PartyID As Integer
        Public Property PartyTrackerID As Integer
        Public Property LoginHistoryID As Integer
        Public Property RoleID As Integer
        Public Property UserLogin As String = ""
        Public Property UserName As String = ""
        Public Property UserType As String = ""
        Public Property Active As Boolean
        Public Property Rights As New FENRIZARights
        ''' <summary>The court types the user may work in.</summary>
        Public Property CourtTypeIDs As New List(Of Integer)

        ''' <summary>The user's court types; pAllWhenNone gives Nothing (no limit) when the user has none.</summary>
        Public Function UserCourtTypes(ByVal pAllWhenNone As Boolean) As List(Of Integer)
            If pAllWhenNone AndAlso CourtTypeIDs.Count = 0 Then Return Nothing
            Return CourtTypeIDs
        End Function
    End Class

End Namespace
