' The court's data layer: the database connection, the globals loaded from it, the signed-in
' user, the login history and the lookup of business classes by name or table.
Imports System.Data.Common
Imports System.Reflection

Namespace FENRIZA.Court.Business

    Partial Public Class CourtDataLayer
        Implements IDisposable

        Private Shared _Current As CourtDataLayer
        Private _DataBase As FENRIZADataBase
        Private _Globals As cGlobal
        Private _Security As CourtSecurity

        Private Shared _GlobalsShared As cGlobal

        ''' <summary>The data layer made last: its globals and database serve code that has no reference to it. Globals as set (a report printed for another data layer sets them), else its own.</summary>
        Public Shared Property GlobalsShared As cGlobal
            Get
                If _GlobalsShared IsNot Nothing Then Return _GlobalsShared
                Return If(_Current Is Nothing, Nothing, _Current.Globals)
            End Get
            Set(ByVal value As cGlobal)
                _GlobalsShared = value
            End Set
        End Property

        Public Shared ReadOnly Property DataBaseShared As FENRIZADataBase
            Get
                Return If(_Current Is Nothing, FENRIZADataBase.Current, _Current.DataBase)
            End Get
        End Property

        ''' <summary>The program's data layer (set by the program when it is made).</summary>
        Public Shared Property DLShared As CourtDataLayer
            Get
                Return _Current
            End Get
            Set(ByVal value As CourtDataLayer)
                _Current = value
            End Set
        End Property

        ''' <summary>Where the data layer logs (the program's log).</summary>
        Public Shared delegateLogMessage As cGlobal.LogMessageDelegate

        ''' <summary>The database server's date and time.</summary>
        Public Shared ReadOnly Property CurrentDate As Date
            Get
                Return DataBaseShared.GetCurrentDateTime
            End Get
        End Property

        Public Property SettingsGroup As String = ""
        Public Property Tag As Object
        Public Property VerDateString As String = ""

        ''' <summary>
        ''' Connects to an MSSQL database (pDirectConnect alone; remoting is refused) and checks
        ''' that it is a court database.
        ''' </summary>
        Public Sub New(ByVal pDirectConnect As Boolean, ByVal pConnectionString As String, ByVal pUseRemoting As Boolean, ByVal pCommandTimeout As Integer)
            If pUseRemoting OrElse Not pDirectConnect Then Throw New NotSupportedException("Only a direct connection to the database is supported.")
            SetDatabase(pConnectionString, pCommandTimeout)
            _Current = Me
        End Sub

        ''' <summary>Replaces the database; the globals are loaded again from the new one.</summary>
        Public Sub SetDatabase(ByVal pConnectionString As String, ByVal pCommandTimeout As Integer)
            Dim lDB As New FENRIZADataBase(pConnectionString, FENRIZADataBase.PTGDBPlatform.MSSQL, Nothing, False, pCommandTimeout)
            Try
                lDB.ExecuteScalar("SELECT COUNT(*) FROM tblSetting")
            Catch ex As FENRIZADataBase.DbConnectionFailureException
                Throw
            Catch ex As Exception
                Throw New FENRIZADataBase.NotCourtDatabaseException("The database " & lDB.DatabaseName & " is not a court database: " & ex.Message)
            End Try
            If _DataBase IsNot Nothing Then lDB.CurrentUser = _DataBase.CurrentUser
            _DataBase = lDB
            FENRIZADataBase.Current = lDB
            _Globals = Nothing
        End Sub

        Public ReadOnly Property DataBase As FENRIZADataBase
            Get
                Return _DataBase
            End Get
        End Property

        Public ReadOnly Property Globals As cGlobal
            Get
                If _Globals Is Nothing Then _Globals = New cGlobal(Me)
                Return _Globals
            End Get
        End Property

        Public Property CurrentUser As FENRIZALib.FENRIZAUser
            Get
                Return _DataBase.CurrentUser
            End Get
            Set(ByVal value As FENRIZALib.FENRIZAUser)
                _DataBase.CurrentUser = value
            End Set
        End Property

        Public ReadOnly Property CurrentUserID As Integer
            Get
                Return If(CurrentUser Is Nothing, 0, CurrentUser.PartyID)
            End Get
        End Property

        Public ReadOnly Property Security As CourtSecurity
            Get
                If _Security Is Nothing Then _Security = New CourtSecurity(Me)
                Return _Security
            End Get
        End Property

        ''' <summary>The connection string without its password, for display and logs.</summary>
        Public Function GetConnectionStringSafe() As String
            Dim lBuilder As New DbConnectionStringBuilder With {.ConnectionString = _DataBase.GetConnectionStringFull}
            For Each lKey As String In New String() {"Password", "Pwd"}
                If lBuilder.ContainsKey(lKey) Then lBuilder.Remove(lKey)
            Next
            Return lBuilder.ConnectionString
        End Function

#Region "Login"
        ''' <summary>
        ''' The user of that login when the password fits (or is not checked: pWindowsLogin, where
        ''' the login screen gives the Windows user's login or the user's own on a ReLog, or
        ''' pBypassPassword); Nothing otherwise. A password
        ''' stored with UserGUID 0 is compared as typed, else as its salted hash. An inactive
        ''' user comes back with Active False. pSetCurrentUser makes the user the database's.
        ''' </summary>
        Public Function LoginUser(ByVal pUserLogin As String, ByVal pPassword As String, ByVal pSetCurrentUser As Boolean, ByVal pWindowsLogin As Boolean, ByVal pBypassPassword As Boolean) As FENRIZALib.FENRIZAUser
            Dim lLogin As String = If(pUserLogin, "").Trim
            Dim lTable As DataTable = Table(_DataBase, "SELECT * FROM tblParty WHERE UserLogin = @UserLogin", "@UserLogin", lLogin)
            If lTable.Rows.Count = 0 Then Return Nothing
            Dim lRow As DataRow = lTable.Rows(0)
            If Not (pWindowsLogin OrElse pBypassPassword) AndAlso Not cPartyUser.PasswordMatches(If(pPassword, ""), CStrFromObj(lRow("UserPassword")), CIntFromObj(lRow("UserGUID"))) Then Return Nothing
            Dim lUser As New FENRIZALib.FENRIZAUser With {
                .PartyID = CIntFromObj(lRow("PartyID")), .UserLogin = CStrFromObj(lRow("UserLogin")),
                .UserName = cParty.GetPartyDisplayName(CIntFromObj(lRow("PartyID")), _DataBase),
                .UserType = CStrFromObj(lRow("PrimaryPartyType")), .RoleID = CIntFromObj(lRow("UserRoleID")),
                .Active = CBoolFromObj(lRow("UserActive"))}
            lUser.Rights = New UserSecurity(_DataBase).LoadRoleRights(lUser.RoleID, lUser.PartyID, 0)
            If pSetCurrentUser Then CurrentUser = lUser
            Return lUser
        End Function

        ''' <summary>Records a login attempt; pUser is Nothing when it failed. Returns the new row's ID.</summary>
        Public Function AddLoginHistoryEntry(ByVal pPartyID As Integer, ByVal pUser As FENRIZALib.FENRIZAUser, ByVal pMachineName As String, ByVal pApplicationName As String) As Integer
            Dim lCmd As DbCommand = _DataBase.GetCommand("INSERT INTO tblLoginHistory (PartyID, LoginUserID, LoginDate, MachineName, ApplicationName, Successful) VALUES (@PartyID, @LoginUserID, GETDATE(), @MachineName, @ApplicationName, @Successful); SELECT CAST(SCOPE_IDENTITY() AS int)")
            lCmd.Parameters.Add(_DataBase.Param("@PartyID", pPartyID))
            lCmd.Parameters.Add(_DataBase.Param("@LoginUserID", If(pUser Is Nothing, CObj(DBNull.Value), pUser.PartyID)))
            lCmd.Parameters.Add(_DataBase.Param("@MachineName", pMachineName))
            lCmd.Parameters.Add(_DataBase.Param("@ApplicationName", pApplicationName))
            lCmd.Parameters.Add(_DataBase.Param("@Successful", pUser IsNot Nothing))
            Dim lID As Integer = CIntFromObj(_DataBase.ExecuteScalar(lCmd))
            If pUser IsNot Nothing Then pUser.LoginHistoryID = lID
            Return lID
        End Function

        ''' <summary>Counts a successful login of the party and stamps its date.</summary>
        Public Sub UpdateLoginCounter(ByVal pPartyID As Integer, ByVal pMachineName As String)
            Dim lCmd As DbCommand = _DataBase.GetCommand("UPDATE tblParty SET LoginCount = ISNULL(LoginCount, 0) + 1, LastLoginDate = GETDATE() WHERE PartyID = @PartyID")
            lCmd.Parameters.Add(_DataBase.Param("@PartyID", pPartyID))
            _DataBase.ExecuteNonQuery(lCmd)
        End Sub

        ''' <summary>Forgets the cases the user had open (left over from a session that ended abruptly).</summary>
        Public Sub ClearUserActiveCaseEntries(ByVal pPartyID As Integer)
            Dim lCmd As DbCommand = _DataBase.GetCommand("DELETE FROM tblUserActiveCase WHERE PartyID = @PartyID")
            lCmd.Parameters.Add(_DataBase.Param("@PartyID", pPartyID))
            _DataBase.ExecuteNonQuery(lCmd)
        End Sub
#End Region

        ''' <summary>Writes the changed rows of a data set's first table back to the table.</summary>
        Public Function UpdateGenericDataSet(ByVal pDataSet As DataSet, ByVal pTableName As String) As Integer
            Dim lTable As DataTable = pDataSet.Tables(0)
            Dim lIDField As String = pTableName & "ID"
            Dim lCount As Integer = 0
            For Each lRow As DataRow In lTable.Rows
                If lRow.RowState <> DataRowState.Modified Then Continue For
                Dim lCmd As DbCommand = _DataBase.GetCommand()
                Dim lSets As New List(Of String)
                For Each lCol As DataColumn In lTable.Columns
                    If String.Equals(lCol.ColumnName, lIDField, StringComparison.OrdinalIgnoreCase) Then Continue For
                    lCmd.Parameters.Add(_DataBase.Param("@p" & lSets.Count, lRow(lCol)))
                    lSets.Add("[" & lCol.ColumnName & "] = @p" & lSets.Count)
                Next
                lCmd.CommandText = "UPDATE " & pTableName & " SET " & String.Join(", ", lSets) & " WHERE " & lIDField & " = @ID"
                lCmd.Parameters.Add(_DataBase.Param("@ID", lRow(lIDField)))
                lCount += _DataBase.ExecuteNonQuery(lCmd)
            Next
            lTable.AcceptChanges()
            Return lCount
        End Function

        ''' <summary>Logs an exception to tblErrorLog; the report ID and stack trace go with its text.</summary>
        Public Sub LogExceptionToDatabase(ByVal pException As Exception, ByVal pMessage As String, ByVal pErrorType As Diagnostics.TraceEventType, ByVal pSource As String, ByVal pReportID As String, ByVal pStackTrace As String, ByVal pStackTraceCode As String, ByVal pShownToUser As Boolean)
            Dim lText As New Text.StringBuilder(pMessage)
            If pException IsNot Nothing Then lText.AppendLine().Append(pException.ToString)
            If pReportID <> "" Then lText.AppendLine().Append("Report: ").Append(pReportID)
            If pStackTrace <> "" Then lText.AppendLine().Append(pStackTrace).Append(" ").Append(pStackTraceCode)
            If pShownToUser Then lText.AppendLine().Append("(shown to the user)")
            Dim lCmd As DbCommand = _DataBase.GetCommand("INSERT INTO tblErrorLog (ErrorType, ErrorText, ErrorSource, MachineName, PartyID, CreateDate) VALUES (@ErrorType, @ErrorText, @ErrorSource, @MachineName, @PartyID, GETDATE())")
            lCmd.Parameters.Add(_DataBase.Param("@ErrorType", pErrorType.ToString))
            lCmd.Parameters.Add(_DataBase.Param("@ErrorText", lText.ToString))
            lCmd.Parameters.Add(_DataBase.Param("@ErrorSource", If(pSource, "")))
            lCmd.Parameters.Add(_DataBase.Param("@MachineName", Environment.MachineName))
            lCmd.Parameters.Add(_DataBase.Param("@PartyID", CurrentUserID))
            _DataBase.ExecuteNonQuery(lCmd)
        End Sub

#Region "Business classes by name and table"
        Private Shared ReadOnly Property BusinessTypes As IEnumerable(Of Type)
            Get
                Return GetType(CourtDataLayer).Assembly.GetTypes.Where(Function(t) t.IsPublic AndAlso Not t.IsAbstract)
            End Get
        End Property

        ''' <summary>A new object of the business class (item or collection) of that name; Nothing if there is none.</summary>
        Public Function CreateClassByName(ByVal pClassName As String) As Object
            Dim lType As Type = BusinessTypes.FirstOrDefault(Function(t) String.Equals(t.Name, pClassName, StringComparison.OrdinalIgnoreCase))
            Return CreateInstance(lType)
        End Function

        ''' <summary>A new object of the item class stored in the table, or of its collection class.</summary>
        Public Function CreateClassByTableName(ByVal pTableName As String, ByVal pCollection As Boolean) As Object
            Return CreateInstance(If(pCollection, GetCollectionClassTypeByTableName(pTableName), GetClassTypeByTableName(pTableName)))
        End Function

        ''' <summary>The business class stored in the table (the most derived one); Nothing if none.</summary>
        Public Function GetClassTypeByTableName(ByVal pTableName As String) As Type
            Dim lTypes = BusinessTypes.Where(Function(t) GetType(FENRIZABaseClassItem).IsAssignableFrom(t) AndAlso TableOf(t) = pTableName.ToLower)
            Return lTypes.FirstOrDefault(Function(t) Not lTypes.Any(Function(o) o.BaseType Is t))
        End Function

        Public Function GetCollectionClassTypeByTableName(ByVal pTableName As String) As Type
            Dim lItem As Type = GetClassTypeByTableName(pTableName)
            If lItem Is Nothing Then Return Nothing
            Dim lTypes = BusinessTypes.Where(Function(t) GetType(IPTGBaseClassCollection).IsAssignableFrom(t) AndAlso ItemTypeOf(t) Is lItem)
            Return lTypes.FirstOrDefault(Function(t) Not lTypes.Any(Function(o) o.BaseType Is t))
        End Function

        Private Shared Function TableOf(ByVal pType As Type) As String
            Dim lInfo = FENRIZABaseClassItem.GetTableInfo(pType)
            Return If(lInfo Is Nothing, "", lInfo.TableName.ToLower)
        End Function

        Friend Shared Function ItemTypeOf(ByVal pType As Type) As Type
            Dim lBase As Type = pType
            Do While lBase IsNot Nothing AndAlso Not (lBase.IsGenericType AndAlso lBase.GetGenericTypeDefinition Is GetType(FENRIZABaseClassCollection(Of )))
                lBase = lBase.BaseType
            Loop
            Return If(lBase Is Nothing, Nothing, lBase.GetGenericArguments(0))
        End Function

        Private Function CreateInstance(ByVal pType As Type) As Object
            If pType Is Nothing Then Return Nothing
            Dim lCtor As ConstructorInfo = pType.GetConstructor(New Type() {GetType(FENRIZADataBase), GetType(cGlobal)})
            If lCtor IsNot Nothing Then Return lCtor.Invoke(New Object() {_DataBase, Globals})
            Return Activator.CreateInstance(pType)
        End Function
#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            If _Current Is Me Then _Current = Nothing
            If _DataBase IsNot Nothing Then _DataBase.Dispose()
        End Sub

    End Class

    ''' <summary>Where each signed-in user is in the program (tblPartyTracker), and their user record.</summary>
    Public Class CourtSecurity
        Private ReadOnly _DataLayer As CourtDataLayer

        Public Sub New(ByVal pDataLayer As CourtDataLayer)
            _DataLayer = pDataLayer
        End Sub

        ''' <summary>Records the screen and record the user works on; returns the tracker row's ID.</summary>
        Public Function UpdatePartyTracker(ByVal pPartyTrackerID As Integer, ByVal pLocation As String, ByVal pSourceTableName As String, ByVal pSourceTableID As String) As Integer
            Dim lDB As FENRIZADataBase = _DataLayer.DataBase
            Dim lCmd As DbCommand
            If pPartyTrackerID > 0 Then
                lCmd = lDB.GetCommand("UPDATE tblPartyTracker SET Location = @Location, SourceTableName = @SourceTableName, SourceTableID = @SourceTableID, LastUpdate = GETDATE() WHERE PartyTrackerID = @ID; SELECT @ID")
                lCmd.Parameters.Add(lDB.Param("@ID", pPartyTrackerID))
            Else
                lCmd = lDB.GetCommand("INSERT INTO tblPartyTracker (PartyID, MachineName, Location, SourceTableName, SourceTableID, LastUpdate) VALUES (@PartyID, @MachineName, @Location, @SourceTableName, @SourceTableID, GETDATE()); SELECT CAST(SCOPE_IDENTITY() AS int)")
                lCmd.Parameters.Add(lDB.Param("@PartyID", _DataLayer.CurrentUserID))
                lCmd.Parameters.Add(lDB.Param("@MachineName", Environment.MachineName))
            End If
            lCmd.Parameters.Add(lDB.Param("@Location", If(pLocation, "")))
            lCmd.Parameters.Add(lDB.Param("@SourceTableName", If(pSourceTableName, "")))
            lCmd.Parameters.Add(lDB.Param("@SourceTableID", CIntFromObj(pSourceTableID)))
            Dim lID As Integer = CIntFromObj(lDB.ExecuteScalar(lCmd))
            If _DataLayer.CurrentUser IsNot Nothing AndAlso _DataLayer.CurrentUser.PartyID = _DataLayer.CurrentUserID Then _DataLayer.CurrentUser.PartyTrackerID = lID
            Return lID
        End Function

        ''' <summary>The user's row of tblParty, with the role's description (pWithRole); Nothing if there is none.</summary>
        Public Function GetUserInfo(ByVal pPartyID As Integer, ByVal pWithRole As Boolean) As DataRow
            Dim lDB As FENRIZADataBase = _DataLayer.DataBase
            Dim lCmd As DbCommand = lDB.GetCommand(If(pWithRole, "SELECT p.*, r.RoleDescription, r.Active AS RoleActive FROM tblParty p LEFT OUTER JOIN tblRole r ON r.RoleID = p.UserRoleID WHERE p.PartyID = @PartyID", "SELECT * FROM tblParty WHERE PartyID = @PartyID"))
            lCmd.Parameters.Add(lDB.Param("@PartyID", pPartyID))
            Dim lTable As DataTable = lDB.GetDataSet(lCmd, False).Tables(0)
            Return If(lTable.Rows.Count = 0, Nothing, lTable.Rows(0))
        End Function
    End Class

End Namespace
