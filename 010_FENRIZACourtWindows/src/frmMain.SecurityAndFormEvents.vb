' Builds the court-type and list menus from settings and user rights, decides whether the current
' user may see a case or its parties, rebuilds the most-recently-opened cases menu, and handles
' the main form's load, keyboard shortcuts, closing and disposal. The MuniSystem setting picks
' between parallel Muni and non-Muni menus, both in frmMain_Load and in the menu builders.
' RepopulateMostRecentlyOpenedCasesList loads _mroCases once from the user preference XML and
' reuses it on later calls, and it runs every saved case through both security checks before
' showing it. Load stores the form in CourtGlobal.HandleToMainForm; FormClosed disposes that
' reference and ends the application.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports FENRIZALib
Imports System.Security.Permissions
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.DradaNo.DoubleLabel
Imports System.IO.Compression
Imports FENRIZA.DradaNo.SearchBox
Imports FENRIZA.Court.Exceptions
Imports FENRIZA.Common
Imports GalsaLix
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinEditors
Imports FENRIZA.FENRIZAValidation

Partial Public Class frmMain
    Inherits DradaNo.FENRIZAForm

#Region "Private _Variables"
#End Region

#Region "Controls"
#End Region

#Region "Private Methods"

    Private Sub AddCaseListMenuItems()
        ' Only the popup that matches the MuniSystem setting is filled, the same one frmMain_Load
        ' makes visible.
        If CourtGlobal.Globals.Settings.MuniSystem Then
            AddItemsToMenu(mnuByListPopupMuni, "CaseList", "CaseList", New List(Of String))
        Else
            AddItemsToMenu(mnuByListPopup, "CaseList", "CaseList", New List(Of String))
        End If
    End Sub

    Private Sub AddExportListMenuItems()
        ' Unlike the case and import lists, export has one popup for both Muni and non-Muni
        ' systems.
        AddItemsToMenu(mnuExportListPopup, "ExportList", "ExportList", New List(Of String))
    End Sub

    Private Sub AddImportListMenuItems()
        If CourtGlobal.Globals.Settings.MuniSystem Then
            AddItemsToMenu(mnuImportListPopupMuni, "ImportList", "ImportList", New List(Of String))
        Else
            AddItemsToMenu(mnuImportListPopup, "ImportList", "ImportList", New List(Of String))
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes over court types flagged NewMenuItem. The first removes and disposes
    ''' their New Case and Search Case entries. The second sorts the types and adds entries back
    ''' from the current user's rights. Entries are keyed "NewCase_" or "SearchCase_", then
    ''' CourtType, "_" and CourtTypeID; CourtType "CV" with ID 3 gives "NewCase_CV_3", with Tag "3".
    ''' </summary>
    Private Sub AddNewCaseMenuItems()
        Dim mnuSearchItem As System.Windows.Forms.ToolStripMenuItem
        Dim newchild As System.Windows.Forms.ToolStripItem = Nothing
        Dim newChildMenuItem As System.Windows.Forms.ToolStripItem

        Dim LevelsChanged As Boolean
        mnuSearchItem = mnuSearchCasesMuni

        For Each courtType As cCourtType In CourtGlobal.Globals.CourtTypes
            If courtType.NewMenuItem Then
                Try
                    If mnuNewMuni.DropDownItems.ContainsKey("NewCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString) Then
                        newchild = mnuNewMuni.DropDownItems("NewCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString)
                    Else
                        newchild = Nothing
                    End If
                Catch ex As Exception

                End Try

                ' Removing the old item lets the second loop recreate it with the current
                ' description and rights; a user who lost CanAdd no longer gets the entry.
                If Not newchild Is Nothing Then
                    mnuNewMuni.DropDownItems.Remove(newchild)
                    newchild.Dispose()
                End If
                ' Search entries are cleared the same way, so the rebuild below reflects the
                ' current AccessCourtType rights.
                If mnuSearchItem.DropDownItems.ContainsKey("SearchCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString) Then
                    newchild = mnuSearchItem.DropDownItems("SearchCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString)
                    mnuSearchItem.DropDownItems.Remove(newchild)
                    newchild.Dispose()
                End If

            End If
        Next

        newChildMenuItem = Nothing
        LevelsChanged = False
        ' Sorting happens after removal, so re-added entries are appended in CourtType order.
        CourtGlobal.Globals.CourtTypes.Sort("CourtType")
        For Each courtType As cCourtType In CourtGlobal.Globals.CourtTypes 'sort all new case menu items
            If courtType.NewMenuItem Then
                ' Exists is checked first so indexing Rights by a missing key is never attempted;
                ' a user without the right gets neither a New nor a Search entry.
                If CourtGlobal.DataLayer.CurrentUser.Rights.Exists("AccessCourtType_" & courtType.CourtType) Then
                    If CourtGlobal.DataLayer.CurrentUser.Rights("AccessCourtType_" & courtType.CourtType).CanAdd Then
                        ' After the first loop the key is normally absent; the check keeps a
                        ' duplicate from being added if it is still there.
                        If Not mnuNewMuni.DropDownItems.ContainsKey("NewCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString) Then
                            ' LevelsChanged records that at least one New Case entry exists, which
                            ' decides below whether the per-court-type New menu replaces the plain
                            ' buttons.
                            LevelsChanged = True
                            newChildMenuItem = New System.Windows.Forms.ToolStripMenuItem
                            newChildMenuItem.Name = "NewCase_" & courtType.CourtType & "_" & courtType.CourtTypeID.ToString
                            newChildMenuItem.Text = "&" & courtType.CourtTypeDescription
                            newChildMenuItem.AccessibleName = "NewCase"
                            newChildMenuItem.Tag = courtType.CourtTypeID.ToString
                            mnuNewMuni.DropDownItems.Add(newChildMenuItem)
                        End If
                    End If
                    ' Reset so the Search lookup cannot reuse the New Case item just created.
                    newChildMenuItem = Nothing
                    ' Search entries are removed in the first loop and rebuilt here from the
                    ' current rights; unlike New Case, they only need the
                    ' AccessCourtType right to exist, not CanAdd.
                    If mnuSearchItem.DropDownItems.ContainsKey("SearchCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString) Then
                        newChildMenuItem = mnuSearchItem.DropDownItems("SearchCase_" + courtType.CourtType + "_" + courtType.CourtTypeID.ToString)
                    End If
                    ' A new Search entry is added to mnuSearchCasesMuni, the same menu
                    ' mnuSearchItem refers to.
                    If newChildMenuItem Is Nothing Then
                        newChildMenuItem = New System.Windows.Forms.ToolStripMenuItem
                        newChildMenuItem.Name = "SearchCase_" & courtType.CourtType & "_" & courtType.CourtTypeID.ToString
                        newChildMenuItem.Text = "&" & courtType.CourtTypeDescription
                        newChildMenuItem.AccessibleName = "SearchCase"
                        newChildMenuItem.Tag = courtType.CourtTypeID.ToString
                        mnuSearchCasesMuni.DropDownItems.Add(newChildMenuItem)
                    End If
                End If
            End If
        Next
        If Not LevelsChanged Then
            ' On Muni systems mnuNewMuni is shown even when no New Case entry was added.
            If CourtGlobal.Globals.Settings.MuniSystem Then
                LevelsChanged = True
            End If
        End If
        If LevelsChanged Then
            ' While the per-court-type New menu is visible, the generic new-case buttons and batch
            ' menu are hidden, so new cases start from that menu.
            mnuNewMuni.Visible = True
            btnNewCase.Visible = False
            btnNewPendingCase.Visible = False
            mnuNewCaseBatch.Visible = False
        Else
            mnuNewMuni.Visible = False
        End If
        newchild = Nothing
        newChildMenuItem = Nothing
    End Sub

    ''' <summary>
    ''' Checks if case is marked Confidential, Sealed, Expunged, or Hidden and if the 
    ''' current user has the rights to see it.
    ''' </summary>
    ''' <param name="tCase">Specify tCase - Reference to the case to check security against.</param>
    ''' <returns>Boolean</returns>
    Public Function CheckCaseSecurityAccess(ByVal tCase As cCase) As Boolean

        ' Each restricted level maps to one right name. VORRequired and Normal need no extra
        ' right, and any level not listed falls to Case Else and is refused.
        Select Case tCase.CaseSecurity

            Case CourtConstants.CaseSecurity.Confidential
                If CurrentUser.Rights.CanAccess("AllowViewConfidentialCase") = False Then
                    Return False
                Else
                    Return True
                End If

            Case CourtConstants.CaseSecurity.Sealed
                If CurrentUser.Rights.CanAccess("AllowViewSealedCase") = False Then
                    Return False
                Else
                    Return True
                End If

            Case CourtConstants.CaseSecurity.Expunged
                If CurrentUser.Rights.CanAccess("AllowViewExpungedCase") = False Then
                    Return False
                Else
                    Return True
                End If

            Case CourtConstants.CaseSecurity.HideFromWeb
                If CurrentUser.Rights.CanAccess("ViewCaseMarkedHideFromWeb") = False Then
                    Return False
                Else
                    Return True
                End If

                'case security of VORRequired defaults to normal rights access.
            Case CourtConstants.CaseSecurity.VORRequired
                Return True

            Case CourtConstants.CaseSecurity.Normal
                Return True

            Case Else
                ' Unknown security values are denied rather than shown.
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Checks if case parties are marked Confidential, Sealed, or Expunged and if the 
    ''' current user has the rights to see them.
    ''' </summary>
    ''' <param name="tCase">Specify tCase - Reference to the case to check security against.</param>
    ''' <returns>Boolean</returns>
    Public Function CheckCasePartySecurityAccess(ByVal tCase As cCase) As Boolean
        ' isAuth never changes, so the result is True unless a party fails its check. A Nothing or
        ' empty party list gives True. Checking stops at the first party whose level the user
        ' lacks the right for. Normal and any level not listed here, such as HideFromWeb or
        ' VORRequired, pass.
        Dim isAuth As Boolean = True

        If Not tCase.CaseParties Is Nothing Then
            For Each o As cCaseParty In tCase.CaseParties

                Select Case o.PartySecurity

                    Case CourtConstants.CaseSecurity.Normal

                    Case CourtConstants.CaseSecurity.Confidential
                        If CurrentUser.Rights.CanAccess("AllowViewConfidentialParty") = False Then
                            Return False
                        End If
                    Case CourtConstants.CaseSecurity.Sealed
                        If CurrentUser.Rights.CanAccess("AllowViewSealedParty") = False Then
                            Return False
                        End If
                    Case CourtConstants.CaseSecurity.Expunged
                        If CurrentUser.Rights.CanAccess("AllowViewExpungedParty") = False Then
                            Return False
                        End If
                End Select

            Next
        End If

        Return isAuth
    End Function

    ''' <summary>
    ''' Lazily loads _mroCases, clears both MRO menus, sizes every entry to the widest text, and
    ''' adds one two-line DoubleLabel host per case that still loads and that the user may see. The
    ''' host's Name, Tag and AccessibleName carry the case ID used when the entry is clicked.
    ''' </summary>
    Public Sub RepopulateMostRecentlyOpenedCasesList()

        Dim _longestLength As Integer = 0
        Dim _longestWord As String = String.Empty
        Dim _tmpLabel As Label
        Dim tfontname As String
        Dim _lengthMax As Integer
        Dim dblLabel As DoubleLabel
        Dim MruHost As ToolStripControlHost
        Dim tCase As cCase
        Dim pref As cUserPreference

        If _mroCases Is Nothing Then
            pref = Globals.UserPreferences.GetMROCases
            ' An empty preference skips deserialization. A failed deserialization is only logged,
            ' and the list then starts empty.
            If pref.ElementData <> "" Then
                Try
                    _mroCases = DirectCast(FENRIZALib.[Shared].DeserializeXMLToObject(pref.ElementData, GetType(MROCases)), MROCases)
                Catch ex As Exception
                    LogMessage("Could not Deserialize MRO Cases List: " & ex.Message, ex, TraceEventType.Warning, False)
                End Try
            End If
            ' Reached both when the preference was empty and when deserialization failed, so
            ' _mroCases is never Nothing after this block.
            If _mroCases Is Nothing Then
                _mroCases = New MROCases
            End If
        End If


        ' Both menus are cleared even though only one is filled, so entries from an earlier call
        ' are not duplicated.
        ClearToolsFromDropDownItem(mnuMostRecentCases, Nothing)
        ClearToolsFromDropDownItem(mnuMostRecentCasesMuni, Nothing)

        'Load MRO Menu
        ' Figure out the longest case string for the menu width
        ' (the first line, "Case: " and the number, counts too: a case without parties has no style)
        For Each o As MROCase In _mroCases
            ' Example: CaseVS "A VS B" has 6 characters and case number "CR-1042" gives "Case:
            ' CR-1042" with 13, so the latter is measured. The Muni "File: " prefix has the same
            ' length.
            For Each lLine As String In {o.CaseVS, "Case: " & o.CaseNumber}
                If lLine.Length > _longestLength Then
                    _longestLength = lLine.Length
                    _longestWord = lLine
                End If
            Next
        Next

        ' The AutoSize label exists only to supply a Graphics object and font for MeasureString.
        ' It is disposed right after measuring.
        _tmpLabel = New Label
        _tmpLabel.AutoSize = True
        tfontname = "Verdana"

        _tmpLabel.Font = New Drawing.Font(tfontname, 8.5F, Drawing.FontStyle.Regular)

        _tmpLabel.Text = _longestWord
        _lengthMax = 0
        Using g As Graphics = _tmpLabel.CreateGraphics
            Dim size As SizeF = g.MeasureString(_tmpLabel.Text, _tmpLabel.Font)
            ' CInt rounds the measured width to a whole pixel count. That count becomes the width
            ' of every label and both its lines, so all entries line up.
            _lengthMax = CInt(size.Width)
        End Using
        _tmpLabel.Dispose()
        _tmpLabel = Nothing

        dblLabel = Nothing
        MruHost = Nothing
        tCase = Nothing
        For Each o As MROCase In _mroCases
            ' Each saved case is loaded again, so a case that no longer loads, is DELETED, or
            ' fails either security check is skipped. Skipped cases stay in _mroCases and are
            ' checked again on the next call. The cCase is disposed on both paths; only the
            ' MROCase fields are used afterwards.
            tCase = New cCase(Globals.Database, CourtGlobal.Globals)
            If tCase.Load(o.CaseID) <= 0 OrElse tCase.CaseStatus = "DELETED" OrElse Not CheckCaseSecurityAccess(tCase) OrElse Not CheckCasePartySecurityAccess(tCase) Then
                tCase.Dispose()
                Continue For
            End If
            tCase.Dispose()
            dblLabel = New DoubleLabel
            dblLabel.AutoSize = False
            dblLabel.Width = _lengthMax
            dblLabel.BackColor = o.TabColor.Color
            dblLabel.OriginalBackColor = o.TabColor.Color
            dblLabel.ForeColor = Drawing.Color.FromArgb(21, 66, 139)
            dblLabel.Font = New Drawing.Font(tfontname, 8.5F, Drawing.FontStyle.Regular)
            dblLabel.FirstLine.Font = New Drawing.Font(tfontname, 8.5F, Drawing.FontStyle.Bold)
            ' FirstLineText is set again below with the case or file number, so only the second
            ' line keeps the CaseVS text.
            dblLabel.FirstLineText = o.CaseVS.Replace("&", "AND")
            dblLabel.SecondLineText = o.CaseVS.Replace("&", "AND")
            dblLabel.FirstLine.AutoSize = False
            dblLabel.FirstLine.Width = _lengthMax
            dblLabel.SecondLine.AutoSize = False
            dblLabel.SecondLine.Width = _lengthMax
            MruHost = New ToolStripControlHost(dblLabel)
            MruHost.AutoSize = True
            ' The Name "opencase_" plus the CaseID, the Tag holding the CaseID and the
            ' AccessibleName "MROCases" identify this host as a recent-case entry with its case.
            MruHost.Name = "opencase_" & o.CaseID.ToString
            MruHost.BackColor = o.TabColor.Color
            MruHost.Enabled = True
            MruHost.Tag = o.CaseID
            MruHost.BackColor = o.TabColor.Color
            MruHost.AccessibleName = "MROCases"
            MruHost.Tag = o.CaseID
            MruHost.Padding = New Padding(0)
            ' Mono's PerformClick of a hosted control raises only its Click, not the menu's DropDownItemClicked
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler MruHost.Click, Sub(s, a) utmMain_ToolClick(s, New ToolStripItemClickedEventArgs(CType(s, ToolStripItem)))
            ' The label keeps a back reference to the host that contains it.
            dblLabel.ToolStripHost = MruHost
            If CourtGlobal.Globals.Settings.MuniSystem Then
                dblLabel.FirstLineText = "File: " & o.CaseNumber
                mnuMostRecentCasesMuni.DropDownItems.Add(MruHost)
                ' The width is set after Add because OwnerItem is only available once the host
                ' belongs to the drop-down.
                MruHost.Width = MruHost.OwnerItem.Width
            Else
                dblLabel.FirstLineText = "Case: " & o.CaseNumber
                mnuMostRecentCases.DropDownItems.Add(MruHost)
                MruHost.Width = MruHost.OwnerItem.Width
            End If
        Next
    End Sub

    ''' <summary>
    ''' Releases the form's fonts and attachments. It also detaches this form's handlers from events
    ''' on other classes, so those events no longer point at the disposed form.
    ''' </summary>
    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        'Fix memory leak
        If _verFont IsNot Nothing Then
            _verFont.Dispose()
        End If
        If _textFont IsNot Nothing Then
            _textFont.Dispose()
        End If
        If _CurrentEmailAttachments IsNot Nothing Then
            ClearAttachmentsNoQuestion()
        End If
        _CurrentEmailAttachments = Nothing
        RemoveHandler frmEditParty.DLInfoChanged, AddressOf HandleDLInfoChanged
        RemoveHandler Court.CivilTraffic.frmCitationEntry.EditThisPartyPlease, AddressOf LaunchEditParty
        RemoveHandler frmScanBatch.OpenSingleCase, AddressOf OpenSingleCaseAsSubSoItCanBeAddressOfInHandlingStatement
        RemoveHandler ucStorageMaintenance.OpenSingleCase, AddressOf OpenSingleCaseAsSubSoItCanBeAddressOfInHandlingStatement

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the reference that frmMain_Load stored. Application.Exit then closes every
        ' remaining form, so closing the main window ends the program.
        If CourtGlobal.HandleToMainForm IsNot Nothing Then
            CourtGlobal.HandleToMainForm.Dispose()
            CourtGlobal.HandleToMainForm = Nothing
        End If
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Shows frmLogin modally with the Windows-authentication box and auto-login flag preset, and
    ''' returns its dialog result. The Using block disposes the login form after it closes.
    ''' </summary>
    Public Function DoLogin(ByVal windowsAuthentication As Boolean, aLogin As Boolean) As DialogResult
        Dim result As DialogResult = DialogResult.Cancel

        Using f As New frmLogin
            f.chkWindowsAuth.Checked = windowsAuthentication
            f.AutoLogin = aLogin
            result = f.ShowDialog()
        End Using

        Return result
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'this must be the first line, as we don't know where the cancel is coming from

        If e.Cancel Then Return

        ' Only a close started by the user asks for confirmation, and only when a data layer
        ' exists and ConfirmExitApplication is on. No is the default button, and answering No
        ' cancels the close before any cleanup runs.
        If e.CloseReason = CloseReason.UserClosing Then
            If CourtGlobal.DataLayer IsNot Nothing AndAlso Settings.ConfirmExitApplication Then
                If MessageBox.Show("Are you sure you want to exit?", "Exit?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' The same lock release runs in frmMain_Load. It is keyed by the current user's PartyID.
        If CourtGlobal.DataLayer IsNot Nothing AndAlso
        CurrentUser IsNot Nothing Then 'if case lists not in any way configured, likely a secondary logged in window - don't kill the other one!
            Globals.RemoveCaseListPartyLocks(CurrentUser.PartyID)
        End If

        ' Exceptions from closing tabs are swallowed so the remaining cleanup below still runs.
        Try
            CloseAllTabs()
        Catch
        End Try

        DisposeSignetObjects()
        If _fSupport IsNot Nothing Then _fSupport.Close()
        noteIcon.Visible = False
        Dim prcList() As Process
        prcList = Process.GetProcessesByName("WINWORD") 'kill word instances that might be hanging around (eg when killed, debugged)
        For Each j As Process In prcList
            If j.MainWindowHandle.ToInt32() = 0 Then
                ' Kill failures are ignored, for example a process that already exited. Each kill
                ' waits at most 250 ms.
                Try
                    j.Kill() 'only the invisible ones are killed, so an open instance of someone else is not closed
                    j.WaitForExit(250)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Two Select blocks run in turn. The first handles Ctrl+Shift test and maintenance keys. The
    ''' second matches the full KeyData against the CourtKeys shortcuts and two Ctrl+Shift keys. E,
    ''' L, K and J act only in debug mode; G, M, R and O always act.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Shift AndAlso e.Control Then
            Select Case e.KeyCode
                Case Keys.E
                    If InDebugMode Then
                        Throw New ApplicationException("This is just a test error message.")
                    End If
                Case Keys.L
                    If InDebugMode Then
                        LogMessage("This is a test of a generic Log message!" & vbCrLf & "You can see the full list on the about page.", Nothing, TraceEventType.Information, False)
                    End If
                Case Keys.K
                    If InDebugMode Then
                        LogMessage("This is a test of a Error Log message!" & vbCrLf & "You can see the full list on the about page.", New ArgumentException("HI!"), TraceEventType.Error, False)
                    End If
                Case Keys.J
                    If InDebugMode Then
                        LogMessage("This is a test of a warning Log message!" & vbCrLf & "You can see the full list on the about page.", New ArgumentException("Test warning"), TraceEventType.Warning, False)
                    End If
                Case Keys.G
                    StatusBarText = "Flushing GC/Memory " & DataLayer.DataBase.GetCurrentDateTime.ToString
                    FlushMemory()
                Case Keys.M
                    InfoBox.ShowInfoBox(GetToolsList(utmMain), "List of Tools/Menu Items")
                Case Keys.R
                    ' R clears the global cache. Open cases are closed only when no MDI tab groups
                    ' remain.
                    Globals.ClearGlobals("")
                    If utMDI.TabGroups.Count = 0 Then
                        Globals.CloseAllOpenCases()
                    End If
                    LogMessage("Global Cache has been reset " & DataLayer.DataBase.GetCurrentDateTime.ToString, Nothing, TraceEventType.Verbose, False)
                    StatusBarText = "Global Cache has been reset " & DataLayer.DataBase.GetCurrentDateTime.ToString

                Case Keys.O
                    Dim timesText As String
                    timesText = InputBox("Number of times")
                    Dim times As Integer
                    If Not String.IsNullOrEmpty(timesText) AndAlso Integer.TryParse(timesText, times) Then
                        Dim i As Integer = 1
                        ' The loop runs from 0 to times inclusive, so entering 3 gives 4
                        ' open-and-close rounds. Any exception in a round is swallowed and the
                        ' next round starts.
                        For j As Integer = 0 To times
                            Try
                                Dim tCase As New cCase(Globals.Database, Globals)
                                ' i is advanced until a case ID loads, starting from 1.
                                Do While tCase.Load(i) <= 0
                                    i = i + 1
                                Loop
                                OpenSingleCase(i)
                                CloseCaseTab(i)
                                System.IO.File.WriteAllText("C:\counter.txt", "I'M AT " & j + 1 & " :D")
                            Catch ex As Exception
                            End Try
                        Next
                    End If
            End Select
        End If

        Select Case e.KeyData
            Case Keys.None
                ' Keys left unset are Keys.None, which Mono raises for keys it cannot map, such as
                ' the Windows key: no case is opened, made or closed by them.
            Case CourtKeys.OpenCase
                ' Handled is set so the shortcut is not processed again by other handlers.
                e.Handled = True
                OpenSingleCase()
            Case CourtKeys.NewCase
                e.Handled = True
                AddNewCase(False, 0)
            Case CourtKeys.CloseCaseForm
                Dim activeCaseForm As frmCaseInformation = GetActiveCaseForm()
                ' Without an active case form the key is left unhandled.
                If activeCaseForm IsNot Nothing Then
                    e.Handled = True
                    activeCaseForm.Close()
                End If
            Case Keys.I Or Keys.Shift Or Keys.Control
                Dim cid As Integer = FENRIZALib.Conversion.CIntFromObj(InputBox("CaseID?", "Open Case by Case ID"))
                ' Only a positive case ID opens a case, so cancelling the prompt or entering zero
                ' does nothing.
                If cid > 0 Then
                    OpenSingleCase(cid)
                End If
            Case Keys.S Or Keys.Shift Or Keys.Control
                ShowSupportForm("")
                Exit Sub
        End Select
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing runs in the designer. When CloseAfterLoad is set the form closes at once,
        ' without registering itself or setting up menus.
        If DesignMode Then Exit Sub
        If Not CloseAfterLoad Then
            ' The global handle set here is disposed and cleared in frmMain_FormClosed.
            CourtGlobal.HandleToMainForm = Me
            SetCaption("Court Case System Software", "")

            CheckForNewLauncherVersion()
            'the code is in its own sub so we can call it from multiple places,
            'we want to call it also from preferences form whenever our visibility options 
            'there are changed. Also that way it's easy to call on first occurance for dimming.
            SetMenuPermissions()

            SetDebugModeVisibility()
            If CourtGlobal.IsTestVersion Then
                StatusBar.BackColor = Color.PaleGoldenrod
                StatusBarTextPanel.BackColor = StatusBar.BackColor
            End If

            btnClearAttachments.Visible = False

            ' CaseTrackerEnabled 2 shows mnuTracking and 1 shows the old tracking button; any
            ' other value shows neither.
            mnuTracking.Visible = (CourtGlobal.Globals.Settings.CaseTrackerEnabled = 2)  'currently over under screen turned on by default - turn off as appropriate.
            btnOldCaseFileTracking.Visible = (CourtGlobal.Globals.Settings.CaseTrackerEnabled = 1)

            If CourtGlobal.CurrentUser IsNot Nothing Then
                Globals.RemoveCaseListPartyLocks(CourtGlobal.CurrentUser.PartyID) 'in the event the court closed while someone was working in a case list
                'and simply closed the app without logging off (especially likely if the app is shared and the user does this all the time)
                'then would be stuck in locked case list if we didn't clean this up - the search screen is the first time we have the
                'current user available to us
            End If

            ' Each Muni menu, button and separator is the reverse of its non-Muni counterpart. The
            ' Muni side hides Case Management, clears the log-off tooltips and labels search "File
            ' Search". The menu builders above use the same setting to fill the matching popups.
            If CourtGlobal.Globals.Settings.MuniSystem Then
                mnuCaseManagement.Visible = False
                mnuSearchCasesMuni.Visible = True
                mnuByListPopupMuni.Visible = True
                btnCourtDocketMuni.Visible = True
                mnuImportListPopupMuni.Visible = True
                mnuMostRecentCasesMuni.Visible = True
                btnCaseFileTrackerMuni.Visible = (CourtGlobal.Globals.Settings.CaseTrackerEnabled = 1)
                btnCentralScanningMuni.Visible = True
                ToolStripSeparator1.Visible = True
                ToolStripSeparator2.Visible = True
                ToolStripSeparator3.Visible = True
                ToolStripSeparator4.Visible = (CourtGlobal.Globals.Settings.CaseTrackerEnabled = 1)
                ToolStripSeparator5.Visible = True
                ToolStripSeparator6.Visible = True

                btnLogOff.ToolTipText = ""
                btnRelog.ToolTipText = ""
                btnExit.ToolTipText = ""
                btnSearch.Text = "File Search"
            Else
                mnuCaseManagement.Visible = True
                mnuSearchCasesMuni.Visible = False
                mnuByListPopupMuni.Visible = False
                btnCourtDocketMuni.Visible = False
                mnuImportListPopupMuni.Visible = False
                mnuMostRecentCasesMuni.Visible = False
                btnCaseFileTrackerMuni.Visible = False
                btnCentralScanningMuni.Visible = False
                ToolStripSeparator1.Visible = False
                ToolStripSeparator2.Visible = False
                ToolStripSeparator3.Visible = False
                ToolStripSeparator4.Visible = False
                ToolStripSeparator5.Visible = False
                ToolStripSeparator6.Visible = False

                btnLogOff.ToolTipText = "Ends your session and return to the login screen"
                btnRelog.ToolTipText = "Log out and Automatically Log Back In as this user"
                btnExit.ToolTipText = "Log Off and exit the Court Application"
                btnSearch.Text = "Case Search"
            End If

            ' The Muni and non-Muni citation scan buttons follow the same setting, independent of
            ' MuniSystem.
            btnCitationScanTransmitterMuni.Visible = Settings.EnableCitationScanTransmitterOption
            btnCitationScanTransmitter.Visible = Settings.EnableCitationScanTransmitterOption
            EnableStatuteChangeTimerIfNecessary()
        Else
            Me.Close()
        End If
    End Sub

    Public Sub SetDebugModeVisibility()
        ' Public so the debug-only controls can be shown again when InDebugMode changes, not only
        ' at load.
        ttslDebug.Visible = CourtGlobal.InDebugMode
        mnuWindowSize.Visible = CourtGlobal.InDebugMode
        StatusLabelLoadCount.IsLink = CourtGlobal.InDebugMode
    End Sub

#End Region

End Class
