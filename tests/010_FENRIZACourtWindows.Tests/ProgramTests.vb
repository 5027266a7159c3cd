' Tests of the main program's start, through its own MyApplication.
Imports System.Collections.ObjectModel
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class ProgramTests

    ''' <summary>
    ''' Runs the application's private Startup handler by reflection on a new MyApplication, passing
    ''' args as the command line, so the start-up code runs without calling Run or opening the main
    ''' window.
    ''' </summary>
    Private Shared Sub Startup(ParamArray args() As String)
        Dim app As New FENRIZA.Court.Windows.My.MyApplication
        GetType(FENRIZA.Court.Windows.My.MyApplication).GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, {app, New ApplicationServices.StartupEventArgs(New ReadOnlyCollection(Of String)(args))})
    End Sub

    <Fact>
    Public Sub StartupSwitchesAndTheSettingsUpgrade()
        ' The postfix and the shared Default settings are changed by start-up, so the original
        ' postfix is kept here for the Finally to put back.
        Dim postfix As String = FENRIZA.Court.Business.DataLayerVersion.VersionPostfix
        Dim s As FENRIZA.Court.Windows.My.MySettings = FENRIZA.Court.Windows.My.MySettings.Default
        s.CallUpgrade = True
        s.CheckPrinter = "Checks" : s.CheckPrinterRawPaperSize = 0
        Try
            Startup("-test", "-noerrordialog")
            Assert.True(CourtGlobal.IsTestVersion)
            Assert.True(CourtGlobal.NoErrorDialog)
            ' With an empty postfix the expected value is "TEST"; with a postfix such as "X" it is
            ' "X/TEST".
            Assert.Equal(If(postfix = "", "TEST", postfix & "/TEST"), FENRIZA.Court.Business.DataLayerVersion.VersionPostfix)
            ' The upgrade runs once: a printer without a paper size is cleared, and the next start keeps what is set.
            Assert.False(s.CallUpgrade)
            Assert.Equal("", s.CheckPrinter)
            s.CheckPrinter = "Checks"
            ' A second start with no switches: CallUpgrade is now False, so the printer set just
            ' before must survive.
            Startup()
            Assert.Equal("Checks", s.CheckPrinter)
        Finally
            ' The globals are process-wide and later tests in the collection start from them, so
            ' they are put back even when an assertion fails.
            FENRIZA.Court.Business.DataLayerVersion.VersionPostfix = postfix
            CourtGlobal.IsTestVersion = False
            CourtGlobal.NoErrorDialog = False
        End Try
    End Sub

End Class
