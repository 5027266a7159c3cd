' Login form that loads connection settings from a config file, lists them, and checks the typed
' or Windows credentials against the chosen database. After recording login history, it starts a
' worker thread that preloads shared global collections and then opens the main form modally.
' Load, Shown, the timer and the buttons all funnel into DoLogin. DoLogin and
' BackgroundLoadGlobals share _UPLoaded: the login waits for the thread to end, then for that flag
' or a 30-second timeout. The combo box lists only settings with a non-blank connection string, so
' every lookup into _Settings goes through SettingsIndexOf.
Imports System.Windows.Forms
Imports FENRIZA
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.CST
Imports FENRIZA.Controls
Imports FENRIZA.SharedRemoting
Imports fenriza.CST.Core
Imports fenriza.CSTBusiness
Imports DradaNo
Imports System.Threading
Public Class frmLogin
    Inherits System.Windows.Forms.Form


    Public Sub New()
        MyBase.Visible = False
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set True by the worker thread once user preferences have loaded. DoLogin resets it before
    ''' each attempt and polls it before opening the main form.
    ''' </summary>
    Private _UPLoaded As Boolean = False

    Private m_LoginType As String = String.Empty


    ''' <summary>
    ''' Connection settings read by InitializeFENRIZAAppSettings. Combo positions map to them
    ''' through SettingsIndexOf, and DefaultIndex picks the preselected entry.
    ''' </summary>
    Private _Settings As FENRIZALib.FENRIZAAppSettings
    ''' <summary>
    ''' Path of the settings file, kept so DoLogin can save a changed DefaultIndex back to the same
    ''' file.
    ''' </summary>
    Private _sSettingsPath As String = ""

    Private Sub frmLogin_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub

    'Ctrl+Shift+E
    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' EditDBButton is hidden at load, so this key combination is the only route to the
        ' settings dialog.
        If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.E Then LaunchEditSettingsDialog()
    End Sub

    ''' <summary>
    ''' Shown runs after Load. LoggedOnOnce is Shared, so a later instance of this form in the same
    ''' process does not auto-login again. SetDefaultLoginPassword is called again so the
    ''' command-line credentials are in the boxes before DoLogin reads them.
    ''' </summary>
    Private Sub frmLogin_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'Command line autologin
        If Not LoggedOnOnce AndAlso My.Application.CommandLineArgs.Contains("-autologin") Then
            SetDefaultLoginPassword()
            DoLogin()
        End If
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only BackgroundLoadGlobals sets this back to True, after every collection has loaded.
        CSTGlobal.PreLoadComplete = False

        If CSTGlobal.IsTestVersion Then
            lblPrerelease.Visible = True
            lblPrerelease.Text = "* Test Version *"
        End If
        Me.EditDBButton.Visible = False
        ' The bypass login is offered only in debug mode, and ByPassButton_Click checks that flag
        ' again.
        ByPassButton.Visible = CSTGlobal.InDebugMode

        Me.CopyrightLabel.Text = My.Application.Info.Copyright
        Me.Text = IIf(CSTGlobal.IsTestVersion, "** TEST VERSION ** ", "").ToString & Me.Text & " - Version " & My.Application.Info.Version.ToString
        Dim bDebugAttached As Boolean = System.Diagnostics.Debugger.IsAttached
        ' Settings must be loaded before the combo box is filled, because
        ' PopulateConnectionCombobox and SettingsIndexOf both walk _Settings.
        InitializeFENRIZAAppSettings()
        PopulateConnectionCombobox()
        SetDefaultLoginPassword()

        If My.Application.CommandLineArgs.Contains("-autologin") Then
            ShowForm = False
        End If

        ' AutoLogin must be set by the caller before Load. The 500 ms timer lets the form finish
        ' loading before DoLogin runs, and the masked text only fills the password box for
        ' display. DoLogin skips the blank-field check when AutoLogin is set.
        If AutoLogin Then
            _AutoLoginTimer = New System.Windows.Forms.Timer
            _AutoLoginTimer.Interval = 500
            PasswordTextBox.Text = "************"
            _AutoLoginTimer.Start()
        End If

        'Check to see if WindowsAuthentication is to be used
        WindowsAuthCheckBox.Visible = _Settings.AsBoolean("ShowWindowsAuthentication", FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.String_)

    End Sub

    Private Sub LoginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginButton.Click
        Try
            DoLogin()
        Catch ex As Exception
            ' Only exceptions whose message names the reporting runtime get an install prompt. Any
            ' other exception reaching this handler is dropped without a message.
            If ex.Message.Contains("Crystal") Then
                MessageBox.Show("The Crystal Reports Runtime has not been installed on this machine, which is required by Benchmark." & vbCrLf & "The Crystal Reports runtime install filecan be found on the web from http://downloads.example/crystal/CRRedist2005_x86.msi" & vbCrLf & vbCrLf & "Please install the runtime before attempting Benchmark Launch" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ex.Message)
                Exit Sub
            End If
        End Try
    End Sub

    Private Sub CancButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancButton.Click
        ' Ends the message loop and closes every open form, not just this one.
        Application.Exit()
    End Sub

    Private Sub btnEditDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDBButton.Click
        LaunchEditSettingsDialog()
    End Sub

    Private Sub WindowsAuthCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsAuthCheckBox.CheckedChanged
        ' With Windows authentication the typed credentials are not used. SetDefaultLoginPassword
        ' then fills in the Windows user name, or restores the default and command-line values
        ' when the box is unchecked.
        UserCodeTextBox.Enabled = Not WindowsAuthCheckBox.Checked
        PasswordTextBox.Enabled = Not WindowsAuthCheckBox.Checked
        SetDefaultLoginPassword()
    End Sub

    Private Const USE_DEBUG As Boolean = False

    ''' <summary>
    ''' Runs the whole login on the UI thread in this order: field check, data layer setup, version
    ''' checks, credential check, user and role checks, login history in a transaction, background
    ''' preload, then the main form. Each failure hides and zeroes the progress bar, re-enables the
    ''' inputs and exits, leaving the form ready for another try. bypassPassword waives only the
    ''' empty-password check and is forwarded to LoginUser.
    ''' </summary>
    Public Sub DoLogin(Optional ByVal bypassPassword As Boolean = False)
        ' A visible progress bar means an attempt is under way. The DoEvents calls below could
        ' otherwise let a second click or timer tick start another DoLogin.
        If LoginStatusProgressBar.Visible Then
            Exit Sub
        End If

        ' Reset so the wait loop near the end waits for this attempt's worker thread, not an
        ' earlier one.
        _UPLoaded = False
        EnableLogin(False)


        Dim strCurrentText As String = Me.Text

        Dim objUser As FENRIZALib.FENRIZAUser
        Dim objParty As FENRIZA.Court.Business.cPartyUser
        Dim objActiveLoginThread As System.Threading.Thread

        Try
            System.Windows.Forms.Application.UseWaitCursor = True
            Me.LoginStatusProgressBar.Visible = True

            ' The bar is stepped once at each stage that completes below.
            LoginStatusProgressBar.Maximum = 6

            LoginProgressLabel.Text = "Logging in..."
            ' The work runs on the UI thread, so DoEvents is needed for the label and bar to
            ' repaint.
            Application.DoEvents()

            ' Blank fields are checked only for typed credentials. For example, user "clerk1" with
            ' an empty password shows this message unless bypassPassword is True.
            If Not WindowsAuthCheckBox.Checked AndAlso Not AutoLogin Then
                If (UserCodeTextBox.Text.Trim.Length = 0) OrElse (Not bypassPassword AndAlso PasswordTextBox.Text.Trim.Length = 0) Then

                    MessageBox.Show("Please enter a valid username/password.", "User/Password Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    LoginStatusProgressBar.Visible = False
                    LoginStatusProgressBar.Value = 0
                    LoginProgressLabel.Text = ""
                    System.Windows.Forms.Application.UseWaitCursor = False
                    EnableLogin(True)
                    Exit Sub
                End If
            End If

            '****** Start validating Login information *********
            Try
                ' Drops any data layer left from an earlier attempt; errors while releasing it are
                ' ignored.
                CSTGlobal.DataLayer = Nothing
                CSTGlobal.DataLayer = Nothing
            Catch ex As Exception
            End Try

            LoginStatusProgressBar.Value += 1

            LoginProgressLabel.Text = "Connecting to Database..."
            Application.DoEvents()

            ' SelectedIndex is -1 when nothing is chosen, for example when no setting has a
            ' connection string.
            If ConnectionComboBox.SelectedIndex >= 0 Then
                Me.Text = strCurrentText & " - Connecting"
                ' Combo positions differ from settings indexes when blank settings are skipped.
                ' With settings [A blank, B, C], choosing position 1 (C) configures
                ' _Settings.Item(2). A False result aborts here without a message of its own.
                If Not CSTGlobal.ConfigureDataLayer(_Settings.Item(SettingsIndexOf(Me.ConnectionComboBox.SelectedIndex))) Then

                    LoginStatusProgressBar.Visible = False
                    LoginStatusProgressBar.Value = 0
                    LoginProgressLabel.Text = ""
                    Application.UseWaitCursor = False
                    EnableLogin(True)
                    Exit Sub
                End If

                ' The -ignoredbversion argument skips both the minimum-client check and the
                ' older-database prompt.
                If Not My.Application.CommandLineArgs.Contains("-ignoredbversion") Then
                    Dim VerA As New FENRIZALib.fenrizaVersion
                    VerA.Major = My.Application.Info.Version.Major
                    VerA.Minor = My.Application.Info.Version.Minor
                    VerA.Revision = My.Application.Info.Version.Build
                    VerA.DBRevision = My.Application.Info.Version.Revision
                    Dim APPMinVer As FENRIZALib.fenrizaVersion
                    APPMinVer = CSTGlobal.DataLayer.DataBase.GetAppMinVersion
                    ' The refusal message treats a positive result as the database's minimum
                    ' client version being above this build.
                    If APPMinVer.Compare(VerA, False) > 0 Then

                        MessageBox.Show("This Database Requires CourtWin " & APPMinVer.VersionString & " or later to be run.  You are currently running " & VerA.VersionString & " please update your Windows Client (Relaunch)", "Old Benchmark Version", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        LoginStatusProgressBar.Visible = False
                        LoginStatusProgressBar.Value = 0
                        LoginProgressLabel.Text = ""
                        CSTGlobal.DataLayer = Nothing
                        Application.UseWaitCursor = False
                        EnableLogin(True)
                        Exit Sub


                    ElseIf CSTGlobal.Database.DBVersion.Compare(VerA, False) < 0 AndAlso MessageBox.Show("You are attempting to Connect to an Older Benchmark Database (" & CSTGlobal.DataLayer.DataBase.DBVersion.VersionString & ").   It is recommended that the database be updated to " & VerA.VersionString & " or higher to properly use." & vbCrLf & "Do you wish to connect anyway?", "Old Court Database Version", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                        ' Reached only when the database is older than this client and the user
                        ' answers No. Answering Yes continues the login against the older
                        ' database.
                        LoginStatusProgressBar.Visible = False
                        LoginStatusProgressBar.Value = 0
                        LoginProgressLabel.Text = ""
                        CSTGlobal.DataLayer = Nothing
                        Application.UseWaitCursor = False
                        EnableLogin(True)
                        Exit Sub

                    End If
                End If
            Else
                Application.UseWaitCursor = False
                MessageBox.Show("Please Select a valid Database to connect to!", "Invalid Database Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                EnableLogin(True)

                Exit Sub
            End If
            Me.Text = strCurrentText & " - Connecting."

            LoginStatusProgressBar.Value += 1

            LoginProgressLabel.Text = "Validating Login..."
            Application.DoEvents()

            ' Cleared so a failed LoginUser leaves Nothing, which the invalid-login branch below
            ' handles.
            objUser = Nothing
            Try
                ' AutoLogin is passed through the Windows-authentication argument, so an
                ' auto-login authenticates the same way as a checked Windows box. Any exception
                ' resets the form silently, without a message.
                objUser = CSTGlobal.DataLayer.LoginUser(UserCodeTextBox.Text, PasswordTextBox.Text, True, WindowsAuthCheckBox.Checked Or AutoLogin, bypassPassword)

                Me.Text = strCurrentText & " - Connecting.."
            Catch CredE As Exception
                Application.UseWaitCursor = False
                LoginStatusProgressBar.Visible = False
                LoginStatusProgressBar.Value = 0
                LoginProgressLabel.Text = ""
                EnableLogin(True)

                Exit Sub
            End Try

            ' The party is looked up by the typed login whether or not authentication succeeded,
            ' so a failed attempt for a known login can still be written to history.
            objParty = DirectCast(CSTGlobal.Globals.PartyUsers.GetByUserLogin(UserCodeTextBox.Text), cPartyUser)

            If objUser IsNot Nothing AndAlso TypeOf objParty Is cParty Then
                objParty.Refresh()
            End If
            If objUser Is Nothing OrElse objUser.Active = False Then

                If objParty IsNot Nothing Then
                    ' A failed attempt is recorded with Nothing where a successful one passes
                    ' CurrentUser.
                    CSTGlobal.DataLayer.AddLoginHistoryEntry(objParty.ID, Nothing, Environment.MachineName, My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString & (FENRIZA.Court.Business.DataLayerVersion.VersionPostfix))
                End If
                Application.UseWaitCursor = False
                If objUser IsNot Nothing AndAlso objUser.Active = False Then
                    MessageBox.Show("This user account has been marked inactive and cannot login.", "Inactive Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("You have entered either an invalid login or an invalid password.  Please try again.", "Invalid Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Me.Text = strCurrentText

                LoginStatusProgressBar.Visible = False
                LoginStatusProgressBar.Value = 0
                LoginProgressLabel.Text = ""
                EnableLogin(True)

                Exit Sub
            End If

            ' A RoleID of zero is treated as no role assigned.
            If objUser.RoleID = 0 Then
                MessageBox.Show("Your login has not been assigned a role, and cannot login.", "Role Not Set", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Text = strCurrentText

                LoginStatusProgressBar.Visible = False
                LoginStatusProgressBar.Value = 0
                LoginProgressLabel.Text = ""
                Application.UseWaitCursor = False
                EnableLogin(True)

                Exit Sub
            End If

            If objUser.Rights.RoleActive = False Then
                MessageBox.Show("The Role you are in """ & objUser.Rights.RoleDescription & """ has been marked inactive.", "Role Inactive", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Text = strCurrentText

                LoginStatusProgressBar.Visible = False
                LoginStatusProgressBar.Value = 0
                LoginProgressLabel.Text = ""
                Application.UseWaitCursor = False
                EnableLogin(True)

                Exit Sub
            End If

            LoginProgressLabel.Text = "Updating Login History..."
            Application.DoEvents()

            ' The counter update and history entry commit together through PushTrans/PopTrans. If
            ' either fails, RollbackTransNow undoes both and the login is abandoned; the Finally
            ' block clears the wait cursor.
            CSTGlobal.Database.PushTrans("Login")
            Try

                CSTGlobal.DataLayer.UpdateLoginCounter(objUser.PartyID, Environment.MachineName)
                CSTGlobal.DataLayer.AddLoginHistoryEntry(objUser.PartyID, CSTGlobal.DataLayer.CurrentUser, Environment.MachineName, My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString & (FENRIZA.Court.Business.DataLayerVersion.VersionPostfix))
                CSTGlobal.Database.PopTrans()
            Catch ex As Exception
                CSTGlobal.Database.RollbackTransNow()
                MessageBox.Show("Could not Log in!" & vbCrLf & "Error on Updating Login History: " & ex.ToString, "Error Logging In", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LoginStatusProgressBar.Visible = False
                LoginStatusProgressBar.Value = 0
                LoginProgressLabel.Text = ""
                EnableLogin(True)
                Exit Sub
            End Try


            LoginStatusProgressBar.Value += 1

            LoginProgressLabel.Text = "Preloading Globals.."

            ' The user object is passed as the thread argument. IsBackground means this thread
            ' does not keep the process alive if the application exits while it is loading.
            objActiveLoginThread = New System.Threading.Thread(AddressOf BackgroundLoadGlobals)
            objActiveLoginThread.Name = "Global Object Background Load"
            objActiveLoginThread.IsBackground = True
            objActiveLoginThread.Priority = ThreadPriority.AboveNormal
            objActiveLoginThread.Start(objUser)

            ''***** If change databases then save settings
            If SettingsIndexOf(Me.ConnectionComboBox.SelectedIndex) <> _Settings.DefaultIndex Then
                ' Switching databases makes the chosen one the default for the next launch. For
                ' example, logging into settings index 2 while DefaultIndex is 0 stores 2 and
                ' rewrites the file.
                _Settings.DefaultIndex = SettingsIndexOf(Me.ConnectionComboBox.SelectedIndex)
                FENRIZALib.Shared.SaveFENRIZAAppSettings(_sSettingsPath, _Settings)
            End If

            Me.Text = strCurrentText & " - Connecting..."


            LoginStatusProgressBar.Value += 1

            LoginProgressLabel.Text = "Loading User Settings..."

            Application.DoEvents()

            Application.DoEvents()

            LoginProgressLabel.Text = "Preloading Case Information Layouts.."
            LoginProgressLabel.Refresh()

            LoginStatusProgressBar.Value += 1

            Application.DoEvents()

            Me.Text = strCurrentText & " - Connecting...."
            ' Set before the main form opens, so Shown and SetDefaultLoginPassword stop applying
            ' command-line credentials for the rest of the process.
            LoggedOnOnce = True
            Application.DoEvents()
            ' The UI thread blocks here, checking once a second until the worker thread ends; the
            ' form does not repaint meanwhile.
            While objActiveLoginThread.IsAlive
                System.Threading.Thread.Sleep(1000)
            End While
            Me.Text = strCurrentText & " - Connecting....."
            Application.UseWaitCursor = False
            ' The timeout uses the database clock, queried on each pass. If the worker stopped
            ' after a failed user-preference load, _UPLoaded stays False and this loop runs until
            ' 30 seconds have passed.
            Dim TimeStampStart As Date = CSTGlobal.DataLayer.DataBase.GetCurrentDateTime
            While _UPLoaded = False
                System.Threading.Thread.Sleep(120)
                If TimeStampStart.AddSeconds(30) < CSTGlobal.DataLayer.DataBase.GetCurrentDateTime Then
                    Exit While
                End If
            End While
            Application.DoEvents()

            Dim objMainForm As New CitationScanTransmitterInternal.frmMain

            Me.Hide()
            Application.DoEvents() 'Do this not to freeze the form

            ' ShowDialog blocks until the main form closes, and only then is the login form
            ' closed.
            objMainForm.ShowDialog()

            Me.Close()

            Exit Sub

        Catch ex As Exception
            ' Unexpected errors reset the form for another try without showing a message.
            Me.Text = strCurrentText
            LoginStatusProgressBar.Visible = False
            LoginStatusProgressBar.Value = 0
            LoginProgressLabel.Text = ""
            EnableLogin(True)
        Finally
            ' The Finally block also runs after each Exit Sub inside the Try, so the wait cursor
            ' is cleared on every path out.
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' The text boxes are made ReadOnly rather than disabled, so the Enabled state set by the
    ''' Windows-authentication checkbox survives a failed attempt.
    ''' </summary>
    Private Sub EnableLogin(ByVal pbLogin As Boolean)
        Me.PasswordTextBox.ReadOnly = Not pbLogin
        Me.UserCodeTextBox.ReadOnly = Not pbLogin
        Me.LoginButton.Enabled = pbLogin
        Me.EditDBButton.Enabled = pbLogin
        Me.CancButton.Enabled = pbLogin
        Me.WindowsAuthCheckBox.Enabled = pbLogin
        Me.ConnectionComboBox.Enabled = pbLogin
    End Sub

#Region "Class Level Declarations"

    ''' <summary>
    ''' Declared WithEvents so the Tick handler below is wired to whichever timer Load creates.
    ''' </summary>
    Private WithEvents _AutoLoginTimer As System.Windows.Forms.Timer
    Private mcolConnectionStrings As New Collection
    Private ShowForm As Boolean = True
    ''' <summary>
    ''' Shared across all instances of this form, so command-line auto-login and command-line
    ''' credentials apply only before the first successful login in the process.
    ''' </summary>
    Public Shared LoggedOnOnce As Boolean = False

#End Region

    Private Sub _AutoLoginTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _AutoLoginTimer.Tick
        ' Stopped first so the timer fires only once; DoLogin then runs inside this Tick.
        _AutoLoginTimer.Stop()
        DoLogin()
    End Sub


    Private Sub ByPassButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ByPassButton.Click
        Try
            ' LoginButton.Enabled is False while an attempt is running. DoLogin(True) accepts an
            ' empty password and forwards the bypass flag to LoginUser. Exceptions are ignored.
            If CSTGlobal.InDebugMode AndAlso LoginButton.Enabled Then
                DoLogin(True)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only settings with a non-blank connection string are listed, so a list position is mapped to
    ''' its index in _Settings. DefaultIndex is applied only when it names a listed setting.
    ''' </summary>
    Private Sub PopulateConnectionCombobox()
        Dim ConfigItem As FENRIZALib.FENRIZAAppSetting
        Me.ConnectionComboBox.Items.Clear()
        For Each ConfigItem In _Settings
            If ConfigItem.UrlOrConnectionString.Trim <> "" Then Me.ConnectionComboBox.Items.Add(ConfigItem.FriendlyName)
        Next

        For iCombo As Integer = 0 To ConnectionComboBox.Items.Count - 1
            ' If DefaultIndex names a blank or missing setting, no entry is selected and DoLogin
            ' asks the user to pick a database.
            If SettingsIndexOf(iCombo) = _Settings.DefaultIndex Then ConnectionComboBox.SelectedIndex = iCombo
        Next
    End Sub

    ''' <summary>
    ''' Uses the same non-blank filter as PopulateConnectionCombobox, and the two must stay in step.
    ''' With settings [A, blank, B], position 1 returns 2. A position with no match, such as -1, is
    ''' returned unchanged.
    ''' </summary>
    Private Function SettingsIndexOf(ByVal comboIndex As Integer) As Integer
        Dim iSetting As Integer = -1
        Dim iCombo As Integer = -1
        For Each ConfigItem As FENRIZALib.FENRIZAAppSetting In _Settings
            iSetting += 1
            If ConfigItem.UrlOrConnectionString.Trim <> "" Then
                iCombo += 1
                If iCombo = comboIndex Then Return iSetting
            End If
        Next
        Return comboIndex
    End Function

    ''' <summary>
    ''' Fills the credential boxes and is called from Load, Shown and the checkbox handler, each
    ''' call overwriting what was typed. With Windows authentication it uses the Windows user name
    ''' and an empty password. Otherwise it uses "admin" and an empty password, which command-line
    ''' arguments can override before the first login.
    ''' </summary>
    Private Sub SetDefaultLoginPassword()
        ' FOR TESTING USE DEMO DATBASE WITH AUTHORIZATIONS
        '  this shall be an INI entry


        Dim bDebugAttached As Boolean = System.Diagnostics.Debugger.IsAttached
        Dim bUseFileSettings = False

        Dim sInitUserName As String = "admin"
        Dim sInitPassword As String = ""

        If bDebugAttached And bUseFileSettings Then
            'Also if Debug Mode is attached always reset this file setting
            WindowsAuthCheckBox.Checked = False
            Me.UserCodeTextBox.Enabled = True
            Me.PasswordTextBox.Enabled = True
            Me.UserCodeTextBox.Text = "demo"
            Me.PasswordTextBox.Text = "demo"
            If _sSettingsPath.ToLower.IndexOf("\bin\debug") > 0 Then
                _sSettingsPath = System.AppDomain.CurrentDomain.BaseDirectory & "..\..\FENRIZAAppSettings.config"
            End If
            Exit Sub
        End If

        If WindowsAuthCheckBox.Checked Then
            ShowForm = False

            WindowsAuthCheckBox.Checked = True
            Me.UserCodeTextBox.Enabled = False
            Me.PasswordTextBox.Enabled = False
            Me.UserCodeTextBox.Text = CSTGlobal.GetWindowsUsername()
            Me.PasswordTextBox.Clear()

        Else
            ShowForm = True
            Me.UserCodeTextBox.Enabled = True
            Me.PasswordTextBox.Enabled = True


            ' Prefixes are matched case-insensitively, but the value keeps its case:
            ' "-User=Clerk1" yields "Clerk1". -login and -user are interchangeable, as are
            ' -password and -pass, and a later argument overrides an earlier one.
            If Not LoggedOnOnce Then
                Try
                    Dim Command As String
                    For Each Command In My.Application.CommandLineArgs

                        Dim login As String = "-login="
                        If Command.ToLower.StartsWith(login) Then
                            sInitUserName = Command.Remove(0, login.Length)
                        End If

                        login = "-user="
                        If Command.ToLower.StartsWith(login) Then
                            sInitUserName = Command.Remove(0, login.Length)
                        End If

                        login = "-password="
                        If Command.ToLower.StartsWith(login) Then
                            sInitPassword = Command.Remove(0, login.Length)
                        End If

                        login = "-pass="
                        If Command.ToLower.StartsWith(login) Then
                            sInitPassword = Command.Remove(0, login.Length)
                        End If

                    Next
                Catch ex As Exception
                End Try
            End If


            Me.UserCodeTextBox.Text = sInitUserName
            Me.PasswordTextBox.Text = sInitPassword
        End If

    End Sub

    Friend Sub ConfigureLocalData()
        Dim objDB As FENRIZADataBase

        objDB = CSTGlobal.Database
    End Sub

    ''' <summary>
    ''' Reads the settings file from the application base directory. When running from a bin\debug
    ''' folder, it reads the file two folders up instead: "C:\proj\bin\Debug\" becomes
    ''' "C:\proj\bin\Debug\..\..\FENRIZAAppSettings.config". If no settings can be opened, one
    ''' connection-string entry is created and saved, so the file exists on the next run.
    ''' </summary>
    Private Sub InitializeFENRIZAAppSettings()
        _sSettingsPath = System.AppDomain.CurrentDomain.BaseDirectory & "FENRIZAAppSettings.config"
        If _sSettingsPath.ToLower.IndexOf("\bin\debug") > 0 Then
            _sSettingsPath = System.AppDomain.CurrentDomain.BaseDirectory & "..\..\FENRIZAAppSettings.config"
        End If
        'this should be located in the base directory always
        _Settings = FENRIZALib.Shared.OpenFENRIZAAppSettings(_sSettingsPath)
        If _Settings Is Nothing Then
            'Pre-initalize values
            _Settings = New FENRIZALib.FENRIZAAppSettings
            Dim InitialSetting As New FENRIZALib.FENRIZAAppSetting
            InitialSetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.ConnectionString
            InitialSetting.FriendlyName = "CourtDev (Direct)"
            InitialSetting.UrlOrConnectionString = "Data Source=sqlserver.example;Initial Catalog=CourtDev;User ID=appuser;Password=YOUR_PASSWORD"
            _Settings.Add(InitialSetting)
            FENRIZALib.Shared.SaveFENRIZAAppSettings(_sSettingsPath, _Settings)
        End If
    End Sub

    Private Sub LaunchEditSettingsDialog()


    End Sub

    ''' <summary>
    ''' Runs on the worker thread started by DoLogin. It clears the globals and then forces each
    ''' collection to load in a fixed order by calling Count or GetAutoCompleteData. The first
    ''' failure is reported through ShowBackGroundError and stops the sequence, so later collections
    ''' are not preloaded and PreLoadComplete stays False.
    ''' </summary>
    Public Sub BackgroundLoadGlobals(ByVal pObject As Object)
        'this will preload the global objects in the background

        Try

            ' Errors while clearing are ignored, so the preload still runs.
            CSTGlobal.Globals.ClearGlobals("")
        Catch ex As Exception
        End Try

        Try
            CSTGlobal.Globals.UserPreferences.Count()

        Catch ex As Exception
            ShowBackGroundError("Could not background Load User Preferences", ex)
            Exit Sub
        End Try
        ' Set as soon as user preferences load, before the remaining collections, because this is
        ' the flag DoLogin waits on.
        _UPLoaded = True

        Try
            CSTGlobal.Globals.Queries.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Queries", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.Settings.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Settings", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.Statutes.GetAutoCompleteData("UserDefinedCode", Nothing)
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Statutes", ex)
            Exit Sub
        End Try

        Try               'Also preload the local table objects
            CSTGlobal.Globals.InstantiateFieldDefaults()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Field Defaults", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.PartyJudges.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Party Judges", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.CourtTypeJudges.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background load Court Type Judges", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.CourtTypes.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Court Types", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.Jurisdictions.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Jurisdictions", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.Lookups.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Lookups", ex)
            Exit Sub
        End Try

        Try
            CSTGlobal.Globals.DocketCodes.Count()
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Docket Codes", ex)
            Exit Sub
        End Try
        Try
            CSTGlobal.Globals.EventTypes.GetAutoCompleteData("EventTypeCode", Nothing)
        Catch ex As Exception
            ShowBackGroundError("Could not background Load Event Types", ex)
            Exit Sub
        End Try

        ' Reached only when every preload step above has succeeded.
        CSTGlobal.PreLoadComplete = True


    End Sub

    ''' <summary>
    ''' Sets the shared BackgroundErrorFired flag; no dialog is shown from the worker thread.
    ''' </summary>
    Protected Sub ShowBackGroundError(ByVal psText As String, ByVal ex As Exception)
        CSTGlobal.BackgroundErrorFired = True
    End Sub

    ''' <summary>
    ''' Read by Load to start the auto-login timer, and by DoLogin to skip the blank-field check and
    ''' authenticate like Windows authentication.
    ''' </summary>
    Public Property AutoLogin() As Boolean
        Get
            Return _AutoLogin
        End Get
        Set(ByVal value As Boolean)
            _AutoLogin = value
        End Set
    End Property
    Private _AutoLogin As Boolean = False

End Class
