' Holds the court client's process-wide state in one module: the data layer, the active connection
' setting, the main form, and a set of flags and counters that other code reads and sets through
' properties. ConfigureDataLayer must run first. It builds the CourtDataLayer from a setting,
' picks the settings group and wires up exception display. Only after it succeeds do Database,
' Globals, Settings, Rights and CurrentUser have something to return. Errors flow into ShowError,
' which rolls back and logs once preload is done, then builds a detailed report for the shared
' error dialog. Helpers also open chooser dialogs, walk control parents up to the main form, and
' gather memory and assembly diagnostics.
Imports System.Drawing.Printing
Imports FENRIZALib
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Runtime.CompilerServices

Partial Public Module CourtGlobal

    ''' <summary>
    ''' Everything database-related in this module goes through this instance. It stays Nothing
    ''' until ConfigureDataLayer succeeds, and Database, Rights and CurrentUser dereference it
    ''' without a check.
    ''' </summary>
    Private _DataLayer As CourtDataLayer = Nothing
    Private _LogItems As New ArrayList
    Private _NetworkAvailable As Boolean = True
    Private _HandleToMainForm As frmMain = Nothing
    Private _ActiveSetting As FENRIZALib.FENRIZAAppSetting
    Private _LoadCount As Int32 = 0
    Private _WarningCount As Int32 = 0
    Private _ErrorCount As Int32 = 0
    Private _PreLoadComplete As Boolean = False
    Private _InfoCount As Int32 = 0
    Private _noErrorDialog As Boolean = False
    Private _SuppressBGUIUpdates As Boolean = False
    Private _BackgroundErrorFired As Boolean = False
    Private _InDebugMode As Boolean = False
    Private _IsTestVersion As Boolean = False
    Private _parser As New FENRIZALib.FENRIZAParser(False, False)
    Private _MemoryImage As Bitmap = Nothing

    Private WithEvents _GlobalPrintDocument As PrintDocument = Nothing

    Public Event LogItemAdded As LogItemAddedEventHandler
    ''' <summary>
    ''' These three delegates are bound to the current main form's handlers in the HandleToMainForm
    ''' setter and are cleared whenever that form changes.
    ''' </summary>
    Private _delLoadChangeHandler As delegateTypeLoadChangeHandler = Nothing
    Private _delTransChangeHandler As delegateTypeTransChangeHandler = Nothing
    Private _delSetWarningStatusText As delegateTypeSetWarningStatusText = Nothing

    Private WithEvents _SigPlusNET1 As Topaz.SigPlusNET = Nothing
    Private WithEvents _SigPlusNET2ForImaging As Topaz.SigPlusNET = Nothing

    ''' <summary>
    ''' Shows the template chooser for the given court type and statute modally. Any result other
    ''' than OK yields Nothing, and the form is disposed on both paths before returning.
    ''' </summary>
    Public Function SelectTemplateDelegate(ByVal courtTypeID As Integer, ByVal statuteID As Integer) As FENRIZA.Court.Business.cSentenceTemplate

        Dim f As New frmSentenceTemplateChooser(courtTypeID, statuteID)
        If f.ShowDialog <> DialogResult.OK Then
            f.Dispose()
            Return Nothing
        Else
            Dim t As Business.cSentenceTemplate = f.GetSelectedTemplate
            f.Dispose()
            Return t
        End If

    End Function

    Public Function SelectPartyAttorneyDelegate() As Integer
        ' The "ATT" argument is passed to the party search form. The Using block disposes the form
        ' even on the early Return inside it.
        Using frm = New frmSearchParty("", "ATT")
            Dim p As Business.cBaseParty
            If frm.ShowDialog() = DialogResult.OK Then
                p = frm.Party
                If Not p Is Nothing Then
                    Return p.PartyID
                End If
            End If
            ' Zero means the dialog was cancelled or returned no party; callers get no other
            ' signal.
            Return 0

        End Using
    End Function

    ''' <summary>
    ''' The field is created when the module loads, so this getter builds a replacement only if the
    ''' field has been set to Nothing.
    ''' </summary>
    Private ReadOnly Property Parser() As FENRIZALib.FENRIZAParser
        Get
            If _parser Is Nothing Then
                _parser = New FENRIZALib.FENRIZAParser(True, False)
            End If
            Return _parser
        End Get
    End Property

    Property LoadCount() As Int32
        Get
            Return _LoadCount
        End Get
        Set(ByVal value As Int32)
            _LoadCount = value
        End Set
    End Property

    Property SuppressBGUIUpdates() As Boolean
        Get
            Return _SuppressBGUIUpdates
        End Get
        Set(ByVal value As Boolean)
            _SuppressBGUIUpdates = value
        End Set
    End Property

    Property BackgroundErrorFired() As Boolean
        Get
            Return _BackgroundErrorFired
        End Get
        Set(ByVal value As Boolean)
            _BackgroundErrorFired = value
        End Set
    End Property

    Property PreLoadComplete() As Boolean
        Get
            Return _PreLoadComplete
        End Get
        Set(ByVal value As Boolean)
            _PreLoadComplete = value
        End Set
    End Property

    Property NoErrorDialog() As Boolean
        Get
            Return _noErrorDialog
        End Get
        Set(ByVal value As Boolean)
            _noErrorDialog = value
        End Set
    End Property

    ''' <summary>
    ''' Shortcut to DataLayer.DataBase, so it fails if called before ConfigureDataLayer has set the
    ''' data layer.
    ''' </summary>
    Public ReadOnly Property Database() As FENRIZADataBase
        Get
            Return DataLayer.DataBase
        End Get
    End Property

    Public Property HandleToMainForm() As frmMain
        Get
            Return _HandleToMainForm
        End Get
        Set(ByVal value As frmMain)
            ' The old delegates are cleared first, so setting Nothing leaves no bindings to a
            ' previous form. A non-null form then supplies fresh handlers.
            _HandleToMainForm = value
            _delLoadChangeHandler = Nothing
            _delTransChangeHandler = Nothing
            _delSetWarningStatusText = Nothing
            If Not value Is Nothing Then
                _delLoadChangeHandler = AddressOf value.LoadChangeHandler
                _delTransChangeHandler = AddressOf value.TransChangeHandler
                _delSetWarningStatusText = AddressOf value.SetWarningStatusText
            End If
            ' Also registers the form as the main form of the application framework's context.
            My.Application.ApplicationContext.MainForm = value
        End Set
    End Property

    ''' <summary>
    ''' Walks up the Parent chain recursively until a frmMain is found. A control with no frmMain
    ''' ancestor yields Nothing. Example: a text box inside a panel on frmMain returns that frmMain
    ''' after two steps.
    ''' </summary>
    Public Function RetrieveParentFrmMain(ByVal child As Control) As frmMain
        If Not child.Parent Is Nothing Then
            If TypeOf (child.Parent) Is frmMain Then
                Return child.Parent
            Else
                Return RetrieveParentFrmMain(child.Parent)
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Property NetworkAvailable() As Boolean
        Get
            Return _NetworkAvailable
        End Get
        Set(ByVal value As Boolean)
            _NetworkAvailable = value
        End Set
    End Property

    Public Property InDebugMode() As Boolean
        Get
            Return _InDebugMode
        End Get
        Set(ByVal value As Boolean)
            _InDebugMode = value
            ' The flag is mirrored into DradaNo.StaticInfo so the shared library sees the same
            ' mode, and the main form, if one is set, refreshes which debug items are visible.
            DradaNo.StaticInfo.InDebugMode = value
            If HandleToMainForm IsNot Nothing Then
                HandleToMainForm.SetDebugModeVisibility()
            End If
        End Set
    End Property

    Public Property IsTestVersion() As Boolean
        Get
            Return _IsTestVersion
        End Get
        Set(ByVal value As Boolean)
            _IsTestVersion = value
        End Set
    End Property

    Public Property ActiveSetting() As FENRIZALib.FENRIZAAppSetting
        Get
            Return _ActiveSetting
        End Get
        Set(ByVal value As FENRIZALib.FENRIZAAppSetting)
            _ActiveSetting = value
        End Set
    End Property

    Public Property DataLayer() As CourtDataLayer
        Get
            Return _DataLayer
        End Get
        Set(value As CourtDataLayer)
            _DataLayer = value
        End Set
    End Property

    ''' <summary>
    ''' Settings and CourtKeys read the shared globals object directly, not through the DataLayer
    ''' instance.
    ''' </summary>
    Public ReadOnly Property Settings() As Business.cSettings
        Get
            Return CourtDataLayer.GlobalsShared.Settings
        End Get
    End Property
    Public ReadOnly Property CourtKeys() As Business.cCommandMaps
        Get
            Return CourtDataLayer.GlobalsShared.CommandMaps
        End Get

    End Property

    ''' <summary>
    ''' Rights and CurrentUser need DataLayer to be set; neither checks for Nothing.
    ''' </summary>
    Friend ReadOnly Property Rights() As FENRIZALib.FENRIZARights
        Get
            Return DataLayer.CurrentUser.Rights
        End Get
    End Property

    Public ReadOnly Property Globals() As Business.cGlobal
        Get
            ' This is the only accessor here that tolerates a missing data layer, returning
            ' Nothing. ShowError relies on that to do nothing before configuration.
            If DataLayer IsNot Nothing Then Return CourtDataLayer.GlobalsShared
            Return Nothing
        End Get
    End Property

    Friend ReadOnly Property CurrentUser() As FENRIZALib.FENRIZAUser
        Get
            Return DataLayer.CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' An exception whose response is InformUser is only logged as a warning, with no dialog. Any
    ''' other response opens the modal exception form.
    ''' </summary>
    Public Sub DisplayCourtException(ByVal title As String, ByVal msgType As Business.CourtException.MessageType, ByVal ex As Business.CourtException)

        If ex.Response = Business.CourtException.ResponseType.InformUser Then
            LogMessage(title, ex, TraceEventType.Warning, False)
        Else
            Using frm As CourtControls.frmExceptionMessage = New CourtControls.frmExceptionMessage(title, msgType, ex)
                ' The wait cursor is turned off first so the modal dialog does not appear with a
                ' busy cursor.
                Application.UseWaitCursor = False
                frm.ShowDialog()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Overload for a plain message with no exception object; the message type defaults to Error.
    ''' </summary>
    Public Sub DisplayCourtException(ByVal title As String, ByVal message As String, Optional ByVal msgType As Business.CourtException.MessageType = Business.CourtException.MessageType.Error)
        Using frm As CourtControls.frmExceptionMessage = New CourtControls.frmExceptionMessage(title, message, msgType)
            Application.UseWaitCursor = False
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' this is the global Error Handling Routine.  ShowError is called from everywhere
    ''' </summary>
    ''' <remarks>this global sub uses FENRIZAControlGlobal.dll ShowError</remarks>
    Friend Sub ShowError(ByVal ex As Exception, Optional ByVal messageText As String = "")

        ' Nothing at all happens when there is no data layer yet (Globals is Nothing) or when the
        ' globals object asks to suppress errors.
        If Globals IsNot Nothing AndAlso Not Globals.DontShowError Then
            If PreLoadComplete Then
                ' Only after preload is complete is the open transaction rolled back and the error
                ' logged.
                Database.RollbackTransNow()
                LogMessage(ex.Message, ex, TraceEventType.Error, True)
            End If
            Application.UseWaitCursor = False
            Try
                Dim additionalInfoSb As New System.Text.StringBuilder

                ' For type-load failures the outer message says little, so each loader exception
                ' is appended, separated by "---", to name what failed to load.
                If TypeOf ex Is System.Reflection.ReflectionTypeLoadException Then
                    For Each typeLoadException As System.Exception In CType(ex, System.Reflection.ReflectionTypeLoadException).LoaderExceptions
                        additionalInfoSb.Append(vbCrLf)
                        additionalInfoSb.Append(String.Format("LoaderException: {0}{1}{2}",
                            typeLoadException.ToString, vbCrLf, "---"))
                    Next
                End If

                ' With NoErrorDialog set, the report is neither built nor shown, but the rollback
                ' and logging above still happen.
                If Not NoErrorDialog Then
                    additionalInfoSb.Append(vbCrLf)
                    ' The time comes from the database, shown both as returned and converted to
                    ' UTC.
                    Dim dt As Date = DataLayer.DataBase.GetCurrentDateTime
                    additionalInfoSb.Append("Error Time: " & dt.ToString & " UTC: " & dt.ToUniversalTime().ToString)
                    If PreLoadComplete Then
                        additionalInfoSb.Append(vbCrLf)
                        additionalInfoSb.Append(GetAppInfoText())
                    End If
                    Dim loginHistoryId As Integer = 0
                    Dim errorReportNumber As String = ""
                    ' With no data layer or no user, the ID stays 0 and the report number is built
                    ' from 0.
                    If DataLayer IsNot Nothing AndAlso CurrentUser IsNot Nothing Then
                        loginHistoryId = CurrentUser.LoginHistoryID
                    End If
                    errorReportNumber = New FENRIZALib.ErrorReportNumber(loginHistoryId).ToBase36String

                    Dim UseOutlookEMail As Boolean = True
                    ' If settings cannot be read, the e-mail option keeps its default of True
                    ' instead of aborting the report.
                    Try
                        UseOutlookEMail = Settings.UseOutlookEMail
                    Catch
                    End Try

                    Dim errInfo As New DradaNo.cErrorInfo
                    errInfo.County = Globals.Settings.CountyName
                    errInfo.Product = "Benchmark Client"
                    errInfo.Database = "(Live or Test)  " & Database.DatabaseName
                    errInfo.Version = Application.ProductVersion

                    DradaNo.FENRIZAControlGlobal.ShowError(ex, additionalInfoSb.ToString,
                        errorReportNumber, Settings.ErrorEmailToAddresses, Settings.ErrorEmailCCAddresses,
                        messageText, UseOutlookEMail, errInfo)
                End If

            Catch ex2 As System.Exception
                ' If building or showing the report fails, both exceptions are dumped into a plain
                ' message box so the original error is still seen.
                If Not NoErrorDialog Then

                    MessageBox.Show(ex.ToString & vbCrLf & "--" & ex2.ToString,
                        "Fatal Error ShowError Could Not Show", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' This overload for Win32 exceptions always logs. It skips the Globals and preload checks,
    ''' passes an empty report number and message text, and attempts the dialog regardless of
    ''' NoErrorDialog.
    ''' </summary>
    Friend Sub ShowError(ByRef ex As ComponentModel.Win32Exception)
        LogMessage(ex.Message, ex, TraceEventType.Error, False)

        Try
            Dim UseOutlookEMail As Boolean = True
            Try
                UseOutlookEMail = Settings.UseOutlookEMail
            Catch
            End Try

            Dim dt As Date = DataLayer.DataBase.GetCurrentDateTime

            Dim errInfo As New DradaNo.cErrorInfo
            errInfo.County = Globals.Settings.CountyName
            errInfo.Product = "Benchmark Client"
            errInfo.Database = "(Live or Test)" & Database.DatabaseName
            errInfo.Version = Application.ProductVersion

            DradaNo.FENRIZAControlGlobal.ShowError(ex, vbCrLf & "Error Time: " & dt.ToString & " UTC: " & dt.ToUniversalTime().ToString & vbCrLf & GetAppInfoText, "",
                Settings.ErrorEmailToAddresses, Settings.ErrorEmailCCAddresses, "", UseOutlookEMail, errInfo)
        Catch ex2 As Exception
            ' Same last-resort fallback as the other overload: both exceptions are shown together.
            MessageBox.Show(ex.ToString & vbCrLf & "--" & ex2.ToString, "Fatal Error ShowError Could Not Show", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Reads .NET CLR performance counters for this process and returns them as lines of text; any
    ''' exception yields an empty string. The instance name is the assembly full name up to its
    ''' first comma, so "CourtApp, Version=..., Culture=..." gives "CourtApp".
    ''' </summary>
    Public Function GetCLRMemoryStats() As String

        Try
            Dim sb As New System.Text.StringBuilder
            Dim assemblyName As String = _
         Reflection.Assembly.GetExecutingAssembly.GetName.ToString.Substring(0, _
         Reflection.Assembly.GetExecutingAssembly.GetName.ToString.IndexOf(","))

            Dim instanceName As String = assemblyName
            ' Under the debugger hosting process the instance carries a ".vshost" suffix, so that
            ' name is tried when the plain one is absent.
            If Not PerformanceCounterCategory.InstanceExists(instanceName, ".NET CLR Memory") Then
                instanceName &= ".vshost"
            End If

            ' If neither instance name exists, both the memory and networking sections are skipped
            ' and an empty string is returned.
            If PerformanceCounterCategory.InstanceExists(instanceName, ".NET CLR Memory") Then
                Dim dotNetPerformanceCounter As PerformanceCounter = _
                    New PerformanceCounter(".NET CLR Memory", "# Bytes in all heaps", instanceName)
                sb.AppendLine("Total Heap Size: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                ' Each counter is disposed right after its single read, before the variable is
                ' reused for the next counter.
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "# GC Handles", instanceName)
                sb.AppendLine("# GC Handles: " & dotNetPerformanceCounter.RawValue.ToString)
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "Gen 0 Heap Size", instanceName)
                sb.AppendLine("Gen 0 Heap Size: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "Gen 1 Heap Size", instanceName)
                sb.AppendLine("Gen 1 Heap Size: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "Gen 2 Heap Size", instanceName)
                sb.AppendLine("Gen 2 Heap Size: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "Large Object Heap size", instanceName)
                sb.AppendLine("Large Object Heap size: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "Finalization Survivors", instanceName)
                sb.AppendLine("Finalization Survivors: " & dotNetPerformanceCounter.RawValue.ToString)
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "Allocated Bytes/sec", instanceName)
                sb.AppendLine("Allocated Bytes/sec: " & dotNetPerformanceCounter.RawValue.ToString("0.0"))
                dotNetPerformanceCounter.Dispose()

                dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Memory", "% Time in GC", instanceName)
                sb.AppendLine("% Time in GC: " & dotNetPerformanceCounter.NextValue.ToString("0.0") & "%")
                dotNetPerformanceCounter.Dispose()

                Dim IsNetworkingInstance As Boolean = True
                ' The networking category may be registered under the plain assembly name even
                ' when the memory category used the ".vshost" name. The plain name is therefore
                ' tried before dropping the network figures.
                If Not PerformanceCounterCategory.InstanceExists(instanceName, ".NET CLR Networking") Then
                    If PerformanceCounterCategory.InstanceExists(assemblyName, ".NET CLR Networking") Then
                        instanceName = assemblyName
                    Else
                        IsNetworkingInstance = False
                    End If
                End If

                If IsNetworkingInstance Then
                    dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Networking", "Bytes Received", instanceName)
                    sb.AppendLine("Network Bytes Received: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                    dotNetPerformanceCounter.Dispose()

                    dotNetPerformanceCounter = New PerformanceCounter(".NET CLR Networking", "Bytes Sent", instanceName)
                    sb.AppendLine("Network Bytes Sent: " & StringUtils.FormatBytes(dotNetPerformanceCounter.RawValue))
                    dotNetPerformanceCounter.Dispose()
                End If
            End If

            Return sb.ToString

        Catch ex As System.Exception
            'Debug/Breakpoint here to examine exceptions.
            'There is often a "Category does not exist" thrown when reading these counters - 
            'typically, the category that doesn't exist is the "0" appdomain for the exe.
        End Try

        Return ""
    End Function

    Public Function GetWindowsUsername() As String

        Dim sName As String

        sName = My.User.Name

        If sName.IndexOf("\") > 0 Then
            sName = sName.Substring(sName.IndexOf("\") + 1)
        End If

        Return sName

    End Function

    ''' <summary>
    ''' Collects file paths of loaded assemblies, skipping any whose Location is blank, by joining
    ''' them with "*" and splitting again. The first path found gets no leading separator, so the
    ''' array does not start with an empty element.
    ''' </summary>
    Public Function GetAssemblyNames() As String()

        Try
            Dim iAssemblies As Integer = My.Application.Info.LoadedAssemblies.Count

            Dim iAssembliesSearched As Integer = 0
            Dim iAssembliesFound As Integer = 0

            Dim sb As New System.Text.StringBuilder
            For Each sAssembly As System.Reflection.Assembly In My.Application.Info.LoadedAssemblies
                Dim sLocation As String = sAssembly.Location.Trim
                If sLocation <> "" Then
                    sb.Append(IIf(iAssembliesFound > 0, "*", "").ToString + sLocation)
                    iAssembliesFound += 1
                End If

                iAssembliesSearched += 1
            Next

            Return Split(sb.ToString, "*")

        Catch ex As System.Exception
            ' Any failure while enumerating is rethrown unchanged to the caller.
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Opens whatsnew.txt from the folder of the executing assembly in Notepad.
    ''' </summary>
    Public Sub ShowWhatsNew()
        Dim dllLoc = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim dllPath As String = IO.Path.GetDirectoryName(dllLoc)
        Dim textFilePath As String = dllPath & "\whatsnew.txt"

        Process.Start("notepad.exe", textFilePath)
    End Sub


    Friend Sub ConfigureLocalData()

    End Sub


    ''' <summary>
    ''' Returns True only when a direct database connection was opened and the data layer fully set
    ''' up. Connection failures show a message and return False, while a missing settings group ends
    ''' the process.
    ''' </summary>
    Friend Function ConfigureDataLayer(ByVal pSetting As FENRIZALib.FENRIZAAppSetting) As Boolean

        Try
            _ActiveSetting = pSetting

            ' A remoting setting throws here. The outer Catch then finds Globals still Nothing, so
            ' it shows a message box and the ShowError call does nothing; the function returns
            ' False.
            If _ActiveSetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.ConnectToRemotingService Then
                Throw New ArgumentException("Remoting/WCF connections are no longer supported. Please use a direct connect.")
            Else

                Try
                    ' Each known connection failure gets its own caption. Any failure returns
                    ' False before DataLayer is assigned, so it keeps its previous value.
                    DataLayer = New CourtDataLayer(True, pSetting.UrlOrConnectionString, False, 0)

                Catch ex_dbConnectNotOpened As FENRIZADataBase.DbConnectionFailureException
                    MsgBox(ex_dbConnectNotOpened.Message, MsgBoxStyle.Exclamation, "Database Connection Error")
                    Return False

                Catch ex_connectToNonCourtwareDataBase As FENRIZADataBase.NotCourtDatabaseException
                    MsgBox(ex_connectToNonCourtwareDataBase.Message, MsgBoxStyle.Exclamation, "Not a Benchmark Database")
                    Return False

                Catch ex_other As Exception
                    MsgBox(ex_other.Message, MsgBoxStyle.Exclamation, "Database Connection Error")
                    Return False
                End Try

                DataLayer.Tag = "Standard Direct Connect Datalayer"

                ' The value "FENRIZA", in any letter case, is treated as an unset placeholder: the
                ' app shows a warning and terminates with End rather than returning.
                If pSetting.SettingsGroup.ToUpper = "FENRIZA" Then
                    MsgBox("Settings Group in ptgappsettings has not been set, please set it to the correct county name before logging in!", _
                    MsgBoxStyle.Exclamation, "Settings Group not set")
                    End
                End If

                ' A blank group falls back to CountyName from the application settings. If that is
                ' empty too, the process ends just below.
                If pSetting.SettingsGroup.Trim <> "" Then
                    DataLayer.SettingsGroup = pSetting.SettingsGroup
                Else : DataLayer.SettingsGroup = My.Settings.CountyName
                End If

                If DataLayer.SettingsGroup = "" Then
                    MessageBox.Show("No Settings Group Specified in FENRIZA App settings or app.config!", "No Settings Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End If

                DataLayer.DataBase.EnableTransactionHandling = True

                ' From here on, CourtException shows its messages through DisplayCourtException,
                ' so court exceptions raised elsewhere route through this module's dialogs.
                Business.CourtException.delDisplayMessage = AddressOf DisplayCourtException

                ' Runs only after the data layer, settings group, transaction handling and
                ' exception hook are all in place.
                InitializeCourtModules()
                Try
                    ' The file is looked up relative to the current working directory. Read errors
                    ' are ignored because only the version date string depends on it.
                    If System.IO.File.Exists("CourtVerDate.txt") Then
                        DataLayer.VerDateString = System.IO.File.ReadAllText("CourtVerDate.txt").Trim
                    End If
                Catch ex As Exception
                    'throw the error away, just want to set the version datestring which is used by SCP 
                End Try
            End If

        Catch ex As Exception
            ' If the data layer was never set, ShowError stays silent, so this message box is the
            ' only notice; otherwise ShowError reports the error.
            If Globals Is Nothing Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Database Connection Error")
            End If
            ShowError(ex)
            Return False
        End Try

        Return True
    End Function

End Module
