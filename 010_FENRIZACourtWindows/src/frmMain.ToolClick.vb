' Routes clicks from the main tool strip and from every listed menu or drop-down to the matching
' command, all through one handler. A click first closes the top-level menus when the item is a
' leaf, then passes a tab-limit check and a role check before any command runs. The command is
' chosen in three stages: the accessible name compared in lower case, then the exact accessible
' name, then the item's Name. Report items either print for the active case form, looping over its
' selected list rows, or open a standalone report tab. The global `InCourtPrinting` and
' `PreserveUserEnteredValues` flags are set only while a report prints.
Imports C1.Win.C1FlexGrid
Imports System.Collections.Generic
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win.UltraWinToolbars
Imports CrystalDecisions.Shared
Imports System.Enum
Imports System.IO
Imports FENRIZA.Workflow
Imports FENRIZA.Court.Business
Imports FENRIZA.Core.Extensions
Imports CourtConstants.Admin
Imports FENRIZALib

Partial Public Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Each source raises the same event args, so `e.ClickedItem` is the only input used.
    ''' Accessible names, Names and Tags set on the menu items decide which branch runs.
    ''' </summary>
    Private Sub utmMain_ToolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, _
        mnuFile.DropDownItemClicked, mnuCaseManagement.DropDownItemClicked, mnuPrint.DropDownItemClicked, _
        mnuAccounting.DropDownItemClicked, mnuReports.DropDownItemClicked, mnuAdmin.DropDownItemClicked, _
        mnuTracking.DropDownItemClicked, mnuTools.DropDownItemClicked, mnuHelp.DropDownItemClicked, _
        mnuNewMuni.DropDownItemClicked, mnuSearchCasesMuni.DropDownItemClicked, mnuByListPopupMuni.DropDownItemClicked, _
        mnuImportListPopupMuni.DropDownItemClicked, mnuMostRecentCasesMuni.DropDownItemClicked, btnNewCaseMuni.DropDownItemClicked, _
        btnNewPendingCaseMuni.DropDownItemClicked, mnuNewCaseBatchMuni.DropDownItemClicked, btnCitationScanTransmitterMuni.DropDownItemClicked, _
        mnuNewCaseBatch.DropDownItemClicked, mnuByListPopup.DropDownItemClicked, mnuImportListPopup.DropDownItemClicked, _
        mnuExportListPopup.DropDownItemClicked, mnuMostRecentCases.DropDownItemClicked, btnCitationScanTransmitter.DropDownItemClicked, _
        mnuCalendar.DropDownItemClicked, btnPrinters.DropDownItemClicked, mnuWindowSize.DropDownItemClicked
        ' Only items with no sub-items close the menus. Clicking an item that opens a submenu
        ' leaves the top-level menus open so the submenu stays visible.
        If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripDropDownItem Then
            If CType(e.ClickedItem, System.Windows.Forms.ToolStripDropDownItem).DropDownItems.Count = 0 Then
                mnuFile.HideDropDown()
                mnuPrint.HideDropDown()
                mnuCaseManagement.HideDropDown()
                mnuAccounting.HideDropDown()
                mnuReports.HideDropDown()
                mnuTracking.HideDropDown()
                mnuAdmin.HideDropDown()
                mnuTools.HideDropDown()
                mnuHelp.HideDropDown()
            End If
        End If

        ' Without `Globals` no settings, roles or queries can be read, so the click is ignored
        ' before the wait cursor is set.
        Dim maxTabs As Integer = 0
        If Globals Is Nothing Then
            Exit Sub
        End If

        'Grab the maximum tab amount from the settings
        maxTabs = Globals.Settings.MaximumTabCount

        'Validate that it doesn't exceed the maximum tab amount.
        Dim skipTabCheck As Boolean = False
        ' Log off, re-log and exit are exempt from the tab limit, so the user can still leave when
        ' the limit is reached.
        If New String() {"btnLogOff", "btnReLog", "btnExit"}.Contains(e.ClickedItem.Name) Then
            skipTabCheck = True
        End If

        ' A limit of zero or less turns the check off. With a limit of 10 and 10 MDI children
        ' open, any other item is refused. This happens even when the item would not open a new
        ' tab.
        If maxTabs > 0 AndAlso Me.MdiChildren.Count >= maxTabs AndAlso Not skipTabCheck Then
            MessageBox.Show($"The system is limited to having {maxTabs} tabs displayed at once. {System.Environment.NewLine}Please close unused tabs in order to display additional items.", "Maximum Open Tab Count Exceeded!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' `DoEvents` lets the wait cursor repaint before the possibly long command starts on the
        ' UI thread.
        Application.UseWaitCursor = True
        Application.DoEvents()
        'Order of branching can be important.
        'Commands based on accessible names
        Dim accessibleName As String = CStrFromObj(e.ClickedItem.AccessibleName)

        'UserPermissons
        If Not New String() {"report", "admin", "mrocases"}.Contains(accessibleName.ToLower) AndAlso Not CanAccessMenu(e.ClickedItem.Name) Then
            ' Report, admin and recent-case items (named by the case, so no right names them) skip the generic CanAccessMenu check. The cursor is cleared
            ' before the modal message so it does not stay busy.
            Application.UseWaitCursor = False
            ' The role name is looked up in `Globals.Roles` by the current user's `RoleID` for the
            ' refusal message.
            MsgBox("Your role (" & Globals.Roles(CurrentUser.RoleID).RoleName & ") does not have the rights to use the Menu item " & e.ClickedItem.Text & ".", MsgBoxStyle.Exclamation, "Action Not Allowed")
            Exit Sub
        End If

        ' Branches here match the accessible name in any letter case. "report" and "admin" end the
        ' handler. The list, new-case and search branches fall through to the later `Select`
        ' blocks, which then compare the exact accessible name and the item's Name.
        Select Case accessibleName.ToLower
            Case "report"
                ' Both stay Nothing when no case form is active, and are passed on as Nothing in
                ' that case.
                Dim currentCase As cCase = Nothing
                Dim currentEvent As cEvent = Nothing

                Dim form As frmCaseInformation = GetActiveCaseForm()
                If form IsNot Nothing Then
                    currentCase = form.CaseObject
                    currentEvent = form.CourtDocketManager.SelectedEvent
                End If

                ' Report item names carry the query ID as their third underscore-separated part.
                ' For example, a name of the form a_b_42 selects query 42 from `Globals.Queries`.
                Dim arr() As String = e.ClickedItem.Name.Split("_".ToCharArray)

                ' The `Using` block disposes the query when the report branch ends, including on
                ' an exception.
                Using query As cQuery = Globals.Queries(Convert.ToInt32(arr(2)))
                    Try
                        ' A non-empty `ProgramControl` marks a report that prints in case context
                        ' and needs a case form. An empty one is shown as its own report tab.
                        If query.ProgramControl.Length > 0 Then

                            ' Print variables are cleared before printing and again after the
                            ' multi-row loop, so values from a previous print do not leak in.
                            Printing.ClearPrintVariables()
                            Globals.InCourtPrinting = True
                            Globals.PreserveUserEnteredValues = True

                            Dim printerName As String = String.Empty
                            ' Only "Label" and "Check" queries pick a configured printer, the
                            ' first slot of that kind. Any other value leaves the name empty.
                            Select Case query.Printer
                                Case "Label"
                                    printerName = Printing.GetPrinterName(Printing.Printers.Label, 1)
                                Case "Check"
                                    printerName = Printing.GetPrinterName(Printing.Printers.Check, 1)
                            End Select

                            If form IsNot Nothing Then
                                ' OpenMode SingleCase prints once for the form's own case and selected docket
                                ' event. Any other mode treats the form as a list and prints for each
                                ' selected row.
                                If form.OpenMode = frmCaseInformation.eOpenMode.SingleCase Then
                                    'Run Report
                                    PrintReport(query.QueryID, currentCase, currentEvent, printerName, 1)
                                Else
                                    ' Receives each row's parsed `CaseID`. It is reused across
                                    ' rows and checked for zero before use.
                                    Dim caseID As Integer = 0

                                    ' A list without a `CaseID` column prints nothing and shows no
                                    ' message.
                                    If form.fgList.Cols.Contains("CaseID") Then
                                        Dim listOfQueries As New List(Of cQuerySaveHeader)
                                        Dim singleQuery As cQuerySaveHeader = Nothing
                                        ' Despite its name, this collection holds the opened
                                        ' `cCase` objects. They are passed to the combined report
                                        ' view and closed at the end.
                                        Dim caseIDs As New cCases(Globals.Database, Globals)

                                        Dim singleHTMLQuery As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)

                                        Dim formTemplates As FENRIZA.Court.Business.cDocumentTemplate = Nothing
                                        Dim wordForms As frmWordForm = Nothing

                                        ' A positive `DocumentTemplateID` routes rows to Word
                                        ' forms. If the template fails to load, the message is
                                        ' shown and `wordForms` stays Nothing, so the rows go
                                        ' through `Printing.Print` instead.
                                        If query.DocumentTemplateID > 0 Then
                                            formTemplates = New FENRIZA.Court.Business.cDocumentTemplate(Globals.Database, Globals)
                                            If formTemplates.Load(query.DocumentTemplateID) <= 0 Then
                                                MessageBox.Show("Could not load document template, please make sure the document template exists.")
                                            Else
                                                wordForms = New frmWordForm
                                            End If
                                        End If

                                        ' Rows are walked in grid order, so cases are queued or
                                        ' printed in the order they appear in the list.
                                        For Each row As Row In form.fgList.Rows
                                            ' A row must be both selected and visible. Selected
                                            ' rows hidden by a filter are skipped.
                                            If row.Selected AndAlso CType(row, C1.Win.C1FlexGrid.RowCol).Visible Then
                                                ' Rows whose `CaseID` cell is empty, not an integer,
                                                ' or 0 are skipped silently.
                                                If (Integer.TryParse(Convert.ToString(row("CaseID")), caseID)) Then
                                                    If caseID <> 0 Then
                                                        ' Opens the case through the global case store.
                                                        ' Cases kept in `caseIDs` are closed again after the
                                                        ' report view.
                                                        currentCase = Globals.OpenGlobalCase(caseID)
                                                        If currentCase IsNot Nothing Then
                                                            If wordForms IsNot Nothing Then
                                                                'Add case to the queue of Word Forms
                                                                wordForms.AddSingleTemplates(formTemplates, query, Nothing, currentCase, currentEvent)
                                                            Else
                                                                ' `currentEvent` is still the docket event selected
                                                                ' on the active form, so every row's case prints
                                                                ' with that same event.
                                                                singleQuery = Printing.Print(query, Nothing, currentCase, currentEvent, Nothing, "", 1, False, True, False, Nothing)
                                                            End If
                                                            If singleQuery IsNot Nothing Then
                                                                ' Results are kept only when the query prints to
                                                                ' Screen (compared ignoring case) or needs a
                                                                ' signature. Other results are not shown in the
                                                                ' combined view and are disposed at once.
                                                                If String.Equals(query.Printer, "Screen", StringComparison.CurrentCultureIgnoreCase) OrElse singleQuery.QuerySaves.RequiresSignature Then
                                                                    ' Each kept header is shown in the combined view.
                                                                    ' The case is added only once even when several
                                                                    ' selected rows share a `CaseID`.
                                                                    listOfQueries.Add(singleQuery)
                                                                    If Not caseIDs.Contains(currentCase) Then
                                                                        caseIDs.Add(currentCase)
                                                                    End If
                                                                Else
                                                                    ' Disposed at once because its output is not shown
                                                                    ' in the combined view.
                                                                    singleQuery.Dispose()
                                                                End If
                                                            End If

                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' Word forms are shown once, after all selected cases are
                                        ' queued, and modelessly.
                                        If wordForms IsNot Nothing Then
                                            wordForms.Show()
                                        End If

                                        If listOfQueries.Count > 0 Then
                                            ' All kept results appear together in one modal report
                                            ' window. It is disposed as soon as it closes.
                                            Dim multipleQueryView As New frmReport(listOfQueries.ToArray, caseIDs)
                                            multipleQueryView.ShowDialog()
                                            multipleQueryView.Dispose()
                                        End If

                                        ' Skipping `singleQuery` here leaves its disposal to the
                                        ' line after the loop, so that header is not disposed
                                        ' twice.
                                        For Each keptQuery As cQuerySaveHeader In listOfQueries
                                            If keptQuery IsNot singleQuery Then keptQuery.Dispose()
                                        Next
                                        listOfQueries = Nothing
                                        If singleQuery IsNot Nothing Then singleQuery.Dispose()
                                        singleQuery = Nothing
                                        ' Closes each case kept for the report view. The `False`
                                        ' argument is passed through unchanged.
                                        For Each c As cCase In caseIDs
                                            Globals.CloseGlobalCase(c, False)
                                        Next
                                        caseIDs.Dispose()
                                        caseIDs = Nothing
                                        Printing.ClearPrintVariables()
                                    End If
                                End If
                            Else
                                ' Reached only when no case form is active, since these reports
                                ' need a case.
                                MessageBox.Show("This report can only run from the case screen.", "Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Else
                            'Display New Report Window
                            Dim newReport As New frmReport
                            ' The report opens as an MDI child tab. "&" mnemonic markers are
                            ' stripped from the title, so "&Daily Totals" becomes "Report > Daily
                            ' Totals".
                            newReport.MdiParent = Me
                            newReport.Text = "Report > " & e.ClickedItem.Text.Replace("&", "") 'Views and other preview do not set this
                            newReport.Show()
                            ' If the report does not run, its empty tab is closed again.
                            If Not newReport.RunReport(query.QueryID, False, True, "", False) Then
                                CloseReportTab(newReport)
                            End If
                            Application.UseWaitCursor = False
                        End If
                    Finally
                        ' Runs on every path through the `Try`, so a failure while printing cannot
                        ' leave the in-court flags set.
                        Globals.InCourtPrinting = False
                        Globals.PreserveUserEnteredValues = False
                    End Try
                End Using
                Application.UseWaitCursor = False
                Exit Sub
            Case "admin"
                ' Admin items skip `CanAccessMenu` earlier and are handed whole to
                ' `ShowAdminForm`.
                ShowAdminForm(e)
                Application.UseWaitCursor = False
                Exit Sub
            Case "caselist"
                ' As with reports, the third underscore-separated part of the name is passed on as
                ' the list identifier.
                Dim arr() As String = e.ClickedItem.Name.Split("_"c)
                OpenList(arr(2), False)
            Case "importlist"
                Dim arr() As String = e.ClickedItem.Name.Split("_"c)
                ' The third part of the name selects the list to import.
                ImportList(arr(2))
            Case "exportlist", "export list"
                ' Export items open the list the same way as case-list items.
                Dim arr() As String = e.ClickedItem.Name.Split("_"c)
                OpenList(arr(2), False)
            Case "newcase"
                Dim arr() As String = e.ClickedItem.Name.Split("_"c)
                ' The third part of the name must be an integer, since `CInt` converts it into the
                ' case type passed to `AddNewCase`.
                AddNewCase(False, CInt(arr(2)))
            Case "searchcase"
                Dim arr() As String = e.ClickedItem.Name.Split("_"c)
                ' The third part of the name is passed to `ShowSearch` as its argument.
                ShowSearch(arr(2))
        End Select

        'Order of branching can be important.
        'Commands based on accessible names
        Select Case accessibleName
            ' Matched with exact case. Recent-case items keep the case ID in `Tag`, and their
            ' menus are closed before the case opens so they do not stay over the case tab.
            Case "MROCases"
                mnuMostRecentCases.HideDropDown()
                mnuMostRecentCasesMuni.HideDropDown()
                mnuFile.HideDropDown()
                mnuCaseManagement.HideDropDown()
                OpenSingleCase(CIntFromObj(e.ClickedItem.Tag))
                Exit Sub

        End Select

        ' Many cases list both a literal string and a control's Name, so items built at run time
        ' and designer controls reach the same command.
        Select Case e.ClickedItem.Name
            Case btnLogOff.Name
                Logoff(False)
            Case btnRelog.Name
                Logoff(True)
            Case btnExit.Name
                Application.UseWaitCursor = False
                ' With confirmation on, "No" is the default button. Errors from `CloseAllTabs` are
                ' ignored so the main form still closes.
                If Settings.ConfirmExitApplication Then
                    If MessageBox.Show("Are you sure you want to exit?", "Exit?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        Try
                            CloseAllTabs()
                        Catch ex As Exception

                        End Try
                        Me.Close()
                    End If
                Else
                    Try
                        CloseAllTabs()
                    Catch ex As Exception

                    End Try
                    Me.Close()
                End If

            ' Passing 0 and `False` opens a non-pending new case with no type chosen from a menu
            ' name.
            Case btnNewCase.Name, btnNewCaseMuni.Name
                AddNewCase(False, 0)
            Case "Open Single Case"
                OpenSingleCase()
            Case "btnListManagement"
                OpenList(0, False)
            Case btnCitationBatch.Name, btnCitationBatchMuni.Name
                ShowCitationEntry()
            Case "batchsearch", btnBatchSearch.Name, btnBatchSearchMuni.Name
                ShowBatchSearch()
            Case "btnCourtDocket", btnCourtDocketMuni.Name, btnByCourtDocket.Name
                OpenCourtDocket()
            Case "MyDocumentsQueue"
                ShowDocumentsQueue()
            Case "Cashier", btnCashier.Name
                ShowCashierForm(Nothing)
            Case "btnBondManagement", btnBondManagement.Name
                ShowBondManagement()
            Case "CashierCloseout", btnCashierCloseout.Name
                LaunchCashierCloseout()
            Case "Supervisor Closeout", btnSupervisorCloseout.Name
                LaunchSupervisorCloseout()
            Case "Checks", btnChecks.Name
                ShowChecksForm()
            Case "Judges Calendar", btnJudgesCalendar.Name
                OpenJudgesCalender()
            Case btnOfficerCalendar.Name
                OpenOfficerCalendar()
            Case "frmCalendarGrid"
                'Open a form where a calendar can be viewed
                Dim newForm As New frmCalendarGrid
                newForm.MdiParent = Me
                newForm.Show()
            Case "Export"
                'Exports objects to SQL
                ShowExportForm()
            Case "printscreen", btnPrintScreen.Name
                PrintWindowsForm(Me)
            Case "repairscan", btnRepairScan.Name
                RestartIMA()
            Case "consolidateopencases", btnConsolidateOpenCases.Name
                ConsolidateOpenCases()
            Case "transfercase", btnTransferCase.Name
                TransferCase()
            Case "copycase", btnCopyCase.Name
                CopyCase()
            Case "copydockets", btnCopyDockets.Name
                ' The cursor is cleared before the call rather than after it, so it is normal
                ' while `CopyDockets` runs.
                Application.UseWaitCursor = False
                CopyDockets()
            Case "seal", btnSeal.Name
                ' The pair's Key reports success and its Value is the affected case. Both must
                ' hold before the tab is refreshed and the case is moved into the recent-case
                ' list.
                Dim sealActiveCaseResults As KeyValuePair(Of Boolean, cCase) = SealActiveCase()
                If sealActiveCaseResults.Key AndAlso sealActiveCaseResults.Value IsNot Nothing Then
                    ' The refresh and recent-list update happen only when the active tab is a case
                    ' form.
                    If TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
                        utMDI.ActiveTab.Form.Refresh()
                        _mroCases.AddCase(sealActiveCaseResults.Value)
                        RepopulateMostRecentlyOpenedCasesList()
                    End If
                End If
            Case "expunge", btnExpunge.Name
                Dim expungeActiveCaseResults As KeyValuePair(Of Boolean, cCase) = ExpungeActiveCase()
                If expungeActiveCaseResults.Key AndAlso expungeActiveCaseResults.Value IsNot Nothing Then
                    If TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
                        utMDI.ActiveTab.Form.Refresh()
                        _mroCases.AddCase(expungeActiveCaseResults.Value)
                        RepopulateMostRecentlyOpenedCasesList()
                    End If
                End If
            Case "confidential", btnConfidential.Name
                Dim setCaseConfidentialResults As KeyValuePair(Of Boolean, cCase) = SetActiveCaseAsConfidential()
                If setCaseConfidentialResults.Key AndAlso setCaseConfidentialResults.Value IsNot Nothing Then
                    If TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
                        utMDI.ActiveTab.Form.Refresh()
                        _mroCases.AddCase(setCaseConfidentialResults.Value)
                        RepopulateMostRecentlyOpenedCasesList()
                    End If
                End If
            Case "Hide From Web", btnHideFromWeb.Name
                HideFromWebActiveCase()
            Case "setlabelprinter", btnSetLabelPrinter.Name
                ' After the slot-1 label printer changes, the printer menu items are rebuilt to
                ' show it.
                Printing.SetPrinter(Printing.Printers.Label, 1)
                ShowPrintersInMenuItems()
            Case "setcheckprinter", btnSetCheckPrinter.Name
                Printing.SetPrinter(Printing.Printers.Check, 1)
                ShowPrintersInMenuItems()
            Case "clearprinters", btnClearPrinters.Name
                Printing.ClearPrinters()
                ShowPrintersInMenuItems()
            Case "1280", "1024", "800", "640", btn1280.Name, btn1024.Name, btn800.Name, btn640.Name
                ' The size comes from the item Name after its three-letter prefix, so "btn1024"
                ' gives 1024.
                SizeWindow(Convert.ToInt32(e.ClickedItem.Name.Substring(3)))
            Case "View MyCourt"
                ShowMyCourt()
            Case "Change Password", btnChangePassword.Name
                ChangeCurrentUserPassword()

            Case "UserOptions", btnUserOptions.Name
                ShowUserOptions()
            Case "About", btnAbout.Name
                ShowAboutWindow()
            Case "WhatsNew", btnWhatsNew.Name
                ShowWhatsNew()
            Case "search", btnSearch.Name, mnuSearchCasesMuni.Name
                ShowSearch(0)
            Case "btnSendEmail", btnSendEmail.Name
                Application.UseWaitCursor = False
                SendEmail(Nothing, Nothing)
            Case "btnClearAttachments", btnClearAttachments.Name
                ClearAttachments(False)
            Case "casefiletracker", btnCaseFileTrackerMuni.Name, btnOldCaseFileTracking.Name
                'Show a form which you can enter in a case number and track the case file
                OpenCaseFileTracker()
            Case "InCourt"
                'Run the InCourt Program
                Application.UseWaitCursor = False
                ' `InCourt` runs as a modal dialog and is disposed by `Using` when it closes.
                Using programInCourt As New FENRIZA.Court.InCourt.frmMain
                    programInCourt.ShowDialog()
                End Using
            Case "ViewUserGuide", btnViewUserGuide.Name
                ' The guide is expected next to the executable. `Process.Start` opens it with the
                ' viewer associated with its file type, and any failure is reported rather than
                ' thrown.
                Dim userGuideFile As String = Application.StartupPath & "\Benchmark Application User Guide.pdf"
                If Not File.Exists(userGuideFile) Then
                    MessageBox.Show("Benchmark user guide is not available.  Please contact Contoso Software to update the user guide." & vbCrLf & Application.StartupPath, "User Guide Not Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Try
                        System.Diagnostics.Process.Start(userGuideFile)
                    Catch ex As Exception
                        MessageBox.Show("Could not open Benchmark user guide.  Please make sure Adobe Reader or Acrobat is installed and try again.", "Could Not Open User Guide", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Case "paymentplans", btnPaymentPlans.Name
                OpenPaymentPlans()
            Case "btnPayoff", btnPayoff.Name
                'Shows calculator
                ShowCalculator()
            Case "imagedocketentry"
                ShowImageDocketEntry()
            Case "centralscanning", "batchscanstatus", btnCentralScanning.Name
                ShowBatchScanStatus()
            Case "batchscan"
                ShowBatchScan()
            Case "Close Open Cases", btnCloseOpenCases.Name
                'Check any open windows can the cases are checked by queues.
                If utMDI.TabGroups.Count > 0 Then
                    MessageBox.Show("Please close all tabs before closing cases in memory.", "Cannot Close Open Cases", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.UseWaitCursor = False
                    Exit Sub
                End If
                ' Reached only with no tab groups, so no open window depends on the cases being
                ' closed.
                Globals.CloseAllOpenCases()
            Case "Insert Case Number"
                'Intended only as a fill in for missing Numbers
                Dim newCase As New cCase(Database, Globals)
                newCase.CaseStatus = "DELETED"
                Dim newForm As New frmEditCaseNumber(newCase, False)
                If newForm.ShowDialog = DialogResult.OK Then
                    newCase.Save()
                End If
                newCase.Dispose()
                newCase = Nothing
            Case "New Pending Case", btnNewPendingCase.Name, btnNewPendingCaseMuni.Name
                ' Passing `True` with type 0 makes the new case a pending one.
                AddNewCase(True, 0)
            Case "tracking", btnTracking.Name
                ' One storage form serves both the full management view and the current user's
                ' check-outs, chosen by display mode.
                ShowStorageManagement(frmTrackingManagement.enumDisplayMode.Management)
            Case "mycheckouts", btnMyCheckouts.Name
                ShowStorageManagement(frmTrackingManagement.enumDisplayMode.MyCheckouts)
            Case "IssuedBonds", btnIssuedBonds.Name
                ShowIssuedBondForm()
            Case "BondForfeitureRealization", btnBondForfeitureRealization.Name
                ShowBondForfeitureForm()
            Case "CitationScanTransmitter", "CitationScanTransmitterMuni", btnCitationScanTransmitter.Name, btnCitationScanTransmitterMuni.Name
                ShowCitationScanTransmitterForm()
            Case "PartyEditPartyCalendarLinks", btnPartyEditPartyCalendarLinks.Name
                ShowPartyEditPartyCalendarLinks()
            Case "PartyCalendar", btnPartyCalendar.Name
                ShowPartyCalendar()
            Case "dashboard", btnDashboard.Name
                ShowDashBoard()
            Case "CreateAgencyChecks", btnCreateAgencyChecks.Name
                ' The cursor is cleared first, and the checks form opens as an MDI child tab.
                Application.UseWaitCursor = False
                Dim newChecks As New frmCreateChecks
                newChecks.MdiParent = Me
                newChecks.Show()
            Case btnVORRequired.Name

                SetActiveCaseAsVORRequired()

        End Select
        ' Branches that do not exit early all end here, resetting the wait cursor set before
        ' dispatch.
        Application.UseWaitCursor = False
    End Sub

End Class
