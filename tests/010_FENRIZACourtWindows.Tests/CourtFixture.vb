' The tests of 010's screens share one session of the program on the SQL Server stand-in with the
' schema of 022_FENRIZACourtBusiness/src/Schema loaded (COURT_TEST_DB, else 127.0.0.1:1433): the
' data layer configured as frmLogin configures it, and the seed's administrator logged in.
Imports FENRIZA.Court.Windows
Imports System.Windows.Forms
Imports Xunit

<CollectionDefinition("Court")>
Public Class CourtCollection
    Implements ICollectionFixture(Of CourtFixture)
End Class

Public Class CourtFixture
    Implements IDisposable

    Public Shared ReadOnly Property Setting As FENRIZALib.FENRIZAAppSetting
        Get
            Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
            If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
            Return New FENRIZALib.FENRIZAAppSetting With {.UrlOrConnectionString = lConnection, .FriendlyName = "Court", .SettingsGroup = "BAY"}
        End Get
    End Property

    Public Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        ' Mono's file dialog opens on the desktop folder; where a new machine has none it first shows
        ' a message box that no test answers.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Assert.True(CourtGlobal.ConfigureDataLayer(Setting))
        Assert.NotNull(CourtGlobal.DataLayer.LoginUser("admin", "admin", True, False, False))
    End Sub

    ''' <summary>
    ''' Runs pAction and answers each message box that it shows with pAnswer, handing back the
    ''' captions and texts of those boxes in the order shown. A box answered stays visible until its
    ''' own loop ends, and a later tick can come first (a handler's DoEvents), so each box counts once.
    ''' </summary>
    Public Shared Function MessagesOf(ByVal pAction As Action, Optional ByVal pAnswer As DialogResult = DialogResult.OK) As List(Of String)
        Dim lShown As New List(Of String)
        Dim lAnswered As New HashSet(Of Form)
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If lForm.GetType.Name = "MessageBoxForm" AndAlso lForm.Visible AndAlso lAnswered.Add(lForm) Then
                                            lShown.Add(lForm.Text & ": " & CStr(lForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lForm)))
                                            lForm.DialogResult = pAnswer
                                        End If
                                    Next
                                End Sub
        lTimer.Start()
        Try
            pAction()
        Finally
            lTimer.Dispose()
        End Try
        Return lShown
    End Function

    ''' <summary>
    ''' Lets go of what the tests left open, as the test host unloads them without the program's
    ''' own exit: a window left open would be finalized there on the finalizer thread, where
    ''' hiding it waits for X11 events that only its own thread takes, and a case header's save
    ''' would wait on the main window's thread, so that the test host never ends.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CourtGlobal.HandleToMainForm = Nothing
        Dim lControls As New Stack(Of Control)(Application.OpenForms.Cast(Of Control))
        Do While lControls.Count > 0
            Dim lControl As Control = lControls.Pop
            GC.SuppressFinalize(lControl)
            For Each lChild As Control In lControl.Controls
                lControls.Push(lChild)
            Next
        Loop
    End Sub
End Class
