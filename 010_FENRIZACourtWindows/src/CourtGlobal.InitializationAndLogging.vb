' Wires the application's UI-side callbacks into the shared data, business and control libraries,
' and provides logging, diagnostic text, audit viewers and grid/toolbar helpers.
' InitializeCourtModules gives the other libraries this module's DataLayer and
' CourtDataLayer.GlobalsShared and registers delegates, so lower layers can log, prompt, check
' rights or show reports without referencing any form. LogMessage is the main logging path: it
' builds a stack trace and report ID, appends a FENRIZALogItem to _LogItems, writes the
' application log, raises LogItemAdded, updates the counters and status text, then writes to the
' database. GetAppInfoText and DumpLogItems read back the same _LogItems list. The load and
' transaction change handlers pass database notifications to the main form's thread through
' HandleToMainForm.Invoke.
Imports CrystalDecisions
Imports CrystalDecisions.Shared

Imports FENRIZA.Court.CivilTraffic.CourtGlobals
Imports FENRIZA.Court.Business

Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.CourtControlsGlobals
Imports FENRIZA.Court.InCourt.CourtGlobals
Imports FENRIZA.SharedRemoting

Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Court.Business.CourtDataLayer


Partial Public Module CourtGlobal
#Region "Variable Members"

#End Region

#Region "Initialization Methods"

    ''' <summary>
    ''' Copies references rather than binding to them, so DataLayer must already be assigned when
    ''' this runs; a later reassignment of DataLayer is not seen by CourtDataLayer.DLShared.
    ''' </summary>
    Private Sub InitializeCourtModules()

        CourtDataLayer.DLShared = DataLayer

        ' The controls library, CivilTraffic and InCourt all receive the same GlobalsShared
        ' object, so globals they read are the ones the data layer uses.
        CourtControlsGlobals.Globals = CourtDataLayer.GlobalsShared
        CourtControlsGlobals.delGetKeybindByName = AddressOf GetKeybindByName

        ' Each StaticInfo delegate lets the DradaNo library call back into this module for
        ' logging, UI persistence, lookup forms, audit and default values.
        DradaNo.StaticInfo.delegateLogMessage = AddressOf LogMessage
        DradaNo.StaticInfo.delPersistLoadControlData = AddressOf PersistUI.PersistLoadControlData
        DradaNo.StaticInfo.delPersistSaveControlData = AddressOf PersistUI.PersistSaveControlData
        ' Three lookup delegates point at InitLookupForm; AddressOf binds each one to the overload
        ' whose signature matches that delegate's type.
        DradaNo.StaticInfo.delInitLookupForm = AddressOf InitLookupForm
        DradaNo.StaticInfo.delInitLookupFormWithCourtTypeCode = AddressOf InitLookupForm

        DradaNo.StaticInfo.delGetGlobalFromTableName = AddressOf Business.CourtDataLayer.GlobalsShared.GetGlobalFromTableNameForDelegate
        DradaNo.StaticInfo.delIsCourtTypeLookupGroup = AddressOf Business.cGlobal.IsCourtTypeLookupGroup

        DradaNo.StaticInfo.delInitLookupFormFromSource = AddressOf InitLookupForm
        DradaNo.StaticInfo.delGetKeybindByName = AddressOf GetKeybindByName

        DradaNo.StaticInfo.delShowAudit = AddressOf ShowAudit
        DradaNo.StaticInfo.delGetFieldDefaultFieldValue = AddressOf GetFieldDefaultFieldValue
        DradaNo.StaticInfo.delPersistTextData = AddressOf PersistUI.PersistTextData
        DradaNo.StaticInfo.delGetTextPersistData = AddressOf PersistUI.GetTextPersistData
        DradaNo.StaticInfo.delPersistTextAdministrator = AddressOf PersistUI.PersistTextAdministrator

        ' Every library's log delegate ends in LogMessage, so all their messages land in
        ' _LogItems, the counters and the database log.
        CreditCharge.Business.Charge.delegateLogMessage = AddressOf LogMessage

        Globals.delegateLogMessage = AddressOf LogMessage
        CourtDataLayer.delegateLogMessage = AddressOf LogMessage


        Globals.delSelectTemplate = AddressOf SelectTemplateDelegate
        Globals.delSelectPartyAttorney = AddressOf SelectPartyAttorneyDelegate

        ' Database change notifications go to handlers that run the registered UI delegates on the
        ' main form's thread.
        Database.delLoadChange = AddressOf LoadChangeHandler
        Database.delTransactionChange = AddressOf TransactionChangeHandler

        CivilTraffic.CourtGlobals.Globals = CourtDataLayer.GlobalsShared
        CivilTraffic.CourtGlobals.delGetKeybindByName = New CivilTraffic.CourtGlobals.DelegateTypeGetKeybindByName(AddressOf GetKeybindByName)

        FENRIZA.Court.InCourt.CourtGlobals.Globals = CourtDataLayer.GlobalsShared
        FENRIZA.Court.InCourt.CourtGlobals.delGetKeybindByName = New FENRIZA.Court.InCourt.CourtGlobals.DelegateTypeGetKeybindByName(AddressOf GetKeybindByName)

        ' These setters register UI actions (rights override, exception display, reports,
        ' signatures, message boxes, prompts, party and case searches) that business code can
        ' request through GlobalsShared.
        CourtDataLayer.GlobalsShared.SetOverrideDelegate(AddressOf CheckRights)
        CourtDataLayer.GlobalsShared.SetCourtExceoptionDelegate(AddressOf DisplayCourtException)
        CourtDataLayer.GlobalsShared.SetShowReportDelegate(AddressOf ShowReport)
        CourtDataLayer.GlobalsShared.SetGetSignatureDelegate(AddressOf GetSignature)

        CourtDataLayer.GlobalsShared.SetShowMessageBoxDelegate(AddressOf ShowMessageBox)

        CourtDataLayer.GlobalsShared.SetShowValuePromptDelegate(AddressOf ShowValuePrompt)
        CourtDataLayer.GlobalsShared.SetShowSerachPartyDelegate(AddressOf ShowSearchParty)
        CourtDataLayer.GlobalsShared.SetShowSearchPartyByCodeDelegate(AddressOf ShowSearchPartyByCode)

        CourtDataLayer.GlobalsShared.SetShowEditParty(AddressOf ShowEditParty)
        CourtDataLayer.GlobalsShared.SetShowSearchCase(AddressOf ShowSearchCase)
        CourtDataLayer.GlobalsShared.SetShowSearchCaseCharge(AddressOf ShowSearchCaseCharge)
        CourtDataLayer.GlobalsShared.SetStreamFromReportDelegate(AddressOf PDFStreamFromReport)

        CourtDataLayer.GlobalsShared.SetGetPrinterDelegate(AddressOf GetPrinterName)

        CourtDataLayer.GlobalsShared.SetStreamFromReportAndAutoDocketDelegate(AddressOf PDFStreamFromReportAndAutoDocket)
        Database.delRollBack = AddressOf ShowRollBackForm ' Handle the delegate to show the rollback form.

        CourtDataLayer.GlobalsShared.SetShowNextEventDelegate(AddressOf ShowNextEvent)
        CourtDataLayer.GlobalsShared.SetSelectFeeGroupDelegate(AddressOf SelectFeeGroup)

        CourtDataLayer.GlobalsShared.SetDisplayStampedImages(AddressOf DisplayStampedImages)
        CourtDataLayer.GlobalsShared.SetSelectFeeFromListDelegate(AddressOf SelectFeeFromList)

        CourtDataLayer.GlobalsShared.SetSelectDivision(AddressOf SelectDivision)
    End Sub

#End Region

#Region "Logging and Error Handling"

    ''' <summary>
    ''' Builds a multi-line diagnostic report: product and version, mode flags, connection,
    ''' database, user and role, assembly version info, running processes and the newest log items.
    ''' </summary>
    Public Function GetAppInfoText() As String
        Dim sb As New StringBuilder
        ' With On Error Resume Next, a line that throws (for example one reading CurrentUser while
        ' no one is logged in) is skipped and the report goes on with the next line.
        On Error Resume Next
        sb.Append(vbNewLine)
        sb.Append(My.Application.Info.ProductName & " v" & My.Application.Info.Version.ToString() & DataLayerVersion.VersionPostfix)
        sb.Append(vbNewLine)
        If InDebugMode Then sb.AppendLine("*** IN DEBUG MODE ***")
        If IsTestVersion Then sb.AppendLine("*** TEST VERSION MODE ***")

        sb.Append("CourtVerDate: " & DataLayer.VerDateString)
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)
        sb.Append("Connected to: " & GetConnectedToString())
        sb.Append(vbNewLine & "Database: " & DataLayer.GetConnectionStringSafe)
        sb.Append(vbNewLine & "Database Platform: " & Database.DBPlatform.ToString)
        sb.Append(vbNewLine & "Benchmark Database Version: " & Database.DBVersion.VersionString)
        sb.Append(vbNewLine & "Datalayer Context: " & GetDatalayerRuntimeContext())
        sb.Append(vbNewLine & "Active Settings Group: " & DataLayer.SettingsGroup)
        sb.Append(vbNewLine & "DataLayer Tag: " & FENRIZALib.StringUtils.GetString(DataLayer.Tag, ""))
        sb.Append(vbNewLine & "DataLayer Instance ID: " & DataLayer.InstanceID.ToString())
        sb.Append(vbNewLine & "FENRIZA User: " & DataLayer.CurrentUser.PartyID & " - " & DataLayer.CurrentUser.UserLogin & " (" & DataLayer.CurrentUser.UserName & ")")
        sb.Append(vbNewLine & "FENRIZA Role: " & DataLayer.CurrentUser.RoleID & " - " & DataLayer.CurrentUser.Rights.RoleName)
        sb.Append(vbNewLine)

        Dim appList As New StringBuilder
        Dim proc As Process
        Dim allProceses As Process()
        Dim idx As Integer

        proc = New Process
        allProceses = Process.GetProcesses()
        idx = 0
        For Each proc In allProceses
            If appList.Length > 0 Then appList.Append(", ")
            idx += 1
            If idx > 10 Then appList.AppendLine() : idx = 0
            appList.Append(proc.ProcessName)
        Next

        sb.Append(FENRIZALib.FENRIZASystemInfo.GetVersionInfo([Assembly].GetExecutingAssembly))
        sb.Append(vbNewLine)


        If appList.Length > 0 Then
            sb.Append("Running Processes: ")
            sb.AppendLine(appList.ToString)
        End If

        sb.Append(vbNewLine)
        sb.Append("--Running Application Log--")
        sb.Append(vbNewLine)
        ' DumpLogItems caps this section at the 50 most recent entries.
        sb.Append(DumpLogItems())


        Return sb.ToString

    End Function

    Public Function LoadUserSettings() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A GCSServer setting means the data layer is reached by remoting, so its URL is shown; any
    ''' other item type reports the local DLL and the connection string from
    ''' GetConnectionStringSafe.
    ''' </summary>
    Public Function GetConnectedToString() As String
        Dim connectedToMsg As String
        If _ActiveSetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.GCSServer Then
            connectedToMsg = "Remoting to " & _ActiveSetting.FriendlyName & ": " & _ActiveSetting.UrlOrConnectionString
        Else
            connectedToMsg = "Using Local DLL (" & _ActiveSetting.FriendlyName & ") to: " & DataLayer.GetConnectionStringSafe
        End If
        Return connectedToMsg
    End Function

    ''' <summary>
    ''' Returns the message, a newline, then the exception's own frames followed by the calling
    ''' frames taken from the environment trace, giving one trace from the throw site out to the
    ''' caller.
    ''' </summary>
    Public Function ToLogString(ByVal exception As Exception, ByVal environmentStackTrace As String) As String

        Dim userStackFrames As List(Of String) = GetUserStackTraceLines(environmentStackTrace)

        ' Drops the first matched frame, the innermost one in the captured environment trace.
        If userStackFrames.Count > 0 Then userStackFrames.RemoveAt(0)

        Dim exceptionStackFrames = GetStackTraceLines(exception.StackTrace)
        exceptionStackFrames.AddRange(userStackFrames)

        Dim sStackTrace = String.Join(Environment.NewLine, exceptionStackFrames)

        Return (exception.Message & Environment.NewLine & sStackTrace)
    End Function

    ''' <summary>
    ''' A Nothing trace, as on an exception that was never thrown, gives a list with one empty
    ''' string, not an empty list, so the joined trace then starts with a blank line.
    ''' </summary>
    Private Function GetStackTraceLines(stackTrace As String) As List(Of String)
        If stackTrace Is Nothing Then Return "".Split("|").ToList()
        Return stackTrace.Split(New String() {Environment.NewLine}, StringSplitOptions.None).ToList
    End Function

    Private Function GetUserStackTraceLines(fullStackTrace As String) As List(Of String)
        Dim theStackTraceLines As New List(Of String)

        Dim stackTraceLineRegex As New System.Text.RegularExpressions.Regex("([^\)]*\)) in (.*):line (\d)*$")
        For Each theLine In GetStackTraceLines(fullStackTrace)
            If stackTraceLineRegex.IsMatch(theLine) Then
                theStackTraceLines.Add(theLine)
            End If
        Next

        Return theStackTraceLines
    End Function


    ''' <summary>
    ''' Use this function to log a message or exception to the error log. Can be used from any project that includes GCSSharedLib.
    ''' ONLY add a log item here, don't display an error msgbox.
    ''' </summary>
    ''' <param name="psMessage">Message to be logged.</param>
    ''' <param name="pEx">Exception that occured, use New Exception for some messages to pass null. Note: If null is passed, we log the Stack instead</param>
    ''' <param name="pErrorType">The type of error that this is.</param>
    Public Sub LogMessage(ByVal psMessage As String, Optional ByVal pEx As Exception = Nothing, Optional ByVal pErrorType As Diagnostics.TraceEventType = Diagnostics.TraceEventType.Error, Optional pShownToUser As Boolean = False)
        Dim piPartyLoginID As Integer

        Dim fullStackTrace As String = Nothing
        ' Without an exception the environment trace is used, cut after the last line mentioning
        ' LogMessage so that it starts at that frame's caller.
        If pEx Is Nothing Then
            fullStackTrace = Environment.StackTrace
            Dim callingLogMessageFuncStartIdx As Integer = fullStackTrace.IndexOf(Environment.NewLine, fullStackTrace.LastIndexOf("LogMessage"))
            callingLogMessageFuncStartIdx += 1
            fullStackTrace = fullStackTrace.Substring(callingLogMessageFuncStartIdx, fullStackTrace.Length - callingLogMessageFuncStartIdx)
        Else
            Dim fullEnvStackTrace As String = Environment.StackTrace
            fullStackTrace = ToLogString(pEx, fullEnvStackTrace)
        End If


        piPartyLoginID = 0
        Dim base36ErrorVal As String = ""
        Dim fullReportID As String = ""
        ' With no current user the login ID stays 0, and the report number is built from 0.
        If CurrentUser IsNot Nothing Then piPartyLoginID = CurrentUser.LoginHistoryID
        base36ErrorVal = New FENRIZALib.ErrorReportNumber(piPartyLoginID).ToBase36String()

        Dim stackTraceB36Code As String = ""
        ' The report ID is "<base36 number>-<code of the stack trace>"; for an empty trace it is
        ' the base36 number alone.
        If fullStackTrace.Length > 0 Then
            stackTraceB36Code = FENRIZALib.Shared.GetB36Code(fullStackTrace)
            fullReportID = base36ErrorVal & "-" & stackTraceB36Code
        Else
            fullReportID = base36ErrorVal
        End If


        ' The item is stored before the event is raised, so LogItemAdded handlers already find it
        ' in LogItems.
        Dim logItem As New FENRIZALib.FENRIZALogItem(psMessage, pEx, pErrorType, fullStackTrace, fullReportID)

        _LogItems.Add(logItem)

        My.Application.Log.WriteEntry(logItem.ToString, pErrorType)

        RaiseEvent LogItemAdded(logItem, EventArgs.Empty)

        ' Critical and Error count as errors, Warning as warnings, and every other type
        ' (Information, Verbose, Start, Stop and so on) as info.
        Select Case pErrorType
            Case TraceEventType.Critical, TraceEventType.Error
                _ErrorCount += 1
            Case TraceEventType.Warning
                _WarningCount += 1
            Case Else
                _InfoCount += 1
        End Select

        If _WarningCount + _ErrorCount + _InfoCount > 0 Then
            Dim sStatus As String = ""
            ' In debug mode two errors and five info items give "E:2I:5"; outside debug mode the
            ' text is blanked before it is sent, so the status shows nothing.
            If _ErrorCount > 0 Then
                sStatus &= (IIf(InDebugMode, "E:", "")).ToString & _ErrorCount.ToString
            End If
            If _WarningCount > 0 Then
                sStatus &= (IIf(InDebugMode, "W:", "")).ToString & _WarningCount.ToString
            End If
            If _InfoCount > 0 Then
                sStatus &= (IIf(InDebugMode, "I:", "")).ToString & _InfoCount.ToString
            End If
            If HandleToMainForm IsNot Nothing Then
                sStatus = (IIf(InDebugMode, sStatus, "")).ToString
                ' Invoke runs the status setter on the main form's thread and blocks this call
                ' until it has finished.
                HandleToMainForm.Invoke(_delSetWarningStatusText, sStatus)
            End If
        End If

        ' I'm truncating this to 255 cause some logs hate longer names
        ' You can disable this, and if you get an exception "Source property is too long..."
        ' then this code needs to be re-enabled.
        Dim source As String = Left(FENRIZALib.FENRIZASystemInfo.GetVersionInfo([Assembly].GetExecutingAssembly) & " " & _
                  Environment.CommandLine & " on " & Environment.MachineName, 255)

        ' Only these four types reach the database; Verbose and the activity types stay in the
        ' local list and application log.
        If pErrorType = Diagnostics.TraceEventType.Error OrElse pErrorType = Diagnostics.TraceEventType.Critical OrElse
            pErrorType = Diagnostics.TraceEventType.Warning OrElse pErrorType = Diagnostics.TraceEventType.Information Then
            '***
            '*** THIS LOG EXCEPTION CAN NOT BE ON SAME OR ANY CALLED THREAD WITH THE UI THREAD ****
            '***
            Try
                DataLayer.LogExceptionToDatabase(pEx, psMessage, pErrorType, source, fullReportID, fullStackTrace, stackTraceB36Code, pShownToUser)
            Catch ex As Exception
                ' A failed database write is recorded straight into _LogItems, without the
                ' counters, event or another database call, so the failure cannot re-enter
                ' LogMessage; it carries only the base36 number as its ID.
                Dim logItem2 As New FENRIZALib.FENRIZALogItem("Unable to Write Following Error to Database: " & ex.Message, ex, Diagnostics.TraceEventType.Warning, fullStackTrace, base36ErrorVal)
                _LogItems.Add(logItem2)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Hands out the same ArrayList that LogMessage appends to, not a snapshot.
    ''' </summary>
    Public ReadOnly Property LogItems() As ArrayList
        Get
            Return _LogItems
        End Get
    End Property

    ''' <summary>
    ''' Dumps all log items with a comma between each.
    ''' </summary>
    Public Function DumpLogItems() As String
        ' With 120 items the header reads "of total: 120" and items 70 to 119 follow, oldest
        ' first; with 50 or fewer all are listed with no header.
        Dim sb As New StringBuilder
        Dim iStartCount As Integer = 0
        If _LogItems.Count > 50 Then
            sb.Append("** Showing Most Recent 50 (of total: " & _LogItems.Count & ") ** ")
            sb.Append(vbNewLine)
            iStartCount = _LogItems.Count - 50
        End If
        For i = iStartCount To _LogItems.Count - 1
            sb.Append(CType(_LogItems(i), Object).ToString)
            sb.Append(vbNewLine)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Use this function to log a message or exception to the error log. Can be used from any project that includes GCSSharedLib.
    ''' </summary>
    ''' <param name="pEx">The exception that occured.</param>
    ''' <param name="psMessage">The message to be logged.</param>
    ''' <param name="pErrorType">The type of error that this is.</param>
    Public Sub LogException(pEx As Exception, Optional psMessage As String = "",
                            Optional pErrorType As TraceEventType = TraceEventType.Critical)
        ' Writes to the database only: nothing goes to _LogItems, the counters, the status text or
        ' the application log, and the empty catches swallow failures while building or writing.
        Dim sb As StringBuilder = New StringBuilder
        Dim piPartyLoginID As Integer = 0
        Dim base36ErrorVal As String = ""
        Dim source As String = ""
        Dim stackTraceB36Code As String = ""

        Dim ExCommandLineString As String = If(pEx Is Nothing, "", pEx.ToString())

        Try
            source = Environment.CommandLine & " on " & Environment.MachineName
            Try
                If psMessage <> "" Then
                    sb.Append("Additional Info: " & vbNewLine)
                    sb.Append(psMessage)
                    sb.Append(vbNewLine)
                End If

                ' If reading the user or rights throws, the remaining context lines are skipped,
                ' but the database write below still runs with the partial text.
                If DataLayer IsNot Nothing Then
                    sb.Append("Current Active User: " & DataLayer.CurrentUser.UserLogin & " in role " & DataLayer.CurrentUser.RoleID & " (" & DataLayer.CurrentUser.Rights.RoleName & ")" & vbNewLine)
                    sb.Append("Active Settings Group: " & DataLayer.SettingsGroup & vbNewLine)
                    sb.Append("DataLayer Context: " & GetDatalayerRuntimeContext() & vbNewLine)
                End If
            Catch ex As Exception
            End Try

            ' If we have a datalayer, we can log more information to the database
            Try
                If DataLayer IsNot Nothing Then
                    piPartyLoginID = 0
                    If CurrentUser IsNot Nothing Then piPartyLoginID = CurrentUser.LoginHistoryID
                    base36ErrorVal = New FENRIZALib.ErrorReportNumber(piPartyLoginID).ToBase36String()

                    stackTraceB36Code = ""
                    If pEx IsNot Nothing Then
                        ' Here the code comes from the exception itself rather than from its stack
                        ' trace, and no trace or trace code is passed to the database.
                        stackTraceB36Code = FENRIZALib.Shared.GetExceptionErrorCode(pEx)
                        ExCommandLineString = base36ErrorVal & "-" & stackTraceB36Code
                    Else
                        ExCommandLineString = base36ErrorVal
                    End If

                    DataLayer.LogExceptionToDatabase(pEx, sb.ToString(), pErrorType, source, ExCommandLineString, "", "", False)
                End If
            Catch ex As Exception
            End Try
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Appends a timestamped line to applog.txt in the startup folder only when that file already
    ''' exists; creating the file turns this logging on.
    ''' </summary>
    Public Sub LogDebugInfo(ByVal info As String)
        Const fileName As String = "applog.txt"
        Dim logFileName, DateString As String
        ' The timestamp is read from DataLayer.DataBase before the Try, so a failure there reaches
        ' the caller; the format is year/month/day hours:minutes:seconds:milliseconds.
        DateString = DataLayer.DataBase.GetCurrentDateTime.ToString("yyyy/MM/dd HH:mm:ss:fff")
        logFileName = Application.StartupPath & "\" & fileName
        info = DateString & "  " & info
        Try
            Dim writer As StreamWriter
            If File.Exists(logFileName) Then
                writer = File.AppendText(logFileName)
            Else
                Return
            End If
            writer.WriteLine(info)
            writer.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub LogCaseViewHistory(ByVal caseID As Integer, ByVal tabViewed As String, ByVal sourceTableName As String, ByVal sourceTableID As Integer)
        Dim strCmd As String
        ' Single quotes in the two text values are doubled to stay inside SQL string literals, a
        ' Nothing text becomes an empty string, and the create date is the server's GETDATE().
        strCmd = "INSERT INTO tblCaseViewHistory(CaseID,TabViewed,SourceTableName,SourceTableID,LoginHistoryID,CreateByUserID,CreateDate) VALUES (" & caseID.ToString & ",'" & If(tabViewed, "").Replace("'", "''") & "','" & If(sourceTableName, "").Replace("'", "''") & "'," & sourceTableID.ToString & "," & Database.CurrentUser.LoginHistoryID.ToString & "," & Database.CurrentUser.PartyID.ToString & ",GETDATE())"
        Database.ExecuteScalar(strCmd)
    End Sub

    ''' <summary>
    ''' The Win32 WM_SETREDRAW message: a wParam of 0 stops a window repainting and 1 lets it
    ''' repaint again.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' One call with freeze False resumes painting, however many freeze calls came before it.
    ''' </summary>
    Public Sub FreezePainting(ByVal control As Control, Optional ByVal freeze As Boolean = True)
        Try
            If control Is Nothing OrElse control.IsDisposed OrElse control.Disposing Then Exit Sub
            ' Freezing needs an existing handle and a visible control; a freeze request on a
            ' hidden control falls into the resume branch instead.
            If (freeze AndAlso control.IsHandleCreated) And control.Visible Then
                NativeMethods.SendMessage(control.Handle, WM_SETREDRAW, 0, 0)
            Else
                NativeMethods.SendMessage(control.Handle, WM_SETREDRAW, 1, 0)
                ' Invalidating with True repaints the child controls too, since nothing was drawn
                ' while redraw was off.
                control.Invalidate(True)
            End If
        Catch ex As Exception
            LogMessage(ex.Message, ex, TraceEventType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Mono raises only the overflow's ItemClicked for a toolbar item clicked in its overflow, and
    ''' leaves the overflow open over the dialog that the item shows: there the overflow closes and
    ''' hands the click to the toolbar's own handler.
    ''' </summary>
    Public Sub HandleOverflowClicks(ByVal toolbar As ToolStrip, ByVal handler As ToolStripItemClickedEventHandler)
        ' Type.GetType("Mono.Runtime") only resolves when running on Mono, so on other runtimes no
        ' handler is added.
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        AddHandler toolbar.OverflowButton.DropDown.ItemClicked, Sub(sender, e)
                                                                     ' The overflow is closed before the handler runs, so
                                                                     ' a dialog the item opens is not covered by it.
                                                                     toolbar.OverflowButton.DropDown.Close()
                                                                     handler(sender, e)
                                                                 End Sub
    End Sub

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Shows the audit tree for the given item.
    ''' This tree shows all audit records based on the children found in the tblBaseClass.
    ''' </summary>
    Public Sub ShowAuditTree(pItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        ' A user without the ViewAuditHistory right gets no form and no message.
        If Globals.LoggedInParty.Rights.CanAccess("ViewAuditHistory") = False Then Exit Sub

        If Not pItem Is Nothing Then
            ' Saving first writes pending edits of the item before its audit records are read.
            pItem.Save()
        End If

        Using frm As New frmViewAuditTree
            frm.ParentObject = pItem

            frm.WindowState = FormWindowState.Maximized
            If Not pItem Is Nothing Then
                frm.Text = "Viewing Audit for " & pItem.GetTableName & " : " & pItem.ToString
            End If
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the audit rows for one field of one row; the form is disposed explicitly because a
    ''' form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Public Sub ShowAudit(ByVal psTableName As String, ByVal psFieldName As String, ByVal piID As Integer)
        If Globals.LoggedInParty.Rights.CanAccess("ViewAuditHistory") = False Then Exit Sub
        Dim frmA As New frmSingleFieldAuditView()
        frmA.DataSource = Globals.GetAuditHistoryDataForTableFieldID(psTableName, psFieldName, piID)
        frmA.Text = "Audit of " & psTableName & "." & psFieldName & " ID# " & piID.ToString
        frmA.TableName = psTableName
        frmA.FieldName = psFieldName
        frmA.ShowDialog()
        frmA.Dispose()
    End Sub

    ''' <summary>
    ''' This version is the newer that shows the full audit history for an item.
    ''' </summary>
    Friend Sub ShowAudit(psSourceTable As String, psSourceID As Integer)

        'temporary audit security
        If Globals.LoggedInParty.Rights.CanAccess("ViewAuditHistory") = False Then Exit Sub

        ' The table name is turned into its item class; Nothing means no class exists for that
        ' table.
        Dim oItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem = CType(DataLayer.CreateClassByTableName(psSourceTable, False), FENRIZA.SharedRemoting.FENRIZABaseClassItem)

        If oItem IsNot Nothing Then
            oItem.Load(psSourceID)
            ' An ID above 0 after Load is taken as proof that the row was found.
            If oItem.ID > 0 Then
                ShowAuditTree(oItem)
            Else
                MessageBox.Show("Can't find a row for table " & psSourceTable & " with the id of " & psSourceID.ToString, "ID Not Found, Cannot View Audit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            oItem.Dispose()
        Else
            MessageBox.Show("Can't find a base object for table " & psSourceTable, "Unknown Table, Cannot View Audit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub CaseDisposedHandler(sender As Object, e As System.EventArgs)
    End Sub

    ' Handle real-time changes to the loaded data, such as persons and cases!
    Public Sub LoadChangeHandler(pLoadItem As PTGDBStack)
        ' This call requires us to tell our sub to run on the UI's thread.
        Try
            ' Invoke blocks the database notifier until the UI handler returns; any exception,
            ' including one from the handler or a missing main form, is swallowed here.
            If _delLoadChangeHandler IsNot Nothing Then
                HandleToMainForm.Invoke(_delLoadChangeHandler, New Object() {pLoadItem})
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Handle transaction changes to the loaded data, such as persons and cases!
    Public Sub TransactionChangeHandler(pTransItem As PTGDBStack)
        ' This call requires us to tell our sub to run on the UI's thread.
        Try
            ' Same pattern as LoadChangeHandler, for transaction changes.
            If _delTransChangeHandler IsNot Nothing Then
                HandleToMainForm.Invoke(_delTransChangeHandler, New Object() {pTransItem})
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region


    ' Automatically resizes the columns of a given band based on their contents.
    Public Sub AutoResizeBand(band As UltraGridBand)
        ' Sizes each column from the rows currently visible only, so rows scrolled out of view do
        ' not affect the widths.
        Dim oEnum As ColumnEnumerator = band.Columns.GetEnumerator

        ' All done with iteration, fit the columns
        Do While oEnum.MoveNext = True
            oEnum.Current.PerformAutoResize(PerformAutoSizeType.VisibleRows)
        Loop
    End Sub

    ''' <summary>
    ''' One line per tool: key, caption, category and tool type name, joined with commas.
    ''' </summary>
    Public Function GetToolsList(pUTMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager) As String
        Dim sb As New StringBuilder
        For Each tTool As Infragistics.Win.UltraWinToolbars.ToolBase In pUTMenu.Tools
            sb.AppendLine(tTool.Key & "," & tTool.SharedProps.Caption & "," & tTool.SharedProps.Category & "," & tTool.GetType.Name)
        Next
        Return sb.ToString
    End Function

    Public Function GetToolsList(pUTMenu As System.Windows.Forms.ToolStrip) As String
        Dim sb As New StringBuilder
        For Each tTool As ToolStripItem In pUTMenu.Items
            ' The accessible name and type name are joined first and passed together through
            ' CStrFromObj.
            sb.AppendLine(tTool.Name & "," & tTool.Text & "," & FENRIZALib.Conversion.CStrFromObj(tTool.AccessibleName & "," & tTool.GetType.Name))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' An AllRowsInBand request is replaced per grid: with 250 root rows no resize happens (None),
    ''' with 200 or fewer only visible rows are measured; any other resize type is used as passed.
    ''' </summary>
    Public Sub AutoSizeGridColumns(ByRef UltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid,
                                   Optional pResizeType As PerformAutoSizeType = PerformAutoSizeType.AllRowsInBand)
        Dim ResizeType As PerformAutoSizeType = pResizeType
        Dim eBandEnum As BandEnumerator = UltraGrid.DisplayLayout.Bands.GetEnumerator

        Do While eBandEnum.MoveNext = True
            Dim UGBand As UltraGridBand = eBandEnum.Current()

            If pResizeType = PerformAutoSizeType.AllRowsInBand Then
                ' Big grids take too much time, optimize based on count
                If UltraGrid.Rows.Count > 200 Then
                    ResizeType = PerformAutoSizeType.None
                Else
                    ResizeType = PerformAutoSizeType.VisibleRows
                End If
            End If

            Dim oEnum As ColumnEnumerator = UGBand.Columns.GetEnumerator

            ' All done with iteration, fit the columns
            Do While oEnum.MoveNext = True
                ' Skip connectors, those are fit by their parent
                Dim col As UltraGridColumn = oEnum.Current
                ' Chaptered columns link to child bands and are sized with those bands, so they
                ' are skipped here.
                If Not col.IsChaptered Then
                    col.PerformAutoResize(ResizeType)
                End If
            Loop
        Loop

    End Sub


End Module 'CourtGlobal
