' Handles the application's lifecycle events. Startup turns command-line switches into shared
' global flags, makes sure the per-user local application folder and its tmp subfolder exist,
' migrates user settings once and applies optional config overrides. Shutdown empties that tmp
' folder. A network change clears connection pools and refreshes the main form. Unhandled
' exceptions are either ignored or shown, and in both cases the process keeps running.
Imports CourtGlobal
Imports FENRIZA.DradaNo
Imports FENRIZALib

Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            Dim blnAvail As Boolean = e.IsNetworkAvailable
            ' Pools are cleared only when the network comes back and a data layer exists, so
            ' pooled connections opened before the outage are not handed out again.
            If e.IsNetworkAvailable AndAlso (DataLayer IsNot Nothing) Then
                CourtGlobal.Globals.Database.ClearConnectionPools()
            End If
            ' The shared flag is set before the main form is told to reload, so its handler sees
            ' the new state.
            NetworkAvailable = e.IsNetworkAvailable
            If (HandleToMainForm IsNot Nothing) Then
                HandleToMainForm.LoadChangeHandler(Nothing)
            End If
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            ' Both the enumeration and each delete are wrapped. A missing folder ends cleanup
            ' quietly, and a locked file is skipped without stopping the remaining deletes.
            Try
                ' delete everything from the tmp folder
                For Each strFile As String In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FENRIZACourt\tmp\", "*.*")
                    Try
                        IO.File.Delete(strFile)
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Any exception here is swallowed, so a failure partway through skips the later steps
            ' and startup still continues.
            Try
                ' Contains compares whole arguments exactly and case-sensitively, so "-H" or
                ' "-user=NAME" would not match any check in this handler.
                If e.CommandLine.Contains("-?") OrElse e.CommandLine.Contains("/?") OrElse e.CommandLine.Contains("-h") OrElse e.CommandLine.Contains("-help") Then
                    InfoBox.ShowInfoBox(My.Application.Info.ProductName & " v" & My.Application.Info.Version.ToString & " Command Line Args: " & vbCrLf & _
                        "-?,/?,-help - this Help" & vbCrLf & _
                        "-autologin - Attempt to Automatically log in with whatever user/pass is in the box" & vbCrLf & _
                        "-ignoredbversion - bypass database version check" & vbCrLf & _
                        "-noerrordialog - show no ""ShowError"" dialog boxes" & vbCrLf & _
                         "-password=PASSWORD - Set the startup content of the password box" & vbCrLf & _
                         "-user=USERNAME - Set the startup user name" & vbCrLf & _
                        "-test - Show the Test Version indicator" & vbCrLf & _
                        "---", _
                        "Command Line Help for " & My.Application.Info.ProductName)
                    ' Cancel stops the application from going on after the help box, but the rest
                    ' of this handler still runs.
                    e.Cancel = True
                End If
                If e.CommandLine.Contains("-noerrordialog") Then
                    NoErrorDialog = True
                End If
                InDebugMode = Debugger.IsAttached
                If e.CommandLine.Contains("-debug") Then
                    InDebugMode = True
                End If

                If e.CommandLine.Contains("-test") Then
                    IsTestVersion = True
                    ' A postfix of "BETA" becomes "BETA/TEST", while an empty postfix becomes
                    ' "TEST".
                    If (FENRIZA.Court.Business.DataLayerVersion.VersionPostfix <> "") Then
                        FENRIZA.Court.Business.DataLayerVersion.VersionPostfix &= "/TEST"
                    Else
                        FENRIZA.Court.Business.DataLayerVersion.VersionPostfix &= "TEST"
                    End If
                End If

                ' this ensures the application folder and its tmp folder exist in LocalAppData
                If System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FENRIZACourt\") = False Then
                    System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FENRIZACourt")
                End If
                If System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FENRIZACourt\tmp\") = False Then
                    System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FENRIZACourt\tmp")
                End If

                ' The flag is cleared and saved in the same block as Upgrade, so the migration
                ' runs on one start only.
                If My.MySettingsProperty.Settings.CallUpgrade = True Then
                    ' run the upgrade code
                    My.MySettingsProperty.Settings.Upgrade()
                    My.MySettingsProperty.Settings.CallUpgrade = False
                    ' A printer whose stored raw paper size converts to 0 has its name blanked.
                    ' The following Save then persists these blanks together with the cleared
                    ' flag.
                    If CIntFromObj(My.MySettingsProperty.Settings.CheckPrinterRawPaperSize) = 0 Then My.MySettingsProperty.Settings.CheckPrinter = ""
                    If CIntFromObj(My.MySettingsProperty.Settings.LabelPrinterRawPaperSize) = 0 Then My.MySettingsProperty.Settings.LabelPrinter = ""
                    My.MySettingsProperty.Settings.Save()
                End If

                Dim str As String

                str = System.Configuration.ConfigurationManager.AppSettings("Force32BitScanning")
                ' The variable starts at the current global value. The global is reassigned only
                ' when the setting parses as a boolean such as "true" or "False", so a missing or
                ' malformed value leaves the default in place.
                Dim blnForce32BitScanning As Boolean = FENRIZA.Court.Business.cGlobal.Force32BitScanning
                If Boolean.TryParse(str, blnForce32BitScanning) Then
                    FENRIZA.Court.Business.cGlobal.Force32BitScanning = blnForce32BitScanning
                End If

                str = System.Configuration.ConfigurationManager.AppSettings("PDFViewerDisplayToolbar")
                Dim blnDisplayToolbar As Boolean = FENRIZA.Court.CourtControls.CefBrowser.DisplayToolbar
                If Boolean.TryParse(str, blnDisplayToolbar) Then
                    FENRIZA.Court.CourtControls.CefBrowser.DisplayToolbar = blnDisplayToolbar
                End If

            Catch ex As Exception
            End Try
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' ignore "Invalid End Edit Call" error
            If e.Exception.ToString.IndexOf("FinishEditing(Boolean cancel)") > -1 Then
                ' stay running
                e.ExitApplication = False
                Exit Sub
            End If

            ' Every other exception goes to ShowError, and the application is kept alive
            ' afterwards as well.
            ShowError(e.Exception, "")
            ' stay running
            e.ExitApplication = False
        End Sub

    End Class
End Namespace
