' A user control that lets the user edit a database settings object assigned through DBSettings.
' Assigning it calls Refresh, which copies each setting into the controls while _bNoUpdate is set.
' Later edits go through UpdateSettings, which writes every field back, raises SettingsChanged and
' enables or disables controls to suit the selected database type. The server and database
' drop-downs fill their lists only when opened: SQL Server gets a server list or a query of its
' databases, and Access gets a file picker.
Imports FENRIZA.FENRIZALib.DatabaseSettings

Public Class ctlDBSettings

    Public Event SettingsChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Set while code fills the controls itself, so that the change handlers neither write
    ''' half-loaded values back nor raise SettingsChanged.
    ''' </summary>
    Private _bNoUpdate As Boolean = False
    Private _DBSettings As FENRIZALib.DatabaseSettings
    ''' <summary>
    ''' Caches the SQL Server list after its first fetch. It is reset when the type changes away
    ''' from SQL Server, so switching back fetches the list again.
    ''' </summary>
    Private _bServersPopulated As Boolean = False

    Public Property DBSettings() As FENRIZALib.DatabaseSettings
        Set(ByVal value As FENRIZALib.DatabaseSettings)
            _DBSettings = value
            Refresh()
        End Set
        Get
            Return _DBSettings
        End Get
    End Property

    ''' <summary>
    ''' Locking works by disabling the type combo, and the getter reads that Enabled state back
    ''' instead of keeping a field.
    ''' </summary>
    Public Property LockDBType() As Boolean
        Set(ByVal value As Boolean)
            cboDbType.Enabled = Not value
        End Set
        Get
            Return Not cboDbType.Enabled
        End Get
    End Property

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        If Not _DBSettings Is Nothing Then
            ' The type list is filled the first time settings are present, before any selection is
            ' made from it.
            If cboDbType.Items.Count = 0 Then Call LoadDbTypeCBO()

            _bNoUpdate = True
            ' The combo is matched by enum name. FindString matches a prefix and returns -1 when
            ' nothing matches, which leaves no item selected.
            cboDbType.SelectedIndex = cboDbType.FindString([Enum].GetName(GetType(DBTypeEnum), _DBSettings.DatabaseType))
            cboDatabase.Text = _DBSettings.sDatabase
            cboServer.Text = _DBSettings.sServer
            txtUsername.Text = _DBSettings.sUser
            txtPassword.Text = _DBSettings.sPassword
            cbUseNtAuth.Checked = _DBSettings.bNTAuth
            txtHost.Text = _DBSettings.Host
            txtService.Text = _DBSettings.Service
            txtProtocol.Text = _DBSettings.Protocol
            chPooling.Checked = _DBSettings.UsePooling
            _bNoUpdate = False
            Me.Enabled = True
        Else
            ' With no settings, the control shows placeholders and disables itself. UpdateSettings
            ' still fires on these changes but skips the write-back because _DBSettings is
            ' Nothing.
            cboDatabase.Text = "N/A"
            cboServer.Text = "N/A"
            txtUsername.Text = ""
            txtPassword.Text = ""
            cbUseNtAuth.Checked = False
            txtHost.Text = ""
            txtService.Text = ""
            txtProtocol.Text = ""
            chPooling.Checked = False
            Me.Enabled = False
        End If
    End Sub

    Private Sub UpdateSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDbType.SelectedIndexChanged, txtUsername.TextChanged, txtPassword.TextChanged, cbUseNtAuth.CheckStateChanged, cboServer.TextChanged, cboDatabase.TextChanged, txtHost.TextChanged, txtProtocol.TextChanged, txtService.TextChanged, cboDbType.TextChanged, chPooling.CheckedChanged
        If _bNoUpdate = False AndAlso Not cboDbType Is Nothing AndAlso Not _DBSettings Is Nothing Then
            ' The combo items are enum names, so Parse turns the selected text straight back into
            ' the type.
            _DBSettings.DatabaseType = CType([Enum].Parse(GetType(FENRIZALib.DatabaseSettings.DBTypeEnum), cboDbType.SelectedItem.ToString), FENRIZALib.DatabaseSettings.DBTypeEnum)
            _DBSettings.sUser = txtUsername.Text
            _DBSettings.sPassword = txtPassword.Text
            _DBSettings.sServer = cboServer.Text
            _DBSettings.bNTAuth = cbUseNtAuth.Checked
            _DBSettings.sDatabase = cboDatabase.Text
            _DBSettings.Service = txtService.Text
            _DBSettings.Host = txtHost.Text
            _DBSettings.Protocol = txtProtocol.Text
            _DBSettings.UsePooling = chPooling.Checked

            RaiseEvent SettingsChanged(sender, e)
        End If

        ' This part runs even while _bNoUpdate is set, so the enabled states also follow the
        ' values loaded by Refresh.
        If Not _DBSettings Is Nothing Then
            cboDatabase.Enabled = (_DBSettings.DatabaseType <> DBTypeEnum.Oracle)
            cbUseNtAuth.Enabled = _DBSettings.DatabaseType = FENRIZALib.DatabaseSettings.DBTypeEnum.SQLServer
            ' For Access the database box holds a file path, so it suggests file-system paths and
            ' the server box is not used.
            If _DBSettings.DatabaseType = DBTypeEnum.Access Then
                cboServer.Enabled = False
                cboDatabase.AutoCompleteMode = AutoCompleteMode.Suggest
                cboDatabase.AutoCompleteSource = AutoCompleteSource.FileSystem
            Else
                cboServer.Enabled = True
                cboDatabase.AutoCompleteMode = AutoCompleteMode.None
            End If

            Dim bTemp As Boolean = True
            ' Credentials are disabled only for SQL Server with NT authentication. For example,
            ' Oracle with bNTAuth True keeps username and password enabled.
            If _DBSettings.bNTAuth = True AndAlso _DBSettings.DatabaseType = DBTypeEnum.SQLServer Then
                bTemp = False
            End If
            txtUsername.Enabled = bTemp
            txtPassword.Enabled = bTemp

            ' change this to true to stop hiding them from the form.
            bTemp = False
            lblHost.Enabled = bTemp
            lblService.Enabled = bTemp
            lblProtocol.Enabled = bTemp
            txtHost.Enabled = bTemp
            txtService.Enabled = bTemp
            txtProtocol.Enabled = bTemp

            ' The server cache is cleared only when the type combo itself changed.
            If sender Is cboDbType Then
                If _DBSettings.DatabaseType <> DBTypeEnum.SQLServer Then
                    _bServersPopulated = False
                    cboServer.Items.Clear()
                End If
            End If


        End If
    End Sub

    Private Sub ctlDBSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LoadDbTypeCBO()
        Dim enumList As Array = System.Enum.GetValues(GetType(FENRIZALib.DatabaseSettings.DBTypeEnum))
        For Each d As FENRIZALib.DatabaseSettings.DBTypeEnum In enumList
            cboDbType.Items.Add([Enum].GetName(GetType(FENRIZALib.DatabaseSettings.DBTypeEnum), d))
        Next
        _bNoUpdate = True
        ' The first enum value is selected without writing it to the settings. Refresh overwrites
        ' this selection right after.
        cboDbType.SelectedIndex = 0
        _bNoUpdate = False
    End Sub

    Private Sub cboServer_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServer.DropDown
        ' Only SQL Server gets a server list. After one fetch, later drop-downs reuse it until the
        ' flag is reset.
        If _bServersPopulated = False AndAlso _DBSettings.DatabaseType = DBTypeEnum.SQLServer Then
            cboServer.Items.Clear()
            cboServer.Items.AddRange(SqlServerList.Servers())
            _bServersPopulated = True
        End If
    End Sub

    Private Sub cboDatabase_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabase.DropDown
        ' The list is cleared on every open, so it always reflects the current server or type. For
        ' Access it stays empty.
        cboDatabase.Items.Clear()
        Select Case _DBSettings.DatabaseType
            Case DBTypeEnum.SQLServer
                ' A database list can't be fetched without a server name, so a blank server leaves
                ' the list empty.
                If _DBSettings.sServer.Trim = "" Then Exit Sub

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Try
                    Using oCon As New SqlClient.SqlConnection(_DBSettings.GetConnectionString(True))
                    oCon.Open()
                    ' Reads every database name from the server's master catalog, sorted by name.
                    Dim oCmd As New SqlClient.SqlCommand("SELECT NAME from master.dbo.sysdatabases ORDER BY name", oCon)
                    Dim oDR As SqlClient.SqlDataReader
                    oDR = oCmd.ExecuteReader

                    Do While oDR.Read
                        cboDatabase.Items.Add(oDR("NAME"))
                    Loop
                    oDR.Close()
                    oCon.Close()
                    End Using
                Catch ex As Exception
                    ' do nothing - problems with permissions
                End Try
                ' The cursor is restored after the Try, so it resets even when the query fails.
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Case DBTypeEnum.Access
                ' For Access, opening the drop-down shows a file dialog instead of a list. Setting
                ' Text to the chosen path fires TextChanged, which stores the path in sDatabase.
                ' Cancelling leaves the text unchanged.
                Dim findMdb As OpenFileDialog = New OpenFileDialog
                findMdb.Filter = "MS Access MDB files (*.mdb)|*.mdb|All files (*.*)|*.*"
                findMdb.Title = "Select Source Database File"
                If findMdb.ShowDialog = Windows.Forms.DialogResult.OK Then
                    cboDatabase.Text = findMdb.FileName
                End If

        End Select
    End Sub
End Class
