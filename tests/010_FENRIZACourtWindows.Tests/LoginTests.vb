' The login through frmLogin, as frmMain shows it: the database version check, a wrong password
' and the seed's administrator.
Imports System.Windows.Forms
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Drives frmLogin against the test database, the way the main window shows it. Each test first
''' writes FENRIZAAppSettings.config at the base directory so the login's connection list holds the
''' fixture's setting, named Court. It then fills the user code and password, calls DoLogin and
''' collects the messages shown through CourtFixture.MessagesOf. SetAppMinVersion rewrites the
''' AppMinVersion row of tblSetting, so the version check can be made to fail and then be set back.
''' Sharing the xUnit "Court" collection keeps these tests from running alongside the others that
''' use the same database and CourtGlobal state.
''' </summary>
<Collection("Court")>
Public Class LoginTests

    Private Shared Sub SetAppMinVersion(ByVal pVersion As String)
        ' Only an existing AppMinVersion row is updated. If that row were absent the UPDATE would
        ' change nothing, and the version test would not see its message.
        Dim lCmd = CourtGlobal.Database.GetCommand("UPDATE tblSetting SET SettingValue = @Version WHERE SettingKey = 'AppMinVersion'")
        lCmd.Parameters.Add(CourtGlobal.Database.Param("@Version", pVersion))
        CourtGlobal.Database.ExecuteNonQuery(lCmd)
    End Sub

    <Fact>
    Public Sub AConnectionListedAfterOneWithNoConnectionStringIsTheOneLoggedInto()
        ' The list leaves out the first, blank connection; the stored default names the second.
        Dim lSettings As New FENRIZALib.FENRIZAAppSettings With {.DefaultIndex = 1}
        ' DefaultIndex 1 counts this blank entry, so the default must still land on Court once the
        ' list has dropped it.
        lSettings.Add(New FENRIZALib.FENRIZAAppSetting With {.FriendlyName = "Retired", .SettingsGroup = "BAY"})
        lSettings.Add(CourtFixture.Setting)
        FENRIZALib.Shared.SaveFENRIZAAppSettings(AppDomain.CurrentDomain.BaseDirectory & "FENRIZAAppSettings.config", lSettings)
        Using lLogin As New frmLogin
            lLogin.Show()
            Assert.Equal("Court", lLogin.cboConnection.Text)
            lLogin.txtUserCode.Text = "admin"
            lLogin.txtPassword.Text = "admin"
            Assert.Empty(CourtFixture.MessagesOf(Sub() lLogin.DoLogin()))
            Assert.Equal(DialogResult.OK, lLogin.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub VersionCheckWrongPasswordAndTheAdministratorsLogin()
        ' The login offers the connections of FENRIZAAppSettings.config at the program's base directory: here, the test database.
        Dim lSettings As New FENRIZALib.FENRIZAAppSettings
        lSettings.Add(CourtFixture.Setting)
        FENRIZALib.Shared.SaveFENRIZAAppSettings(AppDomain.CurrentDomain.BaseDirectory & "FENRIZAAppSettings.config", lSettings)
        Using lLogin As New frmLogin
            lLogin.Show()
            Assert.Equal("Court", lLogin.cboConnection.Text)
            lLogin.txtUserCode.Text = "admin"

            SetAppMinVersion("99.0.0.0")
            Try
                lLogin.txtPassword.Text = "admin"
                Dim lShown = CourtFixture.MessagesOf(Sub() lLogin.DoLogin())
                Assert.StartsWith("Old Benchmark Version: This Database Requires CourtWin 99.0.0.0 or later", Assert.Single(lShown))
                ' A failed version check leaves the global data layer unset.
                Assert.Null(CourtGlobal.DataLayer)
            Finally
                Assert.True(CourtGlobal.ConfigureDataLayer(CourtFixture.Setting))
                SetAppMinVersion("0.0.0.0")
            End Try

            lLogin.txtPassword.Text = "wrong"
            Assert.Equal({"Invalid Login: You have entered either an invalid login or an invalid password.  Please try again."}, CourtFixture.MessagesOf(Sub() lLogin.DoLogin()))
            ' A refused login must not close the dialog with OK. The same form is reused for the
            ' correct password next.
            Assert.NotEqual(DialogResult.OK, lLogin.DialogResult)

            lLogin.txtPassword.Text = "admin"
            Assert.Empty(CourtFixture.MessagesOf(Sub() lLogin.DoLogin()))
            Assert.Equal(DialogResult.OK, lLogin.DialogResult)
            Assert.Equal("admin", CourtGlobal.DataLayer.CurrentUser.UserLogin, ignoreCase:=True)
        End Using
    End Sub

End Class
