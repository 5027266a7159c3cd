' FENRIZALib: the program's connection settings
' (FENRIZAAppSettings.config) and the database settings that ctlDBSettings edits. The file is
' kept under the user's application data; the copy beside the program is read when the user
' has none yet.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml.Serialization

Namespace FENRIZALib

    ''' <summary>
    ''' One named connection entry: its value lives in UrlOrConnectionString in memory and reaches
    ''' the file only through StoredValue.
    ''' </summary>
    Public Class FENRIZAAppSetting
        Public Enum FENRIZAAppSettingItemTypes
            Database = 0
            Remoting = 1
            ConnectionString = 2
            Connection = 3
            ConnectToRemotingService = 4
            WS = 5
            GCSServer = 6
            Custom = 7
            String_ = 8
        End Enum

        Public Property FriendlyName As String = ""
        Public Property SettingsGroup As String = ""
        Public Property ItemType As FENRIZAAppSettingItemTypes = FENRIZAAppSettingItemTypes.Database
        ''' <summary>When True the value is kept encrypted for the current user in the file.</summary>
        Public Property Encrypted As Boolean

        ''' <summary>The database connection string or the service URL.</summary>
        <XmlIgnore()>
        Public Property UrlOrConnectionString As String = ""

        ''' <summary>The value as the file holds it.</summary>
        <XmlElement("UrlOrConnectionString")>
        Public Property StoredValue As String
            Get
                ' The getter encrypts on every read, so it is meant for the serializer; code that
                ' needs the plain value reads UrlOrConnectionString instead.
                If Not Encrypted OrElse String.IsNullOrEmpty(UrlOrConnectionString) Then Return UrlOrConnectionString
                ' DataProtectionScope.CurrentUser ties the text to the Windows user, so only that
                ' user can decrypt it later.
                Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(UrlOrConnectionString), Nothing, DataProtectionScope.CurrentUser))
            End Get
            Set(ByVal value As String)
                ' The serializer stores the file's text here as it stands, which for an encrypted
                ' entry is still Base64 ciphertext until AfterRead runs.
                UrlOrConnectionString = value
            End Set
        End Property

        ''' <summary>Called after the file is read: decrypts an encrypted value.</summary>
        Friend Sub AfterRead()
            ' Must run exactly once after reading; a second call would try to Base64-decode the
            ' plain value.
            If Encrypted AndAlso Not String.IsNullOrEmpty(UrlOrConnectionString) Then
                ' A value encrypted by another user makes Unprotect throw, and Open's catch does
                ' not cover that exception, so it reaches Open's caller.
                UrlOrConnectionString = Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(UrlOrConnectionString), Nothing, DataProtectionScope.CurrentUser))
            End If
        End Sub

        Public Overrides Function ToString() As String
            ' List controls show the setting by its friendly name.
            Return FriendlyName
        End Function
    End Class

    ''' <summary>The settings file's content (the list class itself would be written as a bare list).</summary>
    <XmlRoot("FENRIZAAppSettings")>
    Public Class FENRIZAAppSettingsFile
        Public Property DefaultIndex As Integer
        ''' <summary>
        ''' Writes each setting as a repeated Setting element directly under the root, with no
        ''' wrapping list element.
        ''' </summary>
        <XmlElement("Setting")>
        Public Property Settings As New List(Of FENRIZAAppSetting)
    End Class

    Public Class FENRIZAAppSettings
        Implements IEnumerable(Of FENRIZAAppSetting)

        ''' <summary>The setting chosen at the last login.</summary>
        Public Property DefaultIndex As Integer
        Public Property Settings As New List(Of FENRIZAAppSetting)

        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As FENRIZAAppSetting
            Get
                Return Settings(pIndex)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Settings.Count
            End Get
        End Property

        Public Sub Add(ByVal pSetting As FENRIZAAppSetting)
            Settings.Add(pSetting)
        End Sub

        Public Sub Insert(ByVal pIndex As Integer, ByVal pSetting As FENRIZAAppSetting)
            Settings.Insert(pIndex, pSetting)
        End Sub

        Public Sub RemoveAt(ByVal pIndex As Integer)
            Settings.RemoveAt(pIndex)
        End Sub

        Public Sub Clear()
            Settings.Clear()
        End Sub

        ''' <summary>The value of the setting named pName of that type as a Boolean; False when there is none.</summary>
        Public Function AsBoolean(ByVal pName As String, ByVal pType As FENRIZAAppSetting.FENRIZAAppSettingItemTypes) As Boolean
            ' The first setting of that type whose name matches ignoring case; a stored "Y" or "1"
            ' reads as True.
            Dim lSetting = Settings.FirstOrDefault(Function(s) s.ItemType = pType AndAlso String.Equals(s.FriendlyName, pName, StringComparison.OrdinalIgnoreCase))
            Return lSetting IsNot Nothing AndAlso Conversion.CBoolFromObj(lSetting.UrlOrConnectionString)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of FENRIZAAppSetting) Implements IEnumerable(Of FENRIZAAppSetting).GetEnumerator
            Return Settings.GetEnumerator
        End Function

        Private Function GetNonGenericEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Settings.GetEnumerator
        End Function

        ''' <summary>Where the user's copy of a settings file is kept: the file's name under the user's application data.</summary>
        Public Shared Function UserPath(ByVal pPath As String) As String
            ' Backslashes are turned into "/" first, so a Windows-style path such as
            ' "Config\FENRIZAAppSettings.config" yields the bare file name on any platform.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FENRIZA", Path.GetFileName(pPath.Replace("\", "/")))
        End Function

        ''' <summary>Reads the user's copy, else the file at pPath; Nothing when neither can be read.</summary>
        Public Shared Function Open(ByVal pPath As String) As FENRIZAAppSettings
            ' The user's copy comes first, so once Save has written it the copy beside the program
            ' is no longer read.
            For Each lPath As String In {UserPath(pPath), pPath.Replace("\", Path.DirectorySeparatorChar)}
                If Not File.Exists(lPath) Then Continue For
                Try
                    Using lStream As New FileStream(lPath, FileMode.Open, FileAccess.Read)
                        ' XmlSerializer reports a malformed file as InvalidOperationException,
                        ' which the catch below turns into Nothing without trying the next path.
                        Dim lFile = CType(New XmlSerializer(GetType(FENRIZAAppSettingsFile)).Deserialize(lStream), FENRIZAAppSettingsFile)
                        For Each lSetting In lFile.Settings
                            lSetting.AfterRead()
                        Next
                        ' The wrapper takes the deserialized list itself, not a copy.
                        Return New FENRIZAAppSettings With {.DefaultIndex = lFile.DefaultIndex, .Settings = lFile.Settings}
                    End Using
                Catch ex As InvalidOperationException
                    Return Nothing
                End Try
            Next
            Return Nothing
        End Function

        ''' <summary>Writes the settings to the user's copy of the file.</summary>
        Public Shared Sub Save(ByVal pPath As String, ByVal pSettings As FENRIZAAppSettings)
            ' Writes only the user's copy; the file beside the program is never changed.
            Dim lPath As String = UserPath(pPath)
            ' Does nothing when the folder already exists.
            Directory.CreateDirectory(Path.GetDirectoryName(lPath))
            Using lStream As New FileStream(lPath, FileMode.Create, FileAccess.Write)
                ' FileMode.Create overwrites the whole file, and the serializer reads StoredValue,
                ' so encrypted entries are written encrypted.
                Call New XmlSerializer(GetType(FENRIZAAppSettingsFile)).Serialize(lStream, New FENRIZAAppSettingsFile With {.DefaultIndex = pSettings.DefaultIndex, .Settings = pSettings.Settings})
            End Using
        End Sub
    End Class

    ''' <summary>The parts of a database connection, read from and written to a connection string.</summary>
    Public Class DatabaseSettings
        Public Enum DBTypeEnum
            SQLServer = 0
            Informix = 1
            Oracle = 2
            Access = 3
        End Enum

        ''' <summary>The SQL Servers that announce themselves on the network.</summary>
        Public NotInheritable Class SqlServerList
            Public Shared Function Servers() As String()
                Try
                    ' Joins each server with its instance, so server DB1 with instance INST1 gives
                    ' "DB1\INST1", and a default instance gives "DB1".
                    Return (From r As DataRow In System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources.Rows
                            Select Conversion.CStrFromObj(r("ServerName")) & If(Conversion.CStrFromObj(r("InstanceName")) = "", "", "\" & Conversion.CStrFromObj(r("InstanceName")))).ToArray
                Catch ex As Exception
                    ' A failed network search gives an empty list rather than an error.
                    Return {}
                End Try
            End Function
        End Class

        Public Property DatabaseType As DBTypeEnum = DBTypeEnum.SQLServer
        Public Property sServer As String = ""
        Public Property sDatabase As String = ""
        Public Property sUser As String = ""
        Public Property sPassword As String = ""
        Public Property bNTAuth As Boolean
        Public Property UsePooling As Boolean = True
        Public Property Host As String = ""
        Public Property Service As String = ""
        Public Property Protocol As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal pConnectionString As String)
            ' A blank string leaves every default: SQL Server, pooling on and empty parts.
            If String.IsNullOrWhiteSpace(pConnectionString) Then Exit Sub
            ' The builder parses keys without regard to case and throws on a malformed string.
            Dim lBuilder As New DbConnectionStringBuilder With {.ConnectionString = pConnectionString}
            Dim lGet As Func(Of String, String) = Function(k) If(lBuilder.ContainsKey(k), Conversion.CStrFromObj(lBuilder(k)), "")
            ' A Provider key is checked second, so it wins over Host or Service; no key read here
            ' selects Oracle.
            If lBuilder.ContainsKey("Host") OrElse lBuilder.ContainsKey("Service") Then DatabaseType = DBTypeEnum.Informix
            If lBuilder.ContainsKey("Provider") Then DatabaseType = DBTypeEnum.Access
            sServer = lGet("Data Source")
            sDatabase = lGet("Initial Catalog")
            sUser = lGet("User ID")
            sPassword = lGet("Password")
            ' "SSPI" is not a Boolean text, and CBoolFromObj turns it into 0 and False, hence the
            ' extra check.
            bNTAuth = Conversion.CBoolFromObj(lGet("Integrated Security")) OrElse lGet("Integrated Security").ToUpperInvariant = "SSPI"
            ' A missing Pooling key keeps pooling on; only a false value such as "false" or "0"
            ' turns it off.
            UsePooling = lGet("Pooling") = "" OrElse Conversion.CBoolFromObj(lGet("Pooling"))
            Host = lGet("Host")
            Service = lGet("Service")
            Protocol = lGet("Protocol")
        End Sub

        ''' <summary>The connection string; pServerOnly leaves the database out, to reach the server itself.</summary>
        Public Function GetConnectionString(ByVal pServerOnly As Boolean) As String
            Select Case DatabaseType
                Case DBTypeEnum.SQLServer
                    Dim lBuilder As New SqlConnectionStringBuilder With {.DataSource = sServer, .Pooling = UsePooling}
                    ' Leaving the catalog out connects to the server's default database, so a
                    ' database can be listed or created before it exists.
                    If Not pServerOnly AndAlso sDatabase <> "" Then lBuilder.InitialCatalog = sDatabase
                    ' Integrated security drops the user and password from the string.
                    If bNTAuth Then
                        lBuilder.IntegratedSecurity = True
                    Else
                        lBuilder.UserID = sUser
                        lBuilder.Password = sPassword
                    End If
                    Return lBuilder.ConnectionString
                Case DBTypeEnum.Access
                    ' The database path becomes the data source; server and login are not used.
                    Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDatabase
                Case Else
                    Dim lBuilder As New DbConnectionStringBuilder
                    ' Only non-empty parts are written, and the catalog is blanked for a
                    ' server-only string, so unused keys never appear.
                    For Each lPair In {({"Data Source", sServer}), ({"Initial Catalog", If(pServerOnly, "", sDatabase)}), ({"Host", Host}), ({"Service", Service}), ({"Protocol", Protocol}), ({"User ID", sUser}), ({"Password", sPassword})}
                        If lPair(1) <> "" Then lBuilder(lPair(0)) = lPair(1)
                    Next
                    Return lBuilder.ConnectionString
            End Select
        End Function
    End Class

End Namespace
