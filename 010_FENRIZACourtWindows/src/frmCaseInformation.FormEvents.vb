' Partial class holding the case window's form-level event handling: loading, refreshing,
' activation, read-only changes, leaving and closing. The Load handler sets up the window for one
' of its open modes (single case, list or court docket) and then fills in the toolbars. Refresh
' calls that same Load handler again, so everything done in Load has to be safe to repeat. Closing
' runs as a fixed sequence: cancel checks, save, clearing the case's shared state, and disposing
' the grids. The _formClosing flag shared by these handlers stops Leave and Refresh from saving or
' reloading once closing has begun.
Imports System.ComponentModel
Imports C1.Data.DataTableExtensions
Imports CourtConstants
Imports CourtDataLayer
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinDock
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Utilities
Imports Infragistics.Win
Imports CreditCharge
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZALib

Partial Public Class frmCaseInformation
    Inherits FENRIZAForm

    ''' <summary>
    ''' Once closing has started, the whole method does nothing, including the base repaint, so a
    ''' closing window never reloads its case.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Not _formClosing Then
            ' A refresh replays the Load handler, redisplays the case and refreshes the selected
            ' tab other than General. When _doRefresh is False, one refresh is skipped and the
            ' flag is set so the next call reloads. Windows in list or docket mode, or with no
            ' case, only re-arm the flag.
            If _doRefresh AndAlso OpenMode = eOpenMode.SingleCase AndAlso _case IsNot Nothing Then
                frmCaseInformation_Load(Nothing, Nothing)
                Me.DisplayCase(_case, True)
                If utcCase.SelectedTab IsNot Nothing AndAlso utcCase.SelectedTab.Key <> "General" Then RefreshTabPage(utcCase.SelectedTab.TabPage)
            Else
                _doRefresh = True
            End If
            MyBase.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Mono disables every other form while a dialog shows, and its OnEnabledChanged then calls
    ''' Refresh on the form and each of its controls, which here save and reload the case (any
    ''' dialog took as long as all open cases' saves, or hung on a message of theirs); Windows
    ''' leaves Enabled alone. The case window, an MDI child, whose main window the dialog disables,
    ''' is only repainted.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' MDI children only invalidate themselves and all their child controls. Other instances
        ' keep the base behaviour.
        If IsMdiChild Then Invalidate(True) Else MyBase.OnEnabledChanged(e)
    End Sub

    ''' <summary>
    ''' The read-only state affects the topmost case tab, the tool enablement (Add Special Event
    ''' checks ReadOnly) and the payment plans control. The control only gets the flag if it has
    ''' already been created.
    ''' </summary>
    Private Sub frmCaseInformation_ReadOnlyChanged(sender As Object, e As EventArgs) Handles Me.ReadOnlyChanged
        Me.DisplayTopMostCaseTab()
        Me.SetToolPermissions()
        If _ucPaymentPlans IsNot Nothing Then _ucPaymentPlans.ReadOnly = MyBase.ReadOnly
    End Sub

    Private Sub frmCaseInformation_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        ' The False argument separates this save from the closing save in FormClosing, which
        ' passes True. FormClosing sets _formClosing first because this handler can fire during
        ' that save.
        Me.SaveCase(False)

    End Sub

    Private Sub frmCaseInformation_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while any InCourt window opened from this form is still registered.
        If _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count > 0 Then
            MessageBox.Show("InCourt window is still open please close it before closing list.")
            e.Cancel = True
            Exit Sub
        End If

        ' The first close attempt while _AutoPost is set only clears the flag and cancels the
        ' close. The next attempt goes on normally.
        If _AutoPost Then
            _AutoPost = False
            e.Cancel = True
            Exit Sub
        End If

        _formClosing = True 'set flag because Leave event could fire during the save causing a recursive call!!!
        Try
            ' Ensure that we have no pending Edit affecting the Grid 'Fees'
            If utcCase.SelectedTab IsNot Nothing AndAlso String.Compare(utcCase.SelectedTab.Key, "ucCaseFeesGrid", True) = 0 Then
                ' Cancelling here happens before any save or cleanup, so the form stays open as it was.
                Dim feeMissingDates As Boolean = DirectCast(pnlGridFeesControl.Controls(0), ucCaseFeesGrid).EffectiveDatesMissing(True)
                ' Closing is blocked while the fees grid has rows without effective dates.
                ' _formClosing is reset so that Leave and Refresh work again on the window that
                ' stays open.
                If feeMissingDates Then
                    _formClosing = False
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The handler is detached from a Shared event before any saving. A closed form
            ' subscribed to it would otherwise keep receiving payment-plan notifications.
            RemoveHandler frmManagePaymentPlan.PaymentPlanCreated, AddressOf HandlePaymentPlanCreated

            ' Saving only happens when the case allows updates. For a read-only case, the save and
            ' the appeal clearing are both skipped, but the rest of the cleanup still runs.
            If _case IsNot Nothing AndAlso _case.CanUpdate Then
                Me.SaveCase(True)

                ' Clear the AreasOfLawControl
                ' AreasOfLaw are saved to the database for cCitations,
                ' cCaseCharges and cBondClosures as they are changed.
                ' However cAppeal does not just save immediately 
                ' @!@warning@!@
                ' A special work around is needed for the Appeal custom user control
                ' It cannot be cloned because the Appeal form references a large AreasOfLawcontrol
                ' The AreasOfLaw group has its own "Edit" and "Cancel" process. Any changes to 
                ' any Areas of Law Types (Offense, Infraction or Disposition) is updated to
                ' temporary places and then (upon saving) entered into the data layer.
                '@!@warning@!@
                ' When we are closing, we need to Clear out the list of offense, infractions and dispositions.
                If utcCase.Tabs("ucAppeal").Visible AndAlso pnlAppeal.Controls.Count = 1 Then
                    ' The appeal control is only cleared when the appeal tab is visible and its
                    ' panel holds exactly one control, assumed to be the ucAppeal.
                    Dim uc As ucAppeal = DirectCast(pnlAppeal.Controls(0), ucAppeal)
                    If uc IsNot Nothing Then
                        uc.ClearControl()
                    End If
                End If
                'The AreasOfLaw for the Appeal has been saved with the Appeal.
                For Each appeal In _case.Appeals
                    ' Each appeal record is cleared after the save, since its areas of law were
                    ' saved along with it.
                    appeal.ClearRecord()
                Next
            End If


            If utcCase.SelectedTab IsNot Nothing Then
                If String.Compare(utcCase.SelectedTab.Key, "ucBondManagement", True) = 0 Then
                    'we need to save the ucBondManagement control since saveCollectionControl was modified to NOT save for speed
                    Dim control As ucBondManagement = TryCast(utcCase.SelectedTab.TabPage.Controls.Item(0).Controls.Item(0), ucBondManagement)
                    ' Only the bond tab that is currently selected is saved here, before the
                    ' generic collection save below. TryCast expects the control two levels down,
                    ' at the first child of the first child of the tab page.
                    control.SaveAsNecessary()

                End If

                ' The key of the selected tab picks which collection control gets saved. Tabs that
                ' are not selected are not saved at this point.
                SaveCollectionControl(utcCase.SelectedTab.Key)
            End If

            ' Clearing the active case, closing the list cases and closing the global case all
            ' have to come before the grids are disposed and the tracker is reset below.
            If _case IsNot Nothing Then _case.ClearUserActiveCase()

            ' Close any listcases
            CloseCurrentListCases()

            CourtGlobal.Globals.CloseGlobalCase(_case, False)
            ActiveProcess = False
            IsJuvenile = False
            Me.RedactionNeeded = False
            'Must dispose of UltraGrid Native Control
            Me.DisposeOfGrids()
            If _courtDocketManager IsNot Nothing Then CourtDocketManager.Dispose()
            ' Empty strings are written to the current user's party tracker so it no longer shows
            ' this case.
            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CourtGlobal.CurrentUser.PartyTrackerID, String.Empty, "", "")
            CurrentCaseSelection = Nothing

        Catch ex As Exception
            ' Exceptions during cleanup are reported but leave e.Cancel untouched. The form closes
            ' even when some of the steps above did not run.
            CourtGlobal.ShowError(New ApplicationException($"Error Closing Case Form for Case { CurrentCaseString()} {ex.Message}", ex), "")
        End Try
    End Sub

    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        ' Flyouts from the docket grid and from the form itself are closed before the base class
        ' raises the Closing event.
        If _ucCaseDocketGridControl IsNot Nothing Then _ucCaseDocketGridControl.EnsureNoFlyout()
        'ensure any popup (like a sub window within this Form is closed!!)
        Me.EnsureNoFlyout()
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Disposes the native grid inside each of the three grid tabs. It is called from FormClosing
    ''' after saving, so the grids are no longer needed. Tab keys that are not listed, including
    ''' General, are left alone.
    ''' </summary>
    Private Sub DisposeOfGrids()
        Try
            For Each tab As UltraTab In utcCase.Tabs
                Select Case tab.Key
                    Case "General"

                    Case "ucCaseEventsgrid", "ucCaseFeesGrid", "ucCasedocketGridControl"
                        Dim panl As Panel = Nothing

                        'tab's always have a panel(0)
                        Dim bpanelList As Integer = 0
                        ' This scans for the first Panel on the tab page. If there is none, Exit
                        ' Sub ends the whole method, not only this tab, so grids on later tabs are
                        ' not reached.
                        While Not TypeOf utcCase.Tabs(tab.Key).TabPage.Controls(bpanelList) Is Panel
                            bpanelList += 1
                            If bpanelList = utcCase.Tabs(tab.Key).TabPage.Controls.Count Then Exit Sub
                        End While
                        If TypeOf utcCase.Tabs(tab.Key).TabPage.Controls(bpanelList) Is Panel Then
                            panl = DirectCast(utcCase.Tabs(tab.Key).TabPage.Controls(bpanelList), Panel)
                            ' The user control inside the panel is named exactly like the tab key.
                            ' A tab whose control was never created has no such child and is
                            ' skipped.
                            If panl.Controls.ContainsKey(tab.Key) Then
                                ' DirectCast throws if the named child does not derive from
                                ' FENRIZABaseCollectionUC. The Catch below reports the error and
                                ' stops the loop.
                                Dim uc = DirectCast(panl.Controls(tab.Key), FENRIZABaseCollectionUC)
                                Select Case True
                                    Case TypeOf uc Is ucCaseEventsGrid
                                        DirectCast(uc, ucCaseEventsGrid).fgCaseEvents.Dispose()
                                    Case TypeOf uc Is ucCaseFeesGrid
                                        DirectCast(uc, ucCaseFeesGrid).fgFees.Dispose()
                                    Case TypeOf uc Is ucCaseDocketGridControl
                                        ' The docket grid sits one level deeper than the other
                                        ' two, at pnlGridControl, then the control named
                                        ' "ucCaseDocketGrid", then fgDockets.
                                        Dim tempControl = DirectCast(DirectCast(uc, ucCaseDocketGridControl).pnlGridControl.Controls("ucCaseDocketGrid"), ucCaseDocketGrid).fgDockets
                                        tempControl.Dispose()
                                End Select
                            End If
                        End If
                End Select
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Disposing Grids for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub

    Private Sub frmCaseInformation_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'Kludge to relye on CaseClosed being the first item in the Args.Param
        If MdiParent IsNot Nothing AndAlso TypeOf MdiParent Is frmMain Then
            ' Decorates this window's MDI tab in the main window. Nothing happens when the parent
            ' is not frmMain or when the tab's form has been renamed so that its lowercased Name
            ' no longer matches.
            Dim activeTab As MdiTab = DirectCast(MdiParent, frmMain).utMDI.TabFromForm(Me)
            If activeTab IsNot Nothing Then
                If activeTab.Form IsNot Nothing Then
                    If activeTab.Form.Name.ToLower = "frmcaseinformation" Then
                        ' The first activation sets the tab font size from the settings and picks
                        ' an icon for the open mode. Closed single cases get the closed-case icon
                        ' and lists and dockets get the menu icon.
                        If activeTab.Settings.TabAppearance.Image Is Nothing Then
                            activeTab.Settings.TabAppearance.FontData.SizeInPoints = CSng(Globals.Settings.CaseTabFontSize)
                            Select Case OpenMode
                                Case eOpenMode.SingleCase
                                    If _case IsNot Nothing AndAlso _case.CaseStatus = "CLOS" Then
                                        activeTab.Settings.TabAppearance.Image = My.Resources.CaseClosed_24
                                    Else
                                        activeTab.Settings.TabAppearance.Image = My.Resources.Folder_24
                                    End If
                                Case eOpenMode.List
                                    activeTab.Settings.TabAppearance.Image = My.Resources.Menu_24
                                Case eOpenMode.CourtDocket
                                    activeTab.Settings.TabAppearance.Image = My.Resources.Menu_24
                            End Select
                        Else
                            ' Once an icon exists, it is only reset when the caller passes an
                            ' object whose ToString is "CaseClosed" as the sender. This lets a
                            ' status change update an open tab.
                            If sender.ToString = "CaseClosed" AndAlso OpenMode = eOpenMode.SingleCase Then
                                If _case IsNot Nothing AndAlso _case.CaseStatus = "CLOS" Then
                                    activeTab.Settings.TabAppearance.Image = My.Resources.CaseClosed_24
                                Else
                                    activeTab.Settings.TabAppearance.Image = My.Resources.Folder_24
                                End If
                            End If
                        End If
                        ' For single cases with a known status, this block runs on every
                        ' activation and overrides the icon chosen above. For example, "REOP"
                        ' gives the tooltip "<tab text>, new line, Status: Reopened" and the
                        ' folder icon. Any other status code leaves the tooltip and icon as set
                        ' above.
                        If OpenMode = eOpenMode.SingleCase AndAlso _case IsNot Nothing Then
                            Select Case _case.CaseStatus
                                Case "CLOS"
                                    activeTab.ToolTip = activeTab.TextResolved & Environment.NewLine & "Status: Closed"
                                    activeTab.Settings.TabAppearance.Image = My.Resources.CaseClosed_24
                                Case "OPEN"
                                    activeTab.ToolTip = activeTab.TextResolved & Environment.NewLine & "Status: Open"
                                    activeTab.Settings.TabAppearance.Image = My.Resources.Folder_24
                                Case "PEND"
                                    activeTab.ToolTip = activeTab.TextResolved & Environment.NewLine & "Status: Pending"
                                    activeTab.Settings.TabAppearance.Image = My.Resources.Folder_24
                                Case "REOP"
                                    activeTab.ToolTip = activeTab.TextResolved & Environment.NewLine & "Status: Reopened"
                                    activeTab.Settings.TabAppearance.Image = My.Resources.Folder_24

                            End Select
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the juvenile, hidden-from-web and redaction badges with their labels, each following
    ''' its own flag. Passing False hides the shared panel when all three flags are False. Passing
    ''' True keeps the panel shown even with no badge. Nothing changes while _skipFlasherTillLater
    ''' is set.
    ''' </summary>
    Private Sub SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(ByVal visibility As Boolean)
        If Not _skipFlasherTillLater Then
            If visibility = False Then
                ' Example: juvenile False, security True, redaction False with visibility False.
                ' The panel stays visible and only the security badge and lblHiddenFromWeb show.
                If _bJuvenile = False AndAlso _casesecurity = False AndAlso _redactionneeded = False Then
                    pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Visible = False
                Else
                    pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Visible = True
                End If
                utbJuvenile.Visible = _bJuvenile
                lblJuvenile.Visible = _bJuvenile
                utbCaseSecurity.Visible = _casesecurity
                lblHiddenFromWeb.Visible = _casesecurity

                utbRedactionNeeded.Visible = _redactionneeded
                lblRedactionNeeded.Visible = _redactionneeded
            Else
                pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded.Visible = True
                utbJuvenile.Visible = _bJuvenile
                lblJuvenile.Visible = _bJuvenile
                utbCaseSecurity.Visible = _casesecurity
                lblHiddenFromWeb.Visible = _casesecurity
                utbRedactionNeeded.Visible = _redactionneeded
                lblRedactionNeeded.Visible = _redactionneeded
            End If
        End If

    End Sub

    ''' <summary>
    ''' This follows the same rules as the juvenile panel, but for the active-process and
    ''' confidential-address badges. With both flags False and visibility False, the panel is
    ''' hidden. It is also gated by _skipFlasherTillLater.
    ''' </summary>
    Private Sub SetV_pnl_utbActiveProcess_utbConfidentialAddress(ByVal visibility As Boolean)
        If Not _skipFlasherTillLater Then
            If visibility = False Then
                If _ActiveProcess = False AndAlso _confidentialaddress = False Then
                    pnl_utbActiveProcess_utbConfidentialAddress.Visible = False
                Else
                    pnl_utbActiveProcess_utbConfidentialAddress.Visible = True
                End If
                utbActiveProcess.Visible = _ActiveProcess
                lblActiveProcess.Visible = _ActiveProcess

                utbConfidentialAddress.Visible = _confidentialaddress
                lblConfidentialAddress.Visible = _confidentialaddress
            Else
                pnl_utbActiveProcess_utbConfidentialAddress.Visible = True
                utbActiveProcess.Visible = _ActiveProcess
                lblActiveProcess.Visible = _ActiveProcess


                utbConfidentialAddress.Visible = _confidentialaddress
                lblConfidentialAddress.Visible = _confidentialaddress
            End If
        End If
    End Sub

    ''' <summary>
    ''' This follows the same panel rules for the interpreter and party-alert badges, but it has no
    ''' _skipFlasherTillLater check, so it always applies.
    ''' </summary>
    Private Sub SetV_pnl_utbInterpreter_utbPartyAlert(ByVal visibility As Boolean)
        If visibility = False Then
            If _interpreter = False AndAlso _partyalert = False Then
                pnl_utbInterpreter_utbPartyAlert.Visible = False
            Else
                pnl_utbInterpreter_utbPartyAlert.Visible = True
            End If
            utbInterpreter.Visible = _interpreter
            lblInterpreterNeeded.Visible = _interpreter

            utbPartyAlert.Visible = _partyalert
            lblPartyAlerts.Visible = _partyalert
        Else
            ' Always set visible at the beginning of processing the Form
            ' like we do at the end of the form's load
            pnl_utbInterpreter_utbPartyAlert.Visible = True

            utbInterpreter.Visible = _interpreter
            lblInterpreterNeeded.Visible = _interpreter

            utbPartyAlert.Visible = _partyalert
            lblPartyAlerts.Visible = _partyalert
        End If
    End Sub


    ''' <summary>
    ''' Closes the overflow drop-down that raised the click, then passes the click to the shared
    ''' toolbar handler with the drop-down as the sender.
    ''' </summary>
    Private Sub OverflowItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        CType(sender, ToolStripDropDown).Close()
        ToolStrip_ItemClicked(sender, e)
    End Sub

    Private Sub frmCaseInformation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            btnMultiEdit.Visible = False
            ' Mono raises only the overflow's ItemClicked for a toolbar item clicked in its overflow,
            ' and leaves the overflow open over the window that the item opens (joined once: Refresh
            ' runs this handler again)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then RemoveHandler utbMainToolbar.OverflowButton.DropDown.ItemClicked, AddressOf OverflowItemClicked : AddHandler utbMainToolbar.OverflowButton.DropDown.ItemClicked, AddressOf OverflowItemClicked
            If Type.GetType("Mono.Runtime") IsNot Nothing Then RemoveHandler utbCourtDocket.OverflowButton.DropDown.ItemClicked, AddressOf OverflowItemClicked : AddHandler utbCourtDocket.OverflowButton.DropDown.ItemClicked, AddressOf OverflowItemClicked
            If Type.GetType("Mono.Runtime") IsNot Nothing Then RemoveHandler utbList.OverflowButton.DropDown.ItemClicked, AddressOf OverflowItemClicked : AddHandler utbList.OverflowButton.DropDown.ItemClicked, AddressOf OverflowItemClicked

            ' A form with no MDI parent is hidden and left unconfigured. Every step after this one
            ' applies only to windows hosted in the main window.
            If Me.MdiParent Is Nothing Then
                ' this occurs from celililte when you make a calendar remove event and the 
                ' form still exists, but then is closed
                Me.Visible = False
                Return
            End If
            pnlListGrid.Visible = False
            ' Each SetV call right after sets the badge visibility again from its flag. The
            ' explicit False therefore only stays in place while _skipFlasherTillLater blocks
            ' those calls.
            utbActiveProcess.Visible = False
            SetV_pnl_utbActiveProcess_utbConfidentialAddress(False)
            utbJuvenile.Visible = False
            SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(False)


            ' SelectMode must run before SetToolPermissions and the report refresh, because it
            ' decides which toolbars are shown for the open mode.
            SelectMode()
            SetToolPermissions()
            RefreshPrintReports()
            btnViewJailData.Visible = Globals.Settings.MuniSystem ' for muni systems only

            ' If the globals "OpenCaseOnAnyJudicialOfficer setting is true"
            ' and the user can unlock a readonly case
            ' make the unlock visible
            btnUnlockCase.Visible = False
            ' The unlock button appears only when the user has the UnlockReadOnlyCase right, a
            ' court type is set, a case is loaded, and that case is read-only. Any one of these
            ' missing leaves it hidden.
            If CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("UnlockReadOnlyCase") Then
                If _courtType IsNot Nothing Then
                    If _case IsNot Nothing Then
                        If _case.IsReadOnly Then
                            btnUnlockCase.Visible = True
                        End If
                    End If
                End If
            End If

            Select Case OpenMode
                Case eOpenMode.SingleCase
                    ' Done in SelectMode
                Case eOpenMode.List

                    btnDetails.ToolTipText = "Toggle List/Details Mode  (" & CourtKeys.ToggleDetails.ToString & ")"
                    Me.DisplayLists(False, False)
                    ' Close is posted with BeginInvoke instead of being called directly, so the
                    ' window closes after this Load handler has returned.
                    If _listCancelled Then BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Case eOpenMode.CourtDocket
                    ' The filter string passed here combines the CourtDocket and CaseEvents
                    ' program controls. Docket windows get both sets of forms on their toolbar.
                    CourtGlobal.PopulateFormsOnToolbar(utbCourtDocket, "CourtDocket' OR ProgramControl='CaseEvents", mnuBatchPrint, AddressOf ToolStrip_ItemClicked, AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, 0)

                    btnDetails.ToolTipText = "Toggle List/Details Mode (" & CourtKeys.ToggleDetails.ToString & ")"
                    ShowImageViewer = False
                    splImageControl.Visible = False
                    pnlHolder.Visible = False
                    ' Docket mode hides the image viewer completely, sets the flag, hides the
                    ' splitter and panel, and sets the split position to zero, before the docket
                    ' is opened.
                    splImageControl.SplitPosition = 0
                    OpenCourtDocket()
                    If _listCancelled Then BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Case eOpenMode.MultipleCases

            End Select
            RemoveHandler ucImage.DocumentCountUpdate, AddressOf UpdateDocketTabText
            ' Removing and then adding the handler keeps ucImage attached only once, even though
            ' Refresh runs Load again.
            AddHandler ucImage.DocumentCountUpdate, AddressOf UpdateDocketTabText
            CreateContainerControlsForToolBar()

        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException($"Error Loading Case Information for Case {CurrentCaseString()} {ex.Message}", ex), "")
        End Try
    End Sub

    ''' <summary>
    ''' The alerts control is created on first read and its EditingDate handler is attached at the
    ''' same time, so it is subscribed only once. The setter ignores any value it is given.
    ''' </summary>
    Private Property CaseAlertControl As ucCaseAlerts
        Get
            If _ucCaseAlerts Is Nothing Then
                _ucCaseAlerts = New ucCaseAlerts()
                AddHandler _ucCaseAlerts.EditingDate, AddressOf HandleEditingDate
            End If
            Return _ucCaseAlerts
        End Get
        Set(ByVal value As ucCaseAlerts)

        End Set
    End Property

    Private Sub HandleEditingDate(ByVal sender As Object, ByVal e As EventArgs)
        ' The 100-pixel growth happens once per form, because heightadded is only ever set to True
        ' here. DoEvents lets the resized drop-down lay out before the date picker opens.
        If Not heightadded Then
            With Me.CaseAlertControl
                .Height += 100 'create fudge room for datetimepicker control tossup
            End With
            With Me.btnCaseAlerts.DropDown
                .Height += 100 'create fudge room for datetimepicker control tossup
            End With
            System.Windows.Forms.Application.DoEvents()
            heightadded = True
        End If
    End Sub

    Private Sub CreateContainerControlsForToolBar()
        ' Create a place holder for any Controls on the ToolStrip
        ' This prevent over run on the ToolStrip and allows it to adjust
        If btnCaseAlerts.DropDownItems.Count = 0 Then
            Dim pnl As New Panel
            Dim sz As New System.Drawing.Size(Me.CaseAlertControl.Size.Width, Me.CaseAlertControl.Size.Height)
            ' Example: an alerts control of 300×200 gets a 300×250 panel. The date picker grows
            ' the control itself later, in HandleEditingDate.
            sz.Height = sz.Height + 50 'create fudge room for datetimepicker control tossup
            pnl.Size = sz
            pnl.Controls.Add(CaseAlertControl)
            Me.CaseAlertControl.Location = New Point(0, 0)

            ' Add the Control host as the twice illustrated in
            ' MSDN documentation
            ' http://msdn.microsoft.com/en-us/library/system.windows.forms.toolstripcontrolhost.toolstripcontrolhost(v=vs.90).aspx
            Dim tsch As New ToolStripControlHost(pnl)
            tsch.AutoSize = True
            btnCaseAlerts.DropDownItems.Add(tsch)
        End If
    End Sub


    ''' <summary>
    ''' Recomputes tool availability from the case, the user rights and the settings. It is called
    ''' from Load and on read-only changes. A missing case disables or hides every case-dependent
    ''' tool.
    ''' </summary>
    Protected Sub SetToolPermissions()

        btnNewCase.Enabled = Globals.CourtTypes.CanAddAtLeastOneCourtType
        btnAddCodefendants.Enabled = _case IsNot Nothing AndAlso _case.CourtType IsNot Nothing AndAlso _case.CourtType.AllowCodefendants

        btnCashier.Enabled = _case IsNot Nothing
        btnResendToTCATS.Enabled = Globals.LoggedInParty.Rights.CanAccess("SendToTCATS")

        btnCaseFileLocation.Visible = Settings.CaseTrackerEnabled > 0

        ' Next and Previous are only offered while the list binding source has no data source,
        ' meaning the window is not browsing a list.
        btnNextCase.Visible = bsList.DataSource Is Nothing
        btnPreviousCase.Visible = bsList.DataSource Is Nothing
        ' The edit-defendant button needs at least one citation or case charge on the case.
        btnEditDefendant.Visible = _case IsNot Nothing AndAlso ((_case.Citations.Count > 0) OrElse (_case.CaseCharges.Count > 0))

        ' Accept is offered only for the four pending status codes listed here, and only if the
        ' user passes OnlyCanAccess for AcceptPendingCase.
        btnAcceptPendingCase.Visible = (_case IsNot Nothing) AndAlso (_case.CaseStatus = "PEND" OrElse _case.CaseStatus = "EFILEP" OrElse _case.CaseStatus = "BOOKINGP" OrElse _case.CaseStatus = "WARRANTP") AndAlso (CourtGlobal.Rights.OnlyCanAccess("AcceptPendingCase"))
        btnGeneralNotes.Visible = (_case IsNot Nothing) AndAlso Globals.Settings.ShowGeneralNotes

        btnRelateCases.Visible = (_case IsNot Nothing) AndAlso (CourtGlobal.CurrentUser.Rights.OnlyCanAccess("AllowRelateCasesToolOption"))

        btnViewAdditionalFields.Visible = _case IsNot Nothing AndAlso _case.CourtTypePresentation IsNot Nothing AndAlso _case.CourtTypePresentation.CaseAdditionalFields


        ' Add Special Event also requires the form not to be read-only. This is why
        ' ReadOnlyChanged calls this method again.
        btnAddSpecialEvent.Enabled = Globals.Database.CurrentUser.Rights.CanAccess("AddSpecialEvent") AndAlso (Not MyBase.ReadOnly)
        btnOtherImages.Visible = _case IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(Globals.Settings.ExternalImageProvider)

        btnExportImages.Visible = ShowImageViewer AndAlso CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ExportImagesFromCaseList")

    End Sub


    ''' <summary>
    ''' Switches toolbars and panels between the open modes. Single-case mode only hides the list
    ''' and docket pieces and leaves the main toolbar as it is. MultipleCases changes nothing by
    ''' itself, and the multiple-cases toolbar is hidden in every mode.
    ''' </summary>
    Private Sub SelectMode()
        ' Invisible/Enable the Uto Toolbars and the like
        Try
            Select Case OpenMode
                Case eOpenMode.SingleCase
                    utbList.Visible = False
                    pnl_utbList.Visible = False
                    utbCourtDocket.Visible = False
                    pnl_utbCourtDocket.Visible = False
                    pnl_bnList2.Visible = False
                    utbTCATS.Visible = False
                    pnl_utbTCATSErrors.Visible = False
                    pnlGridSearch.Visible = False
                    splGrids.Visible = False
                    btnInCourt.Visible = False

                Case eOpenMode.List
                    utbMainToolbar.Visible = False
                    pnl_utbMainToolbar.Visible = False
                    utbCourtDocket.Visible = False
                    pnl_utbCourtDocket.Visible = False
                    pnl_bnList2.Visible = True
                    bnList2.Visible = True
                    bnList2.BringToFront()
                    utbList.Visible = True
                    pnl_utbList.Visible = True
                    ' The validation toolbar appears only for a positive ListQueryID that resolves
                    ' to a query whose key matches one of the two prevalidation keys, ignoring
                    ' case. Every other list hides it.
                    If ListQueryID > 0 AndAlso Globals.Queries(ListQueryID) IsNot Nothing Then
                        If String.Compare(Globals.Queries(ListQueryID).QueryKey, "TCATSPrevalidate2", True) = 0 OrElse _
                           String.Compare(Globals.Queries(ListQueryID).QueryKey, "OBTSPreValidation", True) = 0 Then
                            utbTCATS.Visible = True
                            pnl_utbTCATSErrors.Visible = True
                        Else
                            utbTCATS.Visible = False
                            pnl_utbTCATSErrors.Visible = False
                        End If
                    Else
                        utbTCATS.Visible = False
                        pnl_utbTCATSErrors.Visible = False
                    End If
                    pnlGridSearch.Visible = True
                    splGrids.Visible = True
                    btnInCourt.Visible = False
                    Exit Select
                Case eOpenMode.CourtDocket
                    utbMainToolbar.Visible = False
                    pnl_utbMainToolbar.Visible = False
                    utbList.Visible = False
                    pnl_utbList.Visible = False
                    pnl_bnList2.Visible = True
                    bnList2.Visible = True
                    bnList2.BringToFront()
                    utbTCATS.Visible = False
                    pnl_utbTCATSErrors.Visible = False
                    utbCourtDocket.Visible = True
                    pnl_utbCourtDocket.Visible = True
                    pnlGridSearch.Visible = True
                    splGrids.Visible = True
                    btnInCourt.Visible = True

                Case eOpenMode.MultipleCases
            End Select
            utbMultipleCases.Visible = False
            pnl_utbMultipleCases.Visible = False
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException($"Error setting Opening mode ({StringUtils.GetString(OpenMode, "")} for Case {CurrentCaseString()} {ex.Message}", ex), "")
        End Try
    End Sub

End Class
