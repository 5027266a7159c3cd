' Handles three jobs for the case in the active tab: toggling its security flags, printing reports
' for a case and event, and filtering the case print menu. The two security methods read the
' active tab's case and branch on its CaseSecurity. They ask the user to confirm, change the
' state, and set the matching toolbar caption. Both print methods look up a query by ID in
' Globals.Queries and build a list of data items from the query's ProgramControl. They pass that
' list to the Word template handler or to Printing.Print. UpdatePrintMenu fills the print menu
' once and then lets ShowHidePrintMenuItems show only the case reports allowed for the case's
' court type, while SetMenuPermissions sets toolbar visibility from user rights and settings.
Imports DataEntryControls
Imports FENRIZA.Barcode
Imports System.Drawing.Printing

Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports AutoMapper
Imports CourtConstants
Imports CourtInterfaces
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Checks
Imports FENRIZA.Utilities
Imports TD.SandDock
Imports CitationBusiness.Gateway
Imports Court.InCourt
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.DradaNo
Imports System.ServiceProcess
Imports Court.Citation
Imports CourtGlobal
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinSpellChecker
Imports System.Xml.Serialization
Imports CheckServiceLibrary
Imports FENRIZA.Barcode.BarcodeXpress6
Imports FENRIZA.Court.frmCaseInfoEventTypeScheduler.eOpenMode
Imports InfosoftDevices.SigPlusNET
Imports HTMLEditorControl
Imports PTGCS.Lib
Imports FENRIZA.Checks.frmChecksReceived
Imports FENRIZA.Checks.HoldProcessor
Imports FENRIZA.Checks.cReceiptHelpers
Imports PTGCS.Lib.COMPURIDEA
Imports FENRIZA.DradaNo.FENRIZAContainerControl
Imports FENRIZA.DradaNo.FENRIZATextBox
Imports FENRIZA.DradaNo.FENRIZAAddress
Imports DrarivanTwainBridge
Imports CourtControls
Imports CourtControls.DefaultValueSelectorNotSelectedCallback
Imports FENRIZA.Court.frmCaseInformation
Imports FENRIZA.GalsaLix.cCustomReport
Imports FENRIZA.Checks.cCheck
Imports DradaNo.PTGISearchComboBoxHelpers

Partial Public Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Returns True only when the user confirms and the case switches between Normal and
    ''' HideFromWeb. It returns False without any prompt when no tab is active, the tab is not a
    ''' case form, or its CaseObject is Nothing. Every other security state shows a message and
    ''' leaves the case unchanged; Exit Function there returns the default False, the same result as
    ''' falling through.
    ''' </summary>
    Public Function HideFromWebActiveCase() As Boolean
        Dim bReturn As Boolean = False
        If utMDI.ActiveTab IsNot Nothing AndAlso TypeOf (utMDI.ActiveTab.Form) Is frmCaseInformation Then
            Dim CaseInfo As frmCaseInformation = CType(utMDI.ActiveTab.Form, Windows.frmCaseInformation)
            If CaseInfo.CaseObject IsNot Nothing Then
                Dim CurrentCase As cCase = CaseInfo.CaseObject
                Select Case CurrentCase.CaseSecurity
                    Case CourtConstants.CaseSecurity.Normal
                        If MessageBox.Show("Are you sure you want to Hide From Web Case # " & CurrentCase.CaseNumber & " ?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            CurrentCase.HideCaseFromWeb()
                            ' The caption is flipped to name the action the next click will take,
                            ' so it must stay in step with the case state set on the line above.
                            Me.btnHideFromWeb.Text = "Un-Hide From Web"
                            bReturn = True
                        End If
                    Case CourtConstants.CaseSecurity.Sealed
                        MessageBox.Show("Case# " & CurrentCase.CaseNumber & " is currently sealed and must be un-sealed before it can be hidden from web.", "Cannot Hide From Web Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    Case CourtConstants.CaseSecurity.Expunged
                        MessageBox.Show("Case# " & CurrentCase.CaseNumber & " is currently expunged and must be un-expunged before it can be hidden from web.", "Cannot Hide From Web Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    Case CourtConstants.CaseSecurity.HideFromWeb
                        ' Reversing HideFromWeb needs only this yes/no confirmation, with no
                        ' override dialog, unlike removing VOR Required below.
                        If MessageBox.Show("Are you sure you want to un-Hide From Web case# " & CurrentCase.CaseNumber & "?", "Un-Hide From Web Case", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            CurrentCase.UnHideCaseFromWeb()
                            Me.btnHideFromWeb.Text = "Hide From Web"
                            bReturn = True
                        End If
                    Case CourtConstants.CaseSecurity.Confidential
                        MessageBox.Show("Case# " & CurrentCase.CaseNumber & " is currently confidential and must be made public before it can be hidden from web.", "Cannot Hide From Web Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    Case CourtConstants.CaseSecurity.VORRequired
                        MessageBox.Show("Case# " & CurrentCase.CaseNumber & " is currently set as VOR Required and must be set to normal before it can be hidden from web.", "Cannot Hide From Web Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    Case Else
                        ' Reached for any enum value not listed above; ToString shows the raw
                        ' value so the user can report it.
                        MessageBox.Show("Case# " & CurrentCase.CaseNumber & " has unknown CaseSecurity value of " & CurrentCase.CaseSecurity.ToString() & ".", "Cannot Hide From Web Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                End Select
            End If
        End If
        Return bReturn
    End Function

    ''' <summary>
    ''' Set the current case to VOR Required and return the operation success status and the current case.
    ''' </summary>
    ''' <returns>The operation success status and the current case</returns>
    Public Function SetActiveCaseAsVORRequired() As KeyValuePair(Of Boolean, cCase)
        ' success turns True only after a confirmed change. currentCase is returned either way, so
        ' the caller gets the case even when nothing changed, or Nothing when no case tab is
        ' active.
        Dim success As Boolean = False
        Dim currentCase As cCase = Nothing

        If (utMDI.ActiveTab IsNot Nothing AndAlso TypeOf (utMDI.ActiveTab.Form) Is frmCaseInformation) Then
            Dim caseInfo As frmCaseInformation = CType(utMDI.ActiveTab.Form, frmCaseInformation)
            If (caseInfo.CaseObject IsNot Nothing) Then
                currentCase = caseInfo.CaseObject
                Select Case currentCase.CaseSecurity
                    Case CaseSecurity.Normal
                        If MessageBox.Show($"Are you sure you want to set Case # {currentCase.CaseNumber} as VOR Required?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' Only a Normal case can be set VOR Required; every other state is
                            ' blocked with a message, and only VORRequired offers the reverse
                            ' action.
                            currentCase.SetVORRequired()
                            btnVORRequired.Text = "Remove VOR Required"
                            success = True
                        End If
                    Case CaseSecurity.Sealed
                        MessageBox.Show($"Case# {currentCase.CaseNumber} is currently sealed and must be un-sealed before it can be set as VOR Required.", "Cannot Set Case VOR Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case CaseSecurity.Expunged
                        MessageBox.Show($"Case# {currentCase.CaseNumber} is currently expunged and must be un-expunged before it can be set as VOR Required.", "Cannot Set Case VOR Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case CaseSecurity.VORRequired
                        ' Removing VOR Required needs two approvals: this yes/no prompt and an OK
                        ' from the override dialog, which receives the case as a base item.
                        ' Cancelling either one leaves the case and the button caption unchanged.
                        If MessageBox.Show($"Are you sure you want to remove VOR Required from Case# {currentCase.CaseNumber}?", "Remove VOR Required", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Dim item = caseInfo.CaseObject.ToBaseItem()
                            Dim dialog As New frmOverride(item, "Remove VOR Required")
                            If dialog.ShowDialog() = DialogResult.OK Then
                                currentCase.RemoveVORRequired()
                                btnVORRequired.Text = "Set VOR Required"
                                success = True
                            End If
                            ' A form shown with ShowDialog is not disposed when it closes, so it
                            ' is disposed here whatever the result.
                            dialog.Dispose()
                        End If
                    Case CaseSecurity.HideFromWeb
                        MessageBox.Show($"Case# {currentCase.CaseNumber} is currently hidden from web and must be un-hidden from web before it can be set as VOR Required.", "Cannot Set Case VOR Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case CaseSecurity.VORRequired
                        MessageBox.Show($"Case# {currentCase.CaseNumber} is currently set as VOR Required and must be set to normal before it can be set as VOR Required.", "Cannot Set Case VOR Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case Else
                        MessageBox.Show($"Case# {currentCase.CaseNumber} has unknown CaseSecurity value of {currentCase.CaseSecurity}.", "Cannot Set Case VOR Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Select
            End If
        End If

        Return New KeyValuePair(Of Boolean, cCase)(success, currentCase)
    End Function

#Region "Print Report"
    ''' <summary>
    ''' Print the report to the printer name given
    ''' </summary>
    Public Shared Sub PrintReport(ByVal piQueryID As Integer, ByVal pcCase As cCase, ByVal selectedEvent As cEvent, Optional ByRef printerName As String = "", Optional ByRef copies As Int16 = 1)
        'add the data 
        Dim col As New List(Of FENRIZABaseClassItem)

        ' Stays Nothing when the ID is not in Globals.Queries, and the whole sub then does nothing
        ' and prints nothing.
        Dim currentQuery As cQuery = Nothing

        If Globals.Queries.Contains(piQueryID) Then
            currentQuery = Globals.Queries.Item(piQueryID)
        End If

        If currentQuery IsNot Nothing Then

            ' Defaults to empty so a query with no ProgramControl falls to Case Else below instead
            ' of failing on ToLower.
            Dim ProgramControl As String = String.Empty

            If currentQuery.ProgramControl IsNot Nothing Then
                ProgramControl = currentQuery.ProgramControl
            End If

            ' Chooses the data passed to the report. "case" and "caselist" get the case only, and
            ' "courtdocket" gets the event only. Anything else gets the case plus the event when
            ' there is one. Example: ProgramControl "CourtDocket" with selectedEvent Nothing
            ' leaves col empty, and the report is still sent.
            Select Case ProgramControl.ToLower()
                Case "case", "caselist"
                    col.Add(pcCase.ToBaseItem)
                Case "courtdocket"
                    'add the case and the event selected
                    If selectedEvent IsNot Nothing Then col.Add(selectedEvent.ToBaseItem)
                Case Else

                    col.Add(pcCase.ToBaseItem)

                    If selectedEvent IsNot Nothing Then col.Add(selectedEvent.ToBaseItem)
            End Select


            ' A False return means the query was not handled as a Word document, so it goes to the
            ' normal print path. On True nothing more happens here, and the query's field values
            ' are not cleared.
            If Not frmWordForm.HandleWordQuery(currentQuery, col.ToArray, pcCase, selectedEvent) Then

                'See if this view is in court printing
                Dim InCourtPrint = Globals.InCourtPrinting
                Dim PreserveUserEnteredValues = Globals.PreserveUserEnteredValues

                Globals.InCourtPrinting = False
                Globals.PreserveUserEnteredValues = False

                ' printerName and copies are passed through unchanged from the caller.
                Printing.Print(currentQuery, col.ToArray, Nothing, Nothing, Nothing, printerName, copies, True)
                ' The query is shared: a report built on it next fills at once with the values left in it.
                currentQuery.ClearQueryFieldValues(False)

                Globals.InCourtPrinting = InCourtPrint
                Globals.PreserveUserEnteredValues = PreserveUserEnteredValues

                ' The list and query references are dropped only on the normal print path; the
                ' Word path leaves them to go out of scope.
                col.Clear()
                col = Nothing
                currentQuery = Nothing
            End If
        End If


    End Sub
    ''' <summary>
    ''' Uses the same lookup as PrintReport, with four differences. It reads ProgramControl directly
    ''' without the empty-string default. Its default branch also adds the event record taken from
    ''' the case, and it picks the Word path by DocumentTemplateID rather than by HandleWordQuery's
    ''' return. It also passes the header returned by Printing.Print back through the ByRef
    ''' querySaveHeader.
    ''' </summary>
    Public Shared Sub PrintReportNoDisplay(ByVal piQueryID As Integer, ByVal pcCase As cCase, ByVal selectedEvent As cEvent, Optional ByRef printerName As String = "", Optional ByRef copies As Int16 = 1, Optional ByRef querySaveHeader As cQuerySaveHeader = Nothing)
        'add the data 
        Dim col As New List(Of FENRIZABaseClassItem)

        Dim currentQuery As cQuery = Nothing

        If Globals.Queries.Contains(piQueryID) Then
            With Globals.Queries
                currentQuery = .Item(piQueryID)
            End With
        End If

        If currentQuery IsNot Nothing Then

            ' Same routing as in PrintReport: "case" and "caselist" get the case only, and
            ' "courtdocket" gets the selected event only.
            Select Case currentQuery.ProgramControl.ToLower()
                Case "case", "caselist"
                    col.Add(pcCase.ToBaseItem)


                Case "courtdocket"
                    'add the case and the event selected
                    If selectedEvent IsNot Nothing Then col.Add(selectedEvent.ToBaseItem())
                Case Else
                    col.Add(pcCase.ToBaseItem())

                    If selectedEvent IsNot Nothing Then
                        col.Add(selectedEvent.ToBaseItem())

                        ' The case's own event record with the same EventID is added after the
                        ' event's base item, but only if found. The list can therefore hold up to
                        ' three items: case, event item and raw event.
                        Dim rawEvent = pcCase.CaseEvents.GetByEventID(selectedEvent.EventID)

                        If rawEvent IsNot Nothing Then
                            col.Add(rawEvent)
                        End If
                    End If
            End Select

            ' A positive template ID sends the query to Word whatever HandleWordQuery returns.
            ' querySaveHeader then keeps the value the caller passed in.
            If currentQuery.DocumentTemplateID > 0 Then
                frmWordForm.HandleWordQuery(currentQuery, col.ToArray, pcCase, selectedEvent)
            Else
                ' The result of Print is stored in the ByRef parameter, which is how the caller
                ' receives the saved query header.
                querySaveHeader = Printing.Print(currentQuery, col.ToArray, Nothing, Nothing, Nothing, printerName, copies, False, True)

                col.Clear()
                col = Nothing
                currentQuery = Nothing
            End If
        End If
    End Sub

#End Region

#Region "Enable Menu's Based On Case View And Open Mode"
    ''' <summary>
    ''' Turns mnuPrint on when the active tab is a case form but never turns it off itself; the
    ''' ShowHidePrintMenuItems overload that receives mnuPrint may disable it again. The drop-down
    ''' is built only while it is empty, so the first call builds it and later calls just refilter
    ''' the same items.
    ''' </summary>
    Public Sub UpdatePrintMenu(ByVal viewMode As frmCaseInformation.eViewMode, Optional ByVal openMode As frmCaseInformation.eOpenMode = frmCaseInformation.eOpenMode.SingleCase)
        If (utMDI.ActiveTab IsNot Nothing) AndAlso (utMDI.ActiveTab.Form IsNot Nothing) AndAlso TypeOf (utMDI.ActiveTab.Form) Is frmCaseInformation Then
            mnuPrint.Enabled = True
        End If

        If (mnuPrint.DropDownItems.Count = 0) Then
            PopulateFormsOnToolbar(utmMain, "Case", mnuPrint, AddressOf utmMain_ToolClick, AddressOf HandleToolStripMenuItemDropDownOpened)
        End If

        ShowHidePrintMenuItems(mnuPrint, viewMode, openMode)
    End Sub

    ''' <summary>
    ''' Filters an item only when the third "_"-separated part of its key names a query. It shows
    ''' the item only if that query's ProgramControl is "case", ignoring letter case, and the query
    ''' either lists no court types or lists the active case's CourtTypeID. The popup itself is
    ''' hidden when every tool in it was hidden.
    ''' </summary>
    Private Sub ShowHidePrintMenuItems(ByVal pmt As Infragistics.Win.UltraWinToolbars.PopupMenuTool, _
                                       ByVal viewMode As frmCaseInformation.eViewMode, _
                                       Optional ByVal openMode As frmCaseInformation.eOpenMode = frmCaseInformation.eOpenMode.SingleCase)


        ' Counts tools hidden in this pass; the total is compared with the tool count at the end
        ' to decide whether the whole popup is shown.
        Dim hiddenCnt As Integer = 0
        Dim CurrentCase As cCase = CType(CType(utMDI.ActiveTab.Form, frmCaseInformation).CaseObject, cCase)

        Dim currentQuery As cQuery = Nothing

        Dim iter As ToolEnumerator = pmt.Tools.GetEnumerator

        While iter.MoveNext
            Dim tool As ToolBase = iter.Current
            Try
                Dim ButtonKeys() As String
                Dim selectedQueryID As Integer
                'loop through all child tools
                If TypeOf tool.UnderlyingTool Is PopupMenuTool Then
                    ' A nested popup is filtered by its own recursive call first, and its own key
                    ' is then checked below like any other tool.
                    ShowHidePrintMenuItems(tool, viewMode, openMode)
                ElseIf TypeOf tool.UnderlyingTool Is ButtonTool Then
                    tool = CType(tool, ButtonTool)
                End If

                ' Example: a key such as "a_b_42" splits into three parts and looks up query 42. A
                ' non-numeric third part makes Convert.ToInt32 throw; the catch below logs it and
                ' leaves that tool's visibility as it was.
                ButtonKeys = tool.Key.Split("_".ToCharArray())

                If ButtonKeys.Length >= 3 Then
                    selectedQueryID = Convert.ToInt32(ButtonKeys(2))

                    If Globals.Queries.Contains(selectedQueryID) Then
                        currentQuery = Globals.Queries.Item(selectedQueryID)
                    Else
                        currentQuery = Nothing
                    End If
                Else
                    ' Tools whose keys have fewer than three parts are left alone and not counted
                    ' as hidden, so a popup holding any such tool stays visible.
                    Continue While
                End If

                ' Only Detail and List view change visibility; any other view mode leaves every
                ' tool as it was, though the count check below still runs.
                Select Case viewMode
                    Case frmCaseInformation.eViewMode.Detail 'Only show the Case Detail reports in Detail view
                        If currentQuery IsNot Nothing AndAlso String.Compare(currentQuery.ProgramControl, "case", True) = 0 Then
                            ' An empty CourtTypeQueries list makes the report apply to every court
                            ' type, and it is also shown when the tab has no case loaded.
                            If CurrentCase IsNot Nothing AndAlso currentQuery.CourtTypeQueries.Count() > 0 Then
                                Dim foundForCT As Boolean = False
                                For Each ctq In currentQuery.CourtTypeQueries
                                    If CurrentCase.CourtTypeID = ctq.CourtTypeID Then
                                        tool.SharedProps.Visible = True
                                        foundForCT = True
                                        Exit For
                                    End If
                                Next
                                If (Not foundForCT) Then
                                    tool.SharedProps.Visible = False
                                    hiddenCnt = hiddenCnt + 1
                                End If
                            Else
                                tool.SharedProps.Visible = True
                            End If
                        Else
                            tool.SharedProps.Visible = False
                            hiddenCnt = hiddenCnt + 1
                        End If
                    Case frmCaseInformation.eViewMode.List
                        ' In List view the CourtDocket mode and every other open mode apply the
                        ' same case-report and court-type rule as Detail view.
                        If openMode = frmCaseInformation.eOpenMode.CourtDocket Then
                            If String.Compare(currentQuery.ProgramControl, "case", True) = 0 Then
                                If CurrentCase IsNot Nothing AndAlso currentQuery.CourtTypeQueries.Count() > 0 Then
                                    Dim foundForCT As Boolean = False
                                    For Each ctq In currentQuery.CourtTypeQueries
                                        If CurrentCase.CourtTypeID = ctq.CourtTypeID Then
                                            tool.SharedProps.Visible = True
                                            foundForCT = True
                                            Exit For
                                        End If
                                    Next
                                    If (Not foundForCT) Then
                                        tool.SharedProps.Visible = False
                                        hiddenCnt = hiddenCnt + 1
                                    End If
                                Else
                                    tool.SharedProps.Visible = True
                                End If
                            Else
                                tool.SharedProps.Visible = False
                                hiddenCnt = hiddenCnt + 1
                            End If
                        Else
                            If currentQuery IsNot Nothing AndAlso String.Compare(currentQuery.ProgramControl, "case", True) = 0 Then
                                If CurrentCase IsNot Nothing AndAlso currentQuery.CourtTypeQueries.Count() > 0 Then
                                    Dim foundForCT As Boolean = False
                                    For Each ctq In currentQuery.CourtTypeQueries
                                        If CurrentCase.CourtTypeID = ctq.CourtTypeID Then
                                            tool.SharedProps.Visible = True
                                            foundForCT = True
                                            Exit For
                                        End If
                                    Next
                                    If (Not foundForCT) Then
                                        tool.SharedProps.Visible = False
                                        hiddenCnt = hiddenCnt + 1
                                    End If

                                Else
                                    tool.SharedProps.Visible = True
                                End If
                            Else
                                tool.SharedProps.Visible = False
                                hiddenCnt = hiddenCnt + 1
                            End If
                        End If

                End Select
            Catch e As Exception
                ' A failure on one tool is logged as a warning and the loop moves on, so one bad
                ' key does not stop the rest of the menu from being filtered.
                LogMessage("Issue Show/Hide Print Menu Items for tool """ & tool.Key & """: " & e.Message, e, TraceEventType.Warning)
            End Try
        End While

        ' Example: 5 tools with 5 hidden hides the popup; 5 tools with 4 hidden keeps it visible.
        pmt.SharedProps.Visible = (Not (hiddenCnt = pmt.Tools.Count))

    End Sub
    ''' <summary>
    ''' Applies the same rules to standard drop-down menu items and exits without changes when no
    ''' case form is active. Unlike the toolbar overload it checks for a missing query in the
    ''' CourtDocket branch too. The top-level print menu is disabled rather than hidden.
    ''' </summary>
    Private Sub ShowHidePrintMenuItems(ByVal mnu As ToolStripDropDownItem, _
                                       ByVal viewMode As frmCaseInformation.eViewMode, _
                                       Optional ByVal openMode As frmCaseInformation.eOpenMode = frmCaseInformation.eOpenMode.SingleCase)

        Dim ButtonKeys() As String
        Dim selectedQueryID As Integer
        Dim hiddenCnt As Integer = 0

        If utMDI.ActiveTab Is Nothing Then Exit Sub

        Dim caseWin As frmCaseInformation = TryCast(utMDI.ActiveTab.Form, frmCaseInformation)

        If caseWin Is Nothing Then Exit Sub

        Dim CurrentCase As cCase = caseWin.CaseObject

        Dim currentQuery As cQuery = Nothing

        For Each itm As ToolStripItem In mnu.DropDownItems
            Try

                ' A drop-down whose name has a single underscore is filtered through its own
                ' children. That name then splits into only two parts below, so it is skipped and
                ' never counted as hidden in this menu.
                If TypeOf itm Is ToolStripDropDownItem AndAlso CountOfUnderscore(itm.Name) = 1 Then  'If it has more than 1 body NEVER hide it
                    ShowHidePrintMenuItems(itm, viewMode, openMode)
                End If

                ButtonKeys = itm.Name.Split("_".ToCharArray())

                If ButtonKeys.Length >= 3 Then
                    selectedQueryID = Convert.ToInt32(ButtonKeys(2))

                    If Globals.Queries.Contains(selectedQueryID) Then
                        currentQuery = Globals.Queries.Item(selectedQueryID)
                    Else
                        currentQuery = Nothing
                    End If
                Else
                    ' Items with fewer than three name parts keep their visibility and are not
                    ' counted, so their presence keeps this menu shown.
                    Continue For
                End If


                Select Case viewMode
                    Case frmCaseInformation.eViewMode.Detail 'Only show the Case Detail reports in Detail view
                        If currentQuery IsNot Nothing AndAlso String.Compare(currentQuery.ProgramControl, "case", True) = 0 Then
                            If CurrentCase IsNot Nothing AndAlso currentQuery.CourtTypeQueries.Count() > 0 Then
                                Dim foundForCT As Boolean = False
                                For Each ctq In currentQuery.CourtTypeQueries
                                    If CurrentCase.CourtTypeID = ctq.CourtTypeID Then
                                        itm.Visible = True
                                        foundForCT = True
                                        Exit For
                                    End If
                                Next
                                If (Not foundForCT) Then
                                    itm.Visible = False
                                    hiddenCnt = hiddenCnt + 1
                                End If
                            Else
                                itm.Visible = True
                            End If
                        Else
                            itm.Visible = False
                            hiddenCnt = hiddenCnt + 1
                        End If
                    Case frmCaseInformation.eViewMode.List
                        If openMode = frmCaseInformation.eOpenMode.CourtDocket Then
                            If currentQuery IsNot Nothing AndAlso String.Compare(currentQuery.ProgramControl, "case", True) = 0 Then
                                If CurrentCase IsNot Nothing AndAlso currentQuery.CourtTypeQueries.Count() > 0 Then
                                    Dim foundForCT As Boolean = False
                                    For Each ctq In currentQuery.CourtTypeQueries
                                        If CurrentCase.CourtTypeID = ctq.CourtTypeID Then
                                            itm.Visible = True
                                            foundForCT = True
                                            Exit For
                                        End If
                                    Next
                                    If (Not foundForCT) Then
                                        itm.Visible = False
                                        hiddenCnt = hiddenCnt + 1
                                    End If
                                Else
                                    itm.Visible = True
                                End If
                            Else
                                itm.Visible = False
                                hiddenCnt = hiddenCnt + 1
                            End If
                        Else
                            If currentQuery IsNot Nothing AndAlso String.Compare(currentQuery.ProgramControl, "case", True) = 0 Then
                                If CurrentCase IsNot Nothing AndAlso currentQuery.CourtTypeQueries.Count() > 0 Then
                                    Dim foundForCT As Boolean = False
                                    For Each ctq In currentQuery.CourtTypeQueries
                                        If CurrentCase.CourtTypeID = ctq.CourtTypeID Then
                                            itm.Visible = True
                                            foundForCT = True
                                            Exit For
                                        End If
                                    Next
                                    If (Not foundForCT) Then
                                        itm.Visible = False
                                        hiddenCnt = hiddenCnt + 1
                                    End If

                                Else
                                    itm.Visible = True
                                End If
                            Else
                                itm.Visible = False
                                hiddenCnt = hiddenCnt + 1
                            End If
                        End If

                End Select
            Catch ex As Exception
                ' The item's name is included in the warning so the entry that failed can be
                ' found; other items are still processed.
                LogMessage("Issue Show/Hide Print Menu Items for tool """ & itm.Name & """: " & ex.Message, ex, TraceEventType.Warning)
            End Try


        Next

        ' mnuPrint is greyed out rather than hidden so it stays in the menu bar; submenus are
        ' hidden instead. Example: 3 items, all 3 hidden, disables mnuPrint. An empty drop-down
        ' also matches 0 = 0 and is disabled or hidden.
        If mnu.Name = mnuPrint.Name Then
            mnu.Enabled = (Not hiddenCnt = mnu.DropDownItems.Count)
        Else
            mnu.Visible = (Not hiddenCnt = mnu.DropDownItems.Count)
        End If

    End Sub

    ''' <summary>
    ''' The logged-in user's rights, as the menu permissions read them.
    ''' </summary>
    Private Function CanAccess(ByVal psRightName As String) As Boolean
        ' Passes the right name straight to the current user's rights object, so each menu check
        ' below is one lookup per call.
        Return CourtGlobal.CurrentUser.Rights.CanAccess(psRightName)
    End Function

    Private Function OnlyCanAccess(ByVal psRightName As String) As Boolean
        Return CourtGlobal.CurrentUser.Rights.OnlyCanAccess(psRightName)
    End Function

    ''' <summary>
    ''' Some items depend on a right only, some on a setting only, and the supervisor closeout needs
    ''' both. Both closeout buttons appear only when AutoCloseAccountingDate is off, and the
    ''' citation batch and new case batch items follow the CivilTraffic setting.
    ''' </summary>
    Private Sub SetMenuPermissions()

        btnSeal.Visible = CanAccess("SealCase")
        btnExpunge.Visible = CanAccess("ExpungeCase")
        btnHideFromWeb.Visible = CanAccess("HideCase")
        btnCashier.Visible = CanAccess("CashierAccess")
        btnChecks.Visible = CanAccess("ChecksAccess")
        btnSupervisorCloseout.Visible = (Not CType(CourtGlobal.Settings, cSettings).AutoCloseAccountingDate) AndAlso CanAccess("FinanceCloseoutAccess")
        btnCashierCloseout.Visible = (Not CType(CourtGlobal.Settings, cSettings).AutoCloseAccountingDate)

        btnCitationBatch.Visible = CType(CourtGlobal.Settings, cSettings).CivilTraffic
        btnCitationBatchMuni.Visible = CType(CourtGlobal.Settings, cSettings).CivilTraffic
        mnuNewCaseBatch.Visible = CType(CourtGlobal.Settings, cSettings).CivilTraffic
        mnuNewCaseBatchMuni.Visible = CType(CourtGlobal.Settings, cSettings).CivilTraffic

        ' CaseTrackerEnabled 1 shows the two older tracker buttons, 2 shows only mnuTracking, and
        ' any other value hides all three.
        btnCaseFileTrackerMuni.Visible = CType(CourtGlobal.Settings, cSettings).CaseTrackerEnabled = 1
        mnuTracking.Visible = CType(CourtGlobal.Globals.Settings, cSettings).CaseTrackerEnabled = 2
        btnOldCaseFileTracking.Visible = CType(CourtGlobal.Globals.Settings, cSettings).CaseTrackerEnabled = 1

        ' These use OnlyCanAccess rather than CanAccess, so their visibility follows whatever that
        ' stricter-named check returns for the right.
        btnNewPendingCase.Visible = OnlyCanAccess("CreatePendingCase")
        btnNewPendingCaseMuni.Visible = OnlyCanAccess("CreatePendingCase")

        ' The rights are read through Globals.Database.CurrentUser here, not through the CanAccess
        ' helpers that use CourtGlobal.CurrentUser.
        btnVORRequired.Visible = Globals.Database.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
    End Sub

#End Region


End Class
