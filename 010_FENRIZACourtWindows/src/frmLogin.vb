' Implements the login window: it loads a list of database connections from a settings file next
' to the executable, lets the user pick one and sign in with database credentials or their Windows
' identity, and then checks versions, account state, role and password expiry before it records
' the login and preloads shared globals. Load fills the form, and then Shown, the auto-login
' timer, the login button or Button1 calls DoLogin. DoLogin advances a progress bar stage by
' stage, and its failure paths hide the bar and call EnableLogin(True). Combo positions and
' settings indexes differ because blank connections are left out of the combo, so SettingsIndexOf
' translates between them. The shared LoggedOnOnce flag stops auto-login and command-line
' credentials from being used again after a successful login.
Imports System.Data.SqlClient
Imports CourtConstants.CitationConstants
Imports CourtConstants.CommonConstants
Imports CourtConstants.CaseConstants
Imports CourtConstants
Imports FENRIZA.CitationScanTransmitterInternal
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms

Public Class frmLogin
    ''' <summary>
    ''' Works together with Debugger.IsAttached to gate the debug branch of SetDefaultLoginPassword;
    ''' while this is False, that branch cannot run.
    ''' </summary>
    Private Const USE_DEBUG = False
    ''' <summary>
    ''' DoLogin resets this flag at its start, and CheckGlobals sets it once user preferences have
    ''' loaded; BackgroundLoadGlobals polls it.
    ''' </summary>
    Private _UPLoaded As Boolean = False
    Private m_LoginType As String = String.Empty
    ''' <summary>
    ''' Because it is Shared, the flag outlives this form instance. It is set only after a login has
    ''' passed every check, and once True it suppresses auto-login in Shown and command-line
    ''' credentials in SetDefaultLoginPassword.
    ''' </summary>
    Public Shared LoggedOnOnce As Boolean = False
    ''' <summary>
    ''' Holds the connection list read by InitializeFENRIZAAppSettings. It feeds both the combo and
    ''' the setting handed to ConfigureDataLayer, and it is cleared when the form is disposed.
    ''' </summary>
    Private _Settings As FENRIZALib.FENRIZAAppSettings
    Private _sSettingsPath As String = ""
    Private _AutoLogin As Boolean = False
    ''' <summary>
    ''' Created only in Load, and only when AutoLogin is set; WithEvents lets the Tick handler below
    ''' attach to it.
    ''' </summary>
    Private WithEvents _AutoLoginTimer As System.Windows.Forms.Timer
    Private mcolConnectionStrings As New Collection
    Private ShowForm As Boolean = True

    ''' <summary>
    ''' The form is hidden before InitializeComponent runs, and Button1 (a password-bypass login) is
    ''' shown only in debug mode.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        Me.Visible = False
        InitializeComponent()

        If CourtGlobal.InDebugMode Then
            Button1.Visible = True
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Releases the settings collection and the connection collection when the form goes away, so
    ''' neither keeps references alive.
    ''' </summary>
    Private Sub frmLogin_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not mcolConnectionStrings Is Nothing Then
            mcolConnectionStrings.Clear()
        End If
        mcolConnectionStrings = Nothing

        If Not _Settings Is Nothing Then
            _Settings.Clear()
        End If
        _Settings = Nothing
    End Sub


    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Ok.. checking for shift-control-e to open the database setup....
        If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.E Then
            LaunchEditSettingsDialog()
        End If
    End Sub

    ''' <summary>
    ''' On the first show only, an "-autologin" argument or a previous LDAP login starts a login
    ''' right away, without waiting for user input.
    ''' </summary>
    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not LoggedOnOnce Then
            If My.Application.CommandLineArgs.Contains("-autologin") OrElse
                My.Settings.LastLoginType = "LDAP" Then
                If My.Settings.LoginDefaultConnection >= -1 Then
                    ' Refills the user and password fields first, because Load's values may have
                    ' changed since then (for example through the Windows-auth checkbox).
                    SetDefaultLoginPassword()
                    DoLogin()
                End If
            End If
        End If
        txtUserCode.Focus()
    End Sub

    ''' <summary>
    ''' The order matters here: settings must load before the combo is filled, the combo must exist
    ''' before the saved database name is restored, and the Windows-auth checkbox must be set before
    ''' SetDefaultLoginPassword reads it.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bRunInDebugMode As Boolean

        CourtGlobal.PreLoadComplete = False

        If CourtGlobal.IsTestVersion Then
            lblPrerelease.Visible = True : lblPrerelease.Text = "* Test Version *"
        End If

        btnEditDB.Visible = CourtGlobal.InDebugMode

        lblCopyright.Text = $"Copyright © {Date.Today.Year.ToString()} Northwind Systems, LLC"
        Me.Text = IIf(CourtGlobal.IsTestVersion, "** TEST VERSION ** ", "").ToString() & Me.Text & " - Version " & My.Application.Info.Version.ToString()

        bRunInDebugMode = System.Diagnostics.Debugger.IsAttached

        ' Selects the last tax year; on an empty list the index is -1, which simply leaves nothing
        ' selected.
        cboTaxYear.SelectedIndex = cboTaxYear.Items.Count - 1

        InitializeFENRIZAAppSettings()
        PopulateConnectionCombobox()

        ' Setting Checked raises CheckedChanged when the value changes, and that handler also runs
        ' SetDefaultLoginPassword.
        chkWindowsAuth.Checked = ((My.Settings.LastLoginType.ToUpper = "LDAP") OrElse My.Settings.LDAPOnly)
        chkWindowsAuth.Visible = (Not My.Settings.LDAPOnly)

        SetDefaultLoginPassword()

        If My.Settings.DBName <> String.Empty Then
            ' Setting Text to a name that matches an item selects that item, so the last database
            ' used wins over the default chosen by PopulateConnectionCombobox.
            cboConnection.Text = My.Settings.DBName
        End If

        If My.Settings.LoginDefaultConnection = -1 Then
            ShowForm = True
        End If

        'Need ot make sure to not show form if command line set.
        If My.Application.CommandLineArgs.Contains("-autologin") Then
            ShowForm = False
        ElseIf My.Settings.LastLoginType = "LDAP" Then
            ShowForm = False
        End If

        ' AutoLogin is set by the Show overload before the base Show raises Load, so it is already
        ' known here. The 500 ms timer defers DoLogin until the form has been displayed. DoLogin
        ' skips the empty-field check when AutoLogin is set, so this placeholder text is what
        ' fills the password box.
        If AutoLogin Then
            _AutoLoginTimer = New System.Windows.Forms.Timer()
            _AutoLoginTimer.Interval = 500
            txtPassword.Text = "************"
            _AutoLoginTimer.Start()
        End If

        ' This overrides the visibility set earlier from LDAPOnly: the custom
        ' "ShowWindowsAuthentication" setting decides in the end.
        chkWindowsAuth.Visible = _Settings.AsBoolean("ShowWindowsAuthentication",
                                                     FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Custom)
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Try
            DoLogin()
        Catch ex As Exception
            ' A message that mentions Crystal is treated as a missing runtime and gets an install
            ' hint instead of the generic error dialog.
            If ex.Message.Contains("Crystal") Then
                DradaNo.InfoBox.ShowInfoBox("The Crystal Reports Runtime has not been installed on this machine, which is required by Benchmark." & vbCrLf &
                    "The Crystal Reports runtime install filecan be found on the web from http://downloads.example/crystal/CRRedist2005_x86.msi" & vbCrLf & vbCrLf &
                    "Please install the runtime before attempting Benchmark Launch" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ex.Message, "Information Box")
                Exit Sub
            End If
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub frmLogin_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private _loginIn As Boolean = False

    Private Sub btnEditDB_Click(sender As Object, e As EventArgs) Handles btnEditDB.Click
        LaunchEditSettingsDialog()
    End Sub

    ''' <summary>
    ''' Windows authentication disables both text fields, and SetDefaultLoginPassword then fills in
    ''' the Windows user name or restores the saved and command-line values.
    ''' </summary>
    Private Sub chkWindowsAuth_CheckedChanged(sender As Object, e As EventArgs) Handles chkWindowsAuth.CheckedChanged
        txtUserCode.Enabled = Not chkWindowsAuth.Checked
        txtPassword.Enabled = Not chkWindowsAuth.Checked

        SetDefaultLoginPassword()
    End Sub

    Private Sub lblWhatsNew_Click(sender As Object, e As EventArgs) Handles lblWhatsNew.Click
        CourtGlobal.ShowWhatsNew()
    End Sub

    ''' <summary>
    ''' Logs the user in to the selected database.
    ''' </summary>
    ''' <param name="bypassPassword">Passed to Data Layer to indicate whether or not to check password.  Used when user's password changes and user attempts running app before logging into web with new credentials. </param>
    ''' <remarks></remarks>
    Public Sub DoLogin(Optional bypassPassword As Boolean = False)
        Dim oParty As FENRIZA.Court.Business.cParty
        Dim sOriginalCaption As String
        Dim oLoggedInUser As FENRIZALib.FENRIZAUser

        ' A visible progress bar means a login is already under way; because the
        ' Application.DoEvents calls below pump messages, a second click or a timer tick could
        ' otherwise re-enter this method.
        If pbLoginStatus.Visible = True Then Exit Sub

        _UPLoaded = False
        EnableLogin(False)

        Try
            ' Enumerating the assembly's types raises ReflectionTypeLoadException when a
            ' referenced assembly cannot load. Constructing a Crystal Reports ExportException
            ' forces the report engine assembly to load now, before any database work starts.
            Dim types() As Type = Me.GetType.Assembly.GetTypes()
            Dim x = New CrystalDecisions.CrystalReports.Engine.ExportException("test", CrystalDecisions.CrystalReports.Engine.EngineExceptionErrorID.ExportDiskFullException)
        Catch ExA As Exception
            Dim builder As New System.Text.StringBuilder()
            If TypeOf ExA Is System.Reflection.ReflectionTypeLoadException Then
                Dim typeLoadException As System.Reflection.ReflectionTypeLoadException = CType(ExA, System.Reflection.ReflectionTypeLoadException)
                ' The loader exceptions are collected so that a missing Crystal assembly is
                ' recognised even when only the inner messages mention it.
                For Each exSub In typeLoadException.LoaderExceptions
                    builder.Append(ControlChars.CrLf)
                    builder.Append(String.Format("LoaderException: {0}{1}{2}", exSub.ToString(), ControlChars.CrLf, "---"))
                Next exSub
            End If

            If ExA.Message.Contains("Crystal") OrElse builder.ToString().Contains("Crystal") Then
                DradaNo.InfoBox.ShowInfoBox("The Crystal Reports Runtime has not been installed on this machine, which is required by Benchmark." & vbCrLf &
                    "The Crystal Reports runtime install filecan be found on the web from http://downloads.example/crystal/CRRedist2005_x86.msi" & vbCrLf & vbCrLf &
                    "Please install the runtime before attempting Benchmark Launch" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ExA.Message, "Information Box")
                EnableLogin(True)
                Exit Sub
            End If

            If TypeOf ExA Is System.Reflection.ReflectionTypeLoadException Then
                MessageBox.Show("A required Component is Missing to Launch Benchmark, please make sure everything has copied over correctly." & vbCrLf & builder.ToString(),
                                "Missing or wrong version of Benchmark Component detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("A required Component is Missing to Launch Benchmark, please make sure everything has copied over correctly." & vbCrLf & ExA.Message,
                                "Missing or wrong version of Benchmark Component detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            EnableLogin(True)
            Exit Sub
        End Try

        'Save the Text at this Point.
        sOriginalCaption = Me.Text
        ' Kept in a field so that BackgroundLoadGlobals can build its caption from it.
        originalCap = Me.Text
        Try
            Application.UseWaitCursor = True
            pbLoginStatus.Visible = True
            ' Maximum is 6, but the bar is advanced five times (connect, validate, preload, user
            ' settings, layouts), so a full login ends with the bar at 5 of 6.
            pbLoginStatus.Maximum = 6

            lblLoginProgress.Text = "Logging in..."
            ' Application.DoEvents lets the label repaint before the blocking database calls that
            ' follow.
            Application.DoEvents()

            If Not chkWindowsAuth.Checked Then
                If Not AutoLogin Then
                    'if password is done with bypassPassword, then the checks need to happen after the login function
                    If txtUserCode.Text.Trim.Length = 0 OrElse (Not bypassPassword AndAlso txtPassword.Text.Trim.Length = 0) Then
                        MessageBox.Show("Please enter a valid username/password.", "User/Password Missing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        pbLoginStatus.Visible = False
                        pbLoginStatus.Value = 0
                        lblLoginProgress.Text = ""
                        Application.UseWaitCursor = False
                        EnableLogin(True)
                        Exit Sub
                    End If
                End If
            End If

            Try
                CourtGlobal.DataLayer = Nothing
                CourtGlobal.DataLayer = Nothing
            Catch exA As Exception
                'Was having an issue where if the database could not be accessed. It would Not unblock...
            End Try

            pbLoginStatus.Value += 1
            lblLoginProgress.Text = "Connecting to Database..."
            Application.DoEvents()

            ' The combo position is mapped to the index into _Settings, because
            ' PopulateConnectionCombobox leaves settings with a blank connection string out of the list.
            If cboConnection.SelectedIndex >= 0 Then
                Me.Text = sOriginalCaption & " - Connecting"
                ' SettingsIndexOf converts the combo position into the matching entry in
                ' _Settings; if configuring fails, the login stops here with the controls
                ' re-enabled.
                If Not CourtGlobal.ConfigureDataLayer(_Settings.Item(SettingsIndexOf(cboConnection.SelectedIndex))) Then
                    pbLoginStatus.Visible = False
                    pbLoginStatus.Value = 0
                    lblLoginProgress.Text = ""
                    Application.UseWaitCursor = False
                    EnableLogin(True)
                    Exit Sub
                End If
                ' The "-ignoredbversion" argument skips both checks. Note that the build number is
                ' mapped to Revision and the assembly revision to DBRevision when the comparison
                ' object is built.
                If Not My.Application.CommandLineArgs.Contains("-ignoredbversion") Then
                    Dim version = New FENRIZALib.fenrizaVersion() With {
                        .Major = My.Application.Info.Version.Major,
                        .Minor = My.Application.Info.Version.Minor,
                        .Revision = My.Application.Info.Version.Build,
                        .DBRevision = My.Application.Info.Version.Revision
                    }
                    Dim dbVersion = CourtGlobal.DataLayer.DataBase.GetAppMinVersion()

                    ' A positive result means the database's minimum client version is above the
                    ' running one, so the login is refused and the data layer is released.
                    If dbVersion.Compare(version, False) > 0 Then
                        MessageBox.Show(
                            "This Database Requires CourtWin " & dbVersion.VersionString & " or later to be run.  You are currently running " & version.VersionString & " please update your Windows Client (Relaunch)",
                            "Old Benchmark Version", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        pbLoginStatus.Visible = False
                        pbLoginStatus.Value = 0
                        lblLoginProgress.Text = ""
                        CourtGlobal.DataLayer = Nothing
                        Application.UseWaitCursor = False
                        EnableLogin(True)
                        Exit Sub
                    End If

                    ' A database older than the client is only a warning; answering No releases
                    ' the data layer and re-enables the form.
                    If CourtGlobal.Database.DBVersion.Compare(version, False) < 0 Then
                        If MessageBox.Show(
                            "You are attempting to Connect to an Older Benchmark Database (" &
                            CourtGlobal.DataLayer.DataBase.DBVersion.VersionString &
                            ").   It is recommended that the database be updated to " & version.VersionString &
                            " or higher to properly use." & vbCrLf & "Do you wish to connect anyway?",
                            "Old Court Database Version", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) =
                            System.Windows.Forms.DialogResult.No Then
                            pbLoginStatus.Visible = False
                            pbLoginStatus.Value = 0
                            lblLoginProgress.Text = ""
                            CourtGlobal.DataLayer = Nothing
                            Application.UseWaitCursor = False
                            EnableLogin(True)
                            Exit Sub
                        End If
                    End If
                End If
            Else
                'No Database Selected by End User...
                Application.UseWaitCursor = False
                MessageBox.Show("Please Select a valid Database to connect to!", "Invalid Database Selected",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                pbLoginStatus.Visible = False
                pbLoginStatus.Value = 0
                lblLoginProgress.Text = ""
                EnableLogin(True)
                Exit Sub
            End If

            Me.Text = sOriginalCaption & " - Connecting."

            pbLoginStatus.Value += 1
            lblLoginProgress.Text = "Validating Login..."
            Application.DoEvents()

            oLoggedInUser = Nothing

            Try
                ' Windows authentication and auto-login share one flag here; bypassPassword is
                ' passed through unchanged. If this throws, the error is shown and the login is
                ' aborted.
                oLoggedInUser = CourtGlobal.DataLayer.LoginUser(txtUserCode.Text, txtPassword.Text, True,
                    (chkWindowsAuth.Checked Or AutoLogin), bypassPassword)
                Me.Text = sOriginalCaption & " - Connecting.."
            Catch ExA As Exception
                Application.UseWaitCursor = False
                CourtGlobal.ShowError(ExA, "")
                pbLoginStatus.Visible = False
                pbLoginStatus.Value = 0
                lblLoginProgress.Text = ""
                EnableLogin(True)
                Exit Sub
            End Try
            ' The party is looked up by the typed code even before validity is known, so failed
            ' attempts can be logged against that party.
            oParty = CourtGlobal.Globals.PartyUsers.GetByUserLogin(txtUserCode.Text)
            If oLoggedInUser IsNot Nothing AndAlso TypeOf oParty Is FENRIZA.Court.Business.cParty Then
                oParty.Refresh()
            End If
            If oLoggedInUser Is Nothing OrElse Not oLoggedInUser.Active Then
                ' A failed or inactive login is recorded with Nothing as the second argument;
                ' successful logins pass CurrentUser instead.
                If oParty IsNot Nothing Then
                    CourtGlobal.DataLayer.AddLoginHistoryEntry(oParty.ID, Nothing,
                        System.Environment.MachineName,
                        My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString() &
                        Business.DataLayerVersion.VersionPostfix)
                End If
                Application.UseWaitCursor = False
                If oLoggedInUser IsNot Nothing AndAlso Not oLoggedInUser.Active Then
                    MessageBox.Show("This user account has been marked inactive and cannot login.", "Inactive Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("You have entered either an invalid login or an invalid password.  Please try again.", "Invalid Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Me.Text = sOriginalCaption
                pbLoginStatus.Visible = False
                pbLoginStatus.Value = 0
                lblLoginProgress.Text = ""
                EnableLogin(True)
                Exit Sub
            Else
                ' The password-expiry check runs only when the EnforceNewPasswordSecurity setting
                ' is on and a matching party exists.
                If oLoggedInUser IsNot Nothing AndAlso oLoggedInUser.Active AndAlso CourtGlobal.Settings.EnforceNewPasswordSecurity AndAlso
                   oParty IsNot Nothing Then
                    If oParty.IsPasswordExpired() Then
                        Dim changePwd As New frmResetPassword With {.PartyID = oParty.PartyID}
                        changePwd.Text = "Password Expired"
                        Dim pwdResult = changePwd.ShowDialog()
                        If pwdResult = System.Windows.Forms.DialogResult.OK Then
                            Dim newPassword As String = changePwd.NewPassword
                            ' Stays 0 when the password is not encrypted, and whatever value it
                            ' ends with is stored as UserGUID.
                            Dim GUID As Integer = 0

                            If changePwd.EncryptPassword Then
                                newPassword = Business.cPartyUser.EncryptPassword(changePwd.NewPassword, GUID)
                            End If

                            ' The current password is pushed into history before it is
                            ' overwritten, and the modification time comes from the database clock
                            ' rather than the local machine.
                            oParty.PushCurrentPasswordToOld()

                            oParty.PasswordLastModified = CourtGlobal.Database.GetCurrentDateTime()
                            oParty.UserGUID = GUID
                            oParty.UserPassword = newPassword
                            oParty.Save()
                        Else
                            ' Cancelling the reset dialog aborts the login, so an expired password
                            ' can never get past this point.
                            changePwd.Dispose()
                            Me.Text = sOriginalCaption
                            Application.UseWaitCursor = False
                            pbLoginStatus.Visible = False
                            pbLoginStatus.Value = 0
                            lblLoginProgress.Text = ""
                            EnableLogin(True)
                            Exit Sub
                        End If

                        changePwd.Dispose()
                    End If
                End If
            End If

            ' The party is not used after this point; the role checks below read only
            ' oLoggedInUser.
            If oParty IsNot Nothing Then
                oParty.Dispose()
            End If

            ' A RoleID of 0 means no role has been assigned to the login.
            If oLoggedInUser.RoleID = 0 Then
                MessageBox.Show("Your login has not been assigned a role, and cannot login.", "Role Not Set", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Text = sOriginalCaption
                pbLoginStatus.Visible = False
                pbLoginStatus.Value = 0
                lblLoginProgress.Text = ""
                Application.UseWaitCursor = False
                EnableLogin(True)
                Exit Sub
            End If
            If Not oLoggedInUser.Rights.RoleActive Then
                MessageBox.Show("The Role you are in """ & oLoggedInUser.Rights.RoleDescription & """ has been marked inactive.", "Role Inactive", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Text = sOriginalCaption
                pbLoginStatus.Visible = False
                pbLoginStatus.Value = 0
                lblLoginProgress.Text = ""
                Application.UseWaitCursor = False
                EnableLogin(True)
                Exit Sub
            End If
            Dim bIsWindowsLogin = chkWindowsAuth.Checked
            ' These settings let the next launch restore the user, the database and the login
            ' type. Storing "LDAP" makes Shown auto-login next time, and LoginDefaultConnection
            ' stores the combo position, not the settings index.
            With My.Settings
                .LoginUserID = oLoggedInUser.PartyID
                .LoginUserType = oLoggedInUser.UserType
                .LoginUserName = txtUserCode.Text
                .DBName = cboConnection.Text
                .LoginDefaultConnection = cboConnection.SelectedIndex
                .LastLoginType = IIf(chkWindowsAuth.Checked, "LDAP", "DB").ToString
                .Save()
            End With

            lblLoginProgress.Text = "Updating Login History..."
            Application.DoEvents()

            ' The login counter, the history entry and the clearing of active-case entries commit
            ' together between PushTrans and PopTrans; if any of them fails, everything is rolled
            ' back and the login is aborted.
            CourtGlobal.Database.PushTrans("Login")
            Try
                CourtGlobal.DataLayer.UpdateLoginCounter(oLoggedInUser.PartyID, System.Environment.MachineName)
                CourtGlobal.DataLayer.AddLoginHistoryEntry(oLoggedInUser.PartyID,
                                                           CourtGlobal.DataLayer.CurrentUser,
                                                           System.Environment.MachineName,
                                                           My.Application.Info.ProductName & " " &
                                                           My.Application.Info.Version.ToString() &
                                                           Business.DataLayerVersion.VersionPostfix)
                CourtGlobal.DataLayer.ClearUserActiveCaseEntries(oLoggedInUser.PartyID)
                CourtGlobal.Database.PopTrans()
            Catch ExA As Exception
                'Rollback Transactions.
                CourtGlobal.Database.RollbackTransNow()
                MessageBox.Show("Could not Log in!" & vbCrLf & _
                "Error on Updating Login History: " & ExA.ToString(), "Error Logging In", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Text = sOriginalCaption
                pbLoginStatus.Visible = False
                pbLoginStatus.Value = 0
                lblLoginProgress.Text = ""
                Application.UseWaitCursor = False
                EnableLogin(True)
                Exit Sub
            End Try


            CourtGlobal.DataLayer.Globals.RefreshLoggedInParty()

            pbLoginStatus.Value += 1
            lblLoginProgress.Text = "Preloading Globals.."

            'Set Default Connection if Changed
            If SettingsIndexOf(cboConnection.SelectedIndex) <> _Settings.DefaultIndex Then
                _Settings.DefaultIndex = SettingsIndexOf(cboConnection.SelectedIndex)
                FENRIZALib.Shared.SaveFENRIZAAppSettings(_sSettingsPath, _Settings)
            End If
            Me.Text = sOriginalCaption & " - Connecting..."
            CourtGlobal.ConfigureLocalData()

            pbLoginStatus.Value += 1
            lblLoginProgress.Text = "Loading User Settings..."
            Application.DoEvents()
            CourtGlobal.LoadUserSettings()
            Application.DoEvents()
            lblLoginProgress.Text = "Preloading Case Information Layouts.."
            lblLoginProgress.Refresh()

            pbLoginStatus.Value += 1
            Application.DoEvents()

            Me.Text = sOriginalCaption & " - Connecting...."
            LoggedOnOnce = True
            Application.DoEvents()

            ' Called directly, so it runs on the UI thread, and its Me.Invoke calls execute
            ' inline.
            BackgroundLoadGlobals(oLoggedInUser)

            ' Reports success to the caller through DialogResult.
            Me.DialogResult = DialogResult.OK
        Catch ExA As Exception
            CourtGlobal.ShowError(ExA, "")
            Me.Text = sOriginalCaption
            pbLoginStatus.Visible = False
            pbLoginStatus.Value = 0
            lblLoginProgress.Text = ""
            Application.UseWaitCursor = False
            EnableLogin(True)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the settings in order and counts only the entries with a non-blank connection, so the
    ''' n-th combo item maps to the n-th non-blank setting. With settings [A, "", B], combo 1
    ''' returns 2. A position that is not found, such as -1, is returned unchanged.
    ''' </summary>
    Private Function SettingsIndexOf(ByVal comboIndex As Integer) As Integer
        Dim iSetting As Integer = -1
        Dim iCombo As Integer = -1
        For Each pConnection As FENRIZALib.FENRIZAAppSetting In _Settings
            iSetting += 1
            If pConnection.UrlOrConnectionString.Trim <> "" Then
                iCombo += 1
                If iCombo = comboIndex Then Return iSetting
            End If
        Next
        Return comboIndex
    End Function

    ''' <summary>
    ''' Text boxes are made ReadOnly rather than disabled, so the Enabled state that the
    ''' Windows-auth checkbox controls is left untouched.
    ''' </summary>
    Private Sub EnableLogin(pbLogin As Boolean)
        txtPassword.ReadOnly = Not pbLogin
        txtUserCode.ReadOnly = Not pbLogin
        btnLogin.Enabled = pbLogin
        btnEditDB.Enabled = pbLogin
        btnCancel.Enabled = pbLogin
        chkWindowsAuth.Enabled = pbLogin
        cboConnection.Enabled = pbLogin
    End Sub

    Private Sub _AutoLoginTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _AutoLoginTimer.Tick
        ' Stopping first turns the timer into a one-shot, so a later tick cannot fire while
        ' DoLogin is pumping messages.
        _AutoLoginTimer.Stop()
        DoLogin()
    End Sub

    ''' <summary>
    ''' The handler does nothing unless the form is in debug mode, and it runs only while btnLogin
    ''' is enabled, that is, when no login is in progress; it logs in with the password check
    ''' bypassed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If CourtGlobal.InDebugMode Then
                If btnLogin.Enabled Then
                    DoLogin(True)
                End If
            End If
        Catch ExA As Exception
            CourtGlobal.ShowError(ExA, "")
        End Try
    End Sub

    Private Sub PopulateConnectionCombobox()
        Dim pConnection As FENRIZALib.FENRIZAAppSetting

        cboConnection.Items.Clear()

        ' Items are added in settings order and blank connections are skipped, which is exactly
        ' the rule SettingsIndexOf relies on.
        For Each pConnection In _Settings
            If pConnection.UrlOrConnectionString.Trim <> "" Then cboConnection.Items.Add(pConnection.FriendlyName)
        Next

        ' Preselects the item whose settings index equals DefaultIndex; when no item matches, the
        ' selection stays at -1 after the Clear.
        For iCombo As Integer = 0 To cboConnection.Items.Count - 1
            If SettingsIndexOf(iCombo) = _Settings.DefaultIndex Then cboConnection.SelectedIndex = iCombo
        Next

    End Sub

    ''' <summary>
    ''' Fills the credential fields by one of three routes: the debug demo values, the Windows user
    ''' name, or the last saved user plus any command-line overrides.
    ''' </summary>
    Private Sub SetDefaultLoginPassword()
        If System.Diagnostics.Debugger.IsAttached And USE_DEBUG Then
            chkWindowsAuth.Checked = False
            txtUserCode.Enabled = True
            txtPassword.Enabled = True
            txtUserCode.Text = "demo"
            txtPassword.Text = "demo"
            If _sSettingsPath.ToLower.IndexOf("\bin\debug") > 0 Then
                _sSettingsPath = System.AppDomain.CurrentDomain.BaseDirectory & "..\..\FENRIZAAppSettings.config"
            End If
            Exit Sub
        End If

        If chkWindowsAuth.Checked Then
            ShowForm = False
            ' Setting Checked to a value it already has raises no CheckedChanged, so this line
            ' does not recurse into this method.
            chkWindowsAuth.Checked = True
            txtUserCode.Enabled = False
            txtPassword.Enabled = False
            txtUserCode.Text = CourtGlobal.GetWindowsUsername()
            txtPassword.Clear()
        Else
            ShowForm = True
            txtUserCode.Enabled = True
            txtPassword.Enabled = True

            Dim sUsername As String = My.Settings.LoginUserName
            Dim sPassword As String = ""

            ' Command-line credentials apply only before the first successful login in this
            ' process.
            If Not LoggedOnOnce Then
                'Process Commandline Arguments.

                Try
                    ' Prefixes are matched without regard to case, but the value keeps its
                    ' original case. Later arguments override earlier ones; for example,
                    ' "-user=bob -login=ann" ends with "ann".
                    For Each Arg As String In My.Application.CommandLineArgs
                        Dim sArgPrefix As String
                        sArgPrefix = "-login="
                        If Arg.ToLower.StartsWith(sArgPrefix) Then
                            sUsername = Arg.Remove(0, sArgPrefix.Length)
                        End If
                        sArgPrefix = "-user="
                        If Arg.ToLower.StartsWith(sArgPrefix) Then
                            sUsername = Arg.Remove(0, sArgPrefix.Length)
                        End If
                        sArgPrefix = "-password="
                        If Arg.ToLower.StartsWith(sArgPrefix) Then
                            sPassword = Arg.Remove(0, sArgPrefix.Length)
                        End If
                        sArgPrefix = "-pass="
                        If Arg.ToLower.StartsWith(sArgPrefix) Then
                            sPassword = Arg.Remove(0, sArgPrefix.Length)
                        End If
                    Next
                Catch ExA As Exception

                End Try

            End If

            txtUserCode.Text = sUsername
            txtPassword.Text = sPassword
        End If
    End Sub

    Friend Sub ConfigureLocalData()
        Dim dbLocal = CourtGlobal.Database
    End Sub

    ''' <summary>
    ''' Reads the connection settings from the file next to the executable, or creates and saves a
    ''' file with a single default connection when none can be opened.
    ''' </summary>
    Private Sub InitializeFENRIZAAppSettings()
        _sSettingsPath = System.AppDomain.CurrentDomain.BaseDirectory & "FENRIZAAppSettings.config"

        ' IndexOf greater than 0 means "\bin\debug" occurs in the path. In that case the file two
        ' folders up is used, so builds run from the project share a single file.
        If _sSettingsPath.ToLower.IndexOf("\bin\debug") > 0 Then
            _sSettingsPath = System.AppDomain.CurrentDomain.BaseDirectory() & "..\..\FENRIZAAppSettings.config"
        End If

        _Settings = FENRIZALib.Shared.OpenFENRIZAAppSettings(_sSettingsPath)

        If _Settings Is Nothing Then
            Dim oAppSetting As FENRIZALib.FENRIZAAppSetting
            _Settings = New FENRIZALib.FENRIZAAppSettings

            oAppSetting = New FENRIZALib.FENRIZAAppSetting
            With oAppSetting
                .ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Connection
                .FriendlyName = "CourtDev (Direct)"
                .UrlOrConnectionString = "Data Source=sql1.example;Initial Catalog=CourtDev;User ID=<user>;Password=<password>"
            End With
            _Settings.Add(oAppSetting)
            ' The new file is saved right away, so later launches open it instead of recreating
            ' it.
            FENRIZALib.Shared.SaveFENRIZAAppSettings(_sSettingsPath, _Settings)
        End If
    End Sub

    Private Sub LaunchEditSettingsDialog()
        Using Dlg As New DradaNo.frmFENRIZAAppSettingsEditor
            ' The editor receives the live _Settings object. On OK the file is saved and the combo
            ' rebuilt; otherwise the settings are reloaded from the file to discard any changes
            ' the editor may have made.
            Dlg.FenrizaAppSettingsClass = _Settings

            ' The generate button is offered only under a debugger or with the "-debug" argument.
            If System.Diagnostics.Debugger.IsAttached OrElse My.Application.CommandLineArgs.Contains("-debug") Then
                Dlg.ShowGenerateButton = True
            End If

            If Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                FENRIZALib.Shared.SaveFENRIZAAppSettings(_sSettingsPath, _Settings)
                PopulateConnectionCombobox()
            Else
                InitializeFENRIZAAppSettings()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Clears the cached globals and then touches each global collection in turn to force it to
    ''' load. The first failure is reported through ShowBackGroundError and returns False, and later
    ''' collections are left unloaded. Errors from ClearGlobals are ignored.
    ''' </summary>
    Private Function CheckGlobals() As Boolean


        Try
            CourtGlobal.Globals.ClearGlobals("")
        Catch ExA As Exception

        End Try

        Try
            CourtGlobal.Globals.UserPreferences.Count()
            ' This is the only place _UPLoaded becomes True, right after the user preferences have
            ' loaded.
            _UPLoaded = True
        Catch exA As Exception
            ShowBackGroundError("Could not background Load User Preferences", exA)
            Return False
        End Try

        Try
            CourtGlobal.Globals.Queries.Count()
        Catch exA As Exception
            ShowBackGroundError("Could not background Load Queries", exA)
            Return False
        End Try

        Try
            CourtGlobal.Globals.Settings.Count()
        Catch exA As Exception
            ShowBackGroundError("Could not background Load Settings", exA)
            Return False
        End Try

        Try
            CourtGlobal.Globals.Statutes.GetAutoCompleteData("UserDefinedCode", Nothing)
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Statutes", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.InstantiateFieldDefaults()
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Field Defaults", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.PartyJudges.Count()
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Party Judges", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.CourtTypeJudges.Count()
        Catch exa As Exception
            ShowBackGroundError("Could not background load Court Type Judges", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.CourtTypes.Count()
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Court Types", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.Jurisdictions.Count()
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Jurisdictions", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.Lookups.Count()
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Lookups", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.DocketCodes.Count()
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Docket Codes", exa)
            Return False
        End Try

        Try
            CourtGlobal.Globals.EventTypes.GetAutoCompleteData("EventTypeCode", Nothing)
        Catch exa As Exception
            ShowBackGroundError("Could not background Load Event Types", exa)
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' If a global fails to load, the progress UI is reset, the data layer is released and the
    ''' inputs are re-enabled. On success it marks the preload complete and updates the caption.
    ''' </summary>
    Public Sub BackgroundLoadGlobals(pObject As Object)

        If Not CheckGlobals() Then
            Me.Invoke(Sub()
                          pbLoginStatus.Visible = False
                          pbLoginStatus.Value = 0
                          lblLoginProgress.Text = ""
                          CourtGlobal.DataLayer = Nothing
                          EnableLogin(True)
                      End Sub)
            Exit Sub
        End If

        CourtGlobal.PreLoadComplete = True

        Me.Invoke(Sub()
                      Me.Text = originalCap & " - Connecting....."
                  End Sub)
        Application.UseWaitCursor = False

        ' Polls every 120 ms, with a limit of 30 seconds measured on the database clock. Because
        ' CheckGlobals has already set _UPLoaded whenever it returned True, the loop ends at its
        ' first check.
        Dim tmout As DateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        While Not _UPLoaded
            Threading.Thread.Sleep(120)
            If tmout.AddSeconds(30) < CourtGlobal.DataLayer.DataBase.GetCurrentDateTime Then
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' The values are assigned before the base Show because the first Show raises Load, which reads
    ''' AutoLogin to decide whether to start the timer.
    ''' </summary>
    Public Overloads Sub Show(windowsAuthentication As Boolean, aLogin As Boolean)
        chkWindowsAuth.Checked = windowsAuthentication
        Me.AutoLogin = aLogin

        MyBase.Show()
    End Sub

    Public Property AutoLogin As Boolean
        Get
            Return Me._AutoLogin
        End Get
        Set(ByVal value As Boolean)
            Me._AutoLogin = value
        End Set
    End Property

    Private originalCap As String = String.Empty

    ''' <summary>
    ''' Marks that a background error occurred, then shows it as an ApplicationException whose
    ''' message is "&lt;psText&gt;: &lt;original message&gt;" with the original as the inner
    ''' exception. If the main form exists, or this form is disposed or disposing, the error goes to
    ''' the main form; otherwise it is shown through this form, with the main form as the fallback.
    ''' Failures of the Invoke calls are swallowed.
    ''' </summary>
    Protected Sub ShowBackGroundError(ByVal psText As String, ByVal ex As Exception)
        CourtGlobal.BackgroundErrorFired = True

        If CourtGlobal.HandleToMainForm IsNot Nothing OrElse Me.IsDisposed OrElse Me.Disposing Then
            If CourtGlobal.HandleToMainForm IsNot Nothing AndAlso Not CourtGlobal.HandleToMainForm.IsDisposed Then
                Try
                    CourtGlobal.HandleToMainForm.Invoke(New CourtGlobal.delTypeFailedError(Sub(exA As Exception) CourtGlobal.ShowError(exA, "")), _
                        New ApplicationException(psText & ": " & ex.Message, ex))
                Catch
                End Try
            End If
            Exit Sub
        End If

        Try
            Me.Invoke(New CourtGlobal.delTypeFailedError(Sub(exA As Exception) CourtGlobal.ShowError(exA, "")), _
                New ApplicationException(psText & ": " & ex.Message, ex))
        Catch
            If Not CourtGlobal.HandleToMainForm Is Nothing AndAlso Not CourtGlobal.HandleToMainForm.IsDisposed Then
                Try
                    CourtGlobal.HandleToMainForm.Invoke(New CourtGlobal.delTypeFailedError(Sub(exA As Exception) CourtGlobal.ShowError(exA, "")), _
                        New ApplicationException(psText & ": " & ex.Message, ex))
                Catch
                End Try
            End If
        End Try
    End Sub


End Class
