' Routes clicks from the case form's toolbars, list toolbars and drop-down menus through one
' handler that works in three passes. First it records which grid navigation button was pressed
' while a filter is active, and stops there. Next it dispatches on the item's AccessibleName to
' print reports and run list actions. Finally it matches the lower-cased item Name against
' commands that open dialogs, change the loaded case, or act on each selected list row. Most
' editing commands stop when the form is read-only. Any exception is wrapped with the item and the
' current case and shown to the user rather than passed on.
Imports CourtDataLayer
Imports FENRIZALib
Imports PTGCSLib
Imports FENRIZA.Court.Business
Imports Infragistics.Win.UltraWinGrid
Imports CitationScanTransmitterInternal

Partial Public Class frmCaseInformation
    Inherits DradaNo.FENRIZAForm


    ''' <summary>
    ''' One handler serves the main, docket, list and alert toolbars and several drop-down menus.
    ''' Control therefore depends only on the clicked item's Name and AccessibleName, never on which
    ''' strip raised the event.
    ''' </summary>
    Private Sub ToolStrip_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles bnList2.ItemClicked, utbTCATS.ItemClicked, utbInterpreter.ItemClicked, utbPartyAlert.ItemClicked, utbActiveProcess.ItemClicked, utbOtherActiveProcess.ItemClicked, utbConfidentialAddress.ItemClicked, utbPartyDispositionAlert.ItemClicked, utbJuvenile.ItemClicked, utbCaseSecurity.ItemClicked, utbRedactionNeeded.ItemClicked, utbMultipleCases.ItemClicked, utbCaseSealed.ItemClicked, utbMainToolbar.ItemClicked, mnuTools.DropDownItemClicked, mnuRemoveFromTCATS.DropDownItemClicked, utbCourtDocket.ItemClicked, mnuBatchPrint.DropDownItemClicked, mnuListActions.DropDownItemClicked, mnuListOptions.DropDownItemClicked, utbList.ItemClicked, mnuListActions2.DropDownItemClicked, mnuRemoveFromTCATS2.DropDownItemClicked, mnuListOptions2.DropDownItemClicked
        Try
            Select Case e.ClickedItem.Name
                ' LastButtonClicked is set only for the four navigator buttons, and only while a
                ' filter is present. Every other click clears it, so a stale navigation name never
                ' survives into a later click.
                Case "bnList2MoveFirstItem", "bnList2MoveLastItem", "bnList2MoveNextItem", "bnList2MovePreviousItem"
                    If c1_filterXML.Length > 0 Then
                        LastButtonClicked = e.ClickedItem.Name
                    Else
                        LastButtonClicked = String.Empty
                    End If
                Case Else
                    'clear last button clicked for all other toolbar buttons that do not correspond to
                    'the navigation ie. First, Last, Next, Previous buttons
                    LastButtonClicked = String.Empty
            End Select

            ' A recorded navigation click ends processing here, so filtered navigation never
            ' reaches the report, list-action or command dispatch below.
            If LastButtonClicked.Length > 0 Then Exit Sub

            ' AccessibleName picks the item's kind, not a specific command. Items built at runtime
            ' for reports and list actions carry "report" or "listaction" here, and the
            ' lower-casing makes the match case-insensitive.
            Select Case Conversion.CStrFromObj(e.ClickedItem.AccessibleName).ToLower
                Case "report"
                    Dim bCanPrint As Boolean = True
                    ' Report items encode the query ID as the third underscore-separated part of
                    ' their Name; for example, "x_y_42" yields "42" and report 42. A Name with
                    ' fewer than three parts fails at the index, and the outer Catch reports it.
                    Dim objItemName() As String = e.ClickedItem.Name.Split("_"c)
                    Dim intReportID As Integer = CInt(objItemName(2))
                    ' The report must exist in the global query list; an unknown ID leaves
                    ' bCanPrint False and nothing prints.
                    Dim objQuery As cQuery = CourtGlobal.Globals.Queries.Where(Function(x) x.ID = intReportID).FirstOrDefault
                    If objQuery IsNot Nothing Then
                        ' On a read-only form, a report that would create a docket entry,
                        ' auto-docket an image or build a Word form is blocked. The exception is
                        ' one whose ProgramControl is "courtdocket" (any case), which still
                        ' prints.
                        If Me.ReadOnly Then
                            If String.Compare(objQuery.ProgramControl, "courtdocket", True) <> 0 Then
                                If objQuery.DocketCodeID > 0 OrElse objQuery.AutoDocketImage OrElse objQuery.WordForm Then
                                    bCanPrint = False
                                End If
                            End If
                        End If
                    Else
                        bCanPrint = False
                    End If
                    objQuery = Nothing
                    If bCanPrint Then
                        Printing.ClearPrintVariables()
                        ' PrintReport takes the ID as the original string part, not the parsed
                        ' integer, after any earlier print variables have been cleared.
                        Me.PrintReport(objItemName(2))
                    End If
                    Array.Resize(objItemName, 0)
                    objItemName = Nothing
                    ' Report clicks end here, so the Name-based dispatch below never runs for
                    ' them.
                    Exit Sub
                Case "listaction"
                    'Do list Action    
                    PerformListAction(TryCast(e.ClickedItem.Tag, cAction))
                    DisplayLists(True, True)
                Case Else

            End Select

            ' Names are lower-cased before matching, so each Case label has to be lower-case too;
            ' that is why many labels call ToLower on a literal or on a control's Name. VB
            ' evaluates such non-constant labels at each click, and the first matching Case wins.
            Select Case e.ClickedItem.Name.ToLower
                Case "AdddCase", "btnaddcase"
                    AddCasesToDocket()
                ' Because Select Case stops at the first match, "btnremovecase" always lands here.
                ' The later list branch that also names it is reached only by "btnremovecase2".
                Case "btnremovecase"
                    RemoveCasesFromDocket()
                Case "btnViewJailData".ToLower
                    ViewJailData()
                Case "btnnewcase" 'toolbar
                    AddNewCase()
                Case "btnaddcodefendants"
                    If Me.ReadOnly = True Then Exit Sub
                    ViewAddCodefendants()
                Case "btnopencase" 'toolbar
                    OpenCase(0)
                Case "Exit", "CloseCase" 'menu
                    Exit Sub
                Case "Save".ToLower 'menu
                    If Me.ReadOnly = True Then Exit Sub
                    SaveCase(True)
                Case "btnList".ToLower 'toolbar
                    DisplayLists(True, False)
                Case "btnSelectEvent".ToLower 'toolbar
                    OpenCourtDocket()
                Case "btnrecorder" 'toolbar
                    OpenRecorder()
                Case "btnincourt"
                    ShowInCourtTouch()
                Case "btnDetails".ToLower 'toolbar
                    ToggleListDetail("")
                Case "btnCashier".ToLower 'toolbar
                    OpenCashierForm()
                Case "btnprimaryclerk"
                    If Me.ReadOnly = True Then Exit Sub
                    SelectPrimaryClerk()
                Case "btnsecondaryclerk"
                    If Me.ReadOnly = True Then Exit Sub
                    SelectSecondaryClerk()
                Case "printlabel"
                    Printing.PrintCaseLabel(_case)
                Case "consolidate"
                    If Me.ReadOnly = True Then Exit Sub
                    ConsolidateCase()
                Case "btnpleaform"
                    If Me.ReadOnly = True Then Exit Sub
                    Printing.ClearPrintVariables()
                    EnterPleaForSelectedCase(True)
                Case "btnindigentstatusform"
                    If Me.ReadOnly = True Then Exit Sub
                    Printing.ClearPrintVariables()
                    ' The case comes from the CaseID of the top row of the list grid's current
                    ' selection, opened through the global case cache; other selected rows are
                    ' ignored.
                    InCourt.ApplicationForIndigentStatus(CourtGlobal.Globals.OpenGlobalCase(Convert.ToInt32(Me.fgList.Rows(Me.fgList.Selection.r1)("CaseID"))))
                Case "btnjudgementandsentence"
                    If Me.ReadOnly = True Then Exit Sub
                    Printing.ClearPrintVariables()
                    InCourt.PrintJudgementAndSentence(_case)
                Case "btnrelatedcases"
                    ShowRelatedCases()
                Case "btncasehistory", "btncasehistory2"
                    ShowCaseHistory(Nothing)
                Case "btnaddcasetolist", "btnaddcasetolist2"
                    ' List add/remove depends on the list's query. A query whose ProgramControl is
                    ' "PostTransactionsInList" edits rows of the list's source table. Any other
                    ' query adds or removes cases. With no valid ListQueryID, the click does
                    ' nothing.
                    If ListQueryID > 0 AndAlso CourtGlobal.Globals.Queries.Contains(ListQueryID) Then
                        If String.Equals(CourtGlobal.Globals.Queries.Item(ListQueryID).ProgramControl, "PostTransactionsInList", StringComparison.CurrentCultureIgnoreCase) Then
                            AddRecordToSourceTable()
                        Else
                            ShowCaseSearchForm()
                        End If
                    End If
                Case "btnremovecase", "btnremovecase2"
                    If ListQueryID > 0 AndAlso CourtGlobal.Globals.Queries.Contains(ListQueryID) Then
                        If String.Equals(CourtGlobal.Globals.Queries.Item(ListQueryID).ProgramControl, "PostTransactionsInList", StringComparison.CurrentCultureIgnoreCase) Then
                            DeleteRecordFromSourceTable()
                        Else
                            RemoveSelectedCase()
                        End If
                    End If
                Case "btnJudge".ToLower
                    ChangeJudgeForEvent()
                Case "btnrefreshdocket"
                    ' Refresh rebuilds the docket from the events already chosen. With no events
                    ' yet, it opens the docket selection instead.
                    If CourtDocketManager.HasEvents Then
                        CreateCourtDocket()
                    Else
                        OpenCourtDocket()
                    End If
                Case "PrintCourtDocket".ToLower
                    PrintCourtDocket()
                Case "btnRefreshCase".ToLower
                    DisplayCase(_case, True)
                Case "btnClearCase".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    ClearCaseToReUseCaseNumber()
                Case "btnDeleteCase".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    DeleteCase()
                    ClearCase()
                Case "btnMultiEdit".ToLower
                Case "btnPendingDocuments".ToLower, _
                        "btnPendingDocuments2".ToLower, _
                        "btnPendingDocuments3".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    DisplayDocuments(enumFinalizeStatus.WaitingForSignature, True)
                Case "btnShowWaitingFinalize".ToLower, _
                        "btnShowWaitingFinalize2".ToLower, _
                        "btnShowWaitingFinalize3".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    DisplayDocuments(enumFinalizeStatus.WaitingForFinalize, True)
                ' Signing uses only the first entry of the viewer's image collection, and only
                ' when that entry is a case docket item. An empty collection or another item type
                ' does nothing.
                Case btnFinalizeDocument.Name.ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    If ImageViewer.TheImageCollection IsNot Nothing AndAlso ImageViewer.TheImageCollection.Count > 0 Then
                        Dim objCaseDocket As cCaseDocket = TryCast(ImageViewer.TheImageCollection.Values(0), cCaseDocket)
                        If objCaseDocket IsNot Nothing Then
                            ImageViewer.ApplySignature(objCaseDocket)
                        End If
                    End If
                Case "D6CasesInList".ToLower,
                        btnD6CasesInList.Name.ToLower,
                        btnD6CasesInList2.Name.ToLower
                    D6CasesInList()
                Case "PostTransactionsInList".ToLower,
                        btnPostTransactionsInList.Name.ToLower,
                        btnPostTransactionsInList2.Name.ToLower
                    ' After posting, the lists are redrawn so posted rows show their new state.
                    PostTransactionsInList(False)
                    DisplayLists(True, False)
                Case "AutoPostTransactionsInList".ToLower,
                        btnAutoPostTransactionsInList.Name.ToLower,
                        btnAutoPostTransactionsInList2.Name.ToLower
                    ' Auto-post repeats a cycle on the UI thread: refresh the list, select every
                    ' row, post, release all cached cases, refresh again, then wait three seconds.
                    ' DoEvents lets the form repaint and handle input between steps.
                    _AutoPost = True
                    ' The loop runs until _AutoPost becomes False; nothing in this branch clears
                    ' it, so only code reached while DoEvents processes messages can stop it.
                    Do While _AutoPost = True
                        Application.UseWaitCursor = True
                        Application.DoEvents()
                        DisplayLists(True, False)
                        Application.DoEvents()
                        ListSelection(False)
                        PostTransactionsInList(True)
                        CourtGlobal.Globals.CloseAllOpenCases()
                        DisplayLists(True, False)
                        Application.UseWaitCursor = False
                        Application.DoEvents()
                        ' The three-second Sleep blocks the UI thread, so the form stays
                        ' unresponsive for that time on each pass.
                        System.Threading.Thread.Sleep(3000)
                    Loop
                    If Not _AutoPost Then
                        MessageBox.Show("""Auto-Post Transactions In List"" suspended.", "List Action Suspended", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "btneditsourcetable"
                    If Me.ReadOnly = True Then Exit Sub
                    EditSourceTable()
                Case "opentransaction", btnOpenTransaction.Name.ToLower,
                        btnOpenTransaction2.Name.ToLower
                    OpenTransactionFromList()
                Case "reapplytocase", btnReapplyToCase.Name.ToLower,
                        btnReapplyToCase2.Name.ToLower
                    RePostTransactionInListToCase()
                Case "btnexportlist",
                        "btnexportlist2",
                        "btnexportlist3"
                    ExportList(False)
                Case "btnexporttoexcel"
                    ExportList(True)
                Case "btnexportimages"
                    ExportImages()
                Case "btnprintlist",
                        "btnprintlist2"
                    ' The print title follows the docket state. With no docket events it is the
                    ' list name. With several events it is "Multiple Events". With exactly one
                    ' event it is that event's text. Each title ends with the database's current
                    ' date and time.
                    If Not CourtDocketManager.HasEvents Then
                        CourtGlobal.PrintFlexGrid(fgList, Me.lblListName.Text & "          Print Date:  " & CourtGlobal.Database.GetCurrentDateTime.ToString, True, True)
                    Else
                        If CourtDocketManager.EventCount > 1 Then
                            CourtGlobal.PrintFlexGrid(fgList, "Multiple Events          " & "Print Date:  " & CourtGlobal.Database.GetCurrentDateTime.ToString, True, True)
                        Else
                            CourtGlobal.PrintFlexGrid(fgList, CourtDocketManager.SelectedEvent.ToString & "          Print Date:  " & CourtGlobal.Database.GetCurrentDateTime.ToString, True, True)
                        End If
                    End If
                Case "btnselectall", "btnselectall2"
                    ListSelection(False)
                Case "btninvertselection",
                        "btninvertselection2"
                    ListSelection(True)
                Case "btnresendtotcats"
                    If Me.ReadOnly = True Then Exit Sub
                    SendToTCATS()
                Case "btncasefilelocation"
                    ShowCaseFileLocationTrail()
                Case "btnpreviouscase"
                    ' Previous/next stepping needs a loaded case. A Nothing result from
                    ' GetPreviousCase or GetNextCase is reported as the end of the case set, and
                    ' the current case stays shown.
                    If CaseObject IsNot Nothing Then
                        Dim objCase As cCase = GetPreviousCase(CaseObject)
                        If objCase IsNot Nothing Then
                            DisplayCase(objCase, False)
                        Else
                            MessageBox.Show("End of Case set")
                        End If
                    End If
                Case "btnnextcase"
                    If CaseObject IsNot Nothing Then
                        Dim objCase As cCase = GetNextCase(CaseObject)
                        If objCase IsNot Nothing Then
                            DisplayCase(objCase, False)
                        Else
                            MessageBox.Show("End of Case set")
                        End If
                    End If
                Case "FailedToCompleteSchool".ToLower,
                        btnFailedToCompleteSchool.Name.ToLower,
                        btnFailedToCompleteSchool2.Name.ToLower
                    FailedToCompleteSchoolCasesInList()
                Case "Remove Citation Update".ToLower,
                        "btnRemoveCitationUpdate".ToLower,
                        "btnRemoveCitationUpdate2".ToLower
                    ' The _case read-only check is skipped when no case is loaded, so list mode
                    ' can still process the selected rows.
                    If Me.ReadOnly Then Exit Sub
                    If _case IsNot Nothing AndAlso _case.IsReadOnly Then Exit Sub
                    Dim objCitation As cCitation = Nothing
                    ' Detail mode works on the loaded case's charges. List mode opens each
                    ' selected row's case by CaseID, applies the same change, and closes it
                    ' through the global cache. Any other view mode does nothing.
                    Select Case Me.ViewMode
                        Case eViewMode.Detail
                            For Each objCaseCharge In _case.CaseCharges
                                objCitation = objCaseCharge.Citation
                                If objCitation IsNot Nothing Then
                                    Select Case objCitation.TCATSFlag
                                        ' Only citations whose TCATSFlag is 1 to 4 are reset to 0
                                        ' with SendToTCATS cleared and saved at once. Every other
                                        ' flag value, and charges without a citation, are left as
                                        ' they are.
                                        Case 1, 2, 3, 4
                                            objCitation.TCATSFlag = 0
                                            objCitation.SendToTCATS = False
                                            objCitation.Save()
                                        Case Else
                                            'do nothing
                                    End Select
                                End If
                            Next
                        Case eViewMode.List
                            Dim objCase As cCase = Nothing
                            For Each objRow As C1.Win.C1FlexGrid.Row In fgList.Rows.Selected
                                objCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(objRow.Item("CaseID")))
                                For Each objCaseCharge In objCase.CaseCharges
                                    objCitation = objCaseCharge.Citation
                                    If objCitation IsNot Nothing Then
                                        Select Case objCitation.TCATSFlag
                                            Case 1, 2, 3, 4
                                                objCitation.TCATSFlag = 0
                                                objCitation.SendToTCATS = False
                                                objCitation.Save()
                                            Case Else
                                                'do nothing
                                        End Select
                                    End If
                                Next
                                ' Each case opened for a selected row is closed before the next
                                ' row, passing False as the second argument.
                                CourtGlobal.Globals.CloseGlobalCase(objCase, False)
                            Next
                        Case Else
                    End Select
                Case "Remove Disposition Update".ToLower,
                        "btnRemoveDispositionUpdate".ToLower,
                        "btnRemoveDispositionUpdate2".ToLower
                    If Me.ReadOnly Then Exit Sub
                    If _case IsNot Nothing AndAlso _case.IsReadOnly Then Exit Sub
                    Dim objCitation As cCitation = Nothing
                    Select Case Me.ViewMode
                        Case eViewMode.Detail
                            For Each objCaseCharge In _case.CaseCharges
                                objCitation = objCaseCharge.Citation
                                If objCitation IsNot Nothing Then
                                    ' The disposition value steps back one stage: 1 becomes 0 and
                                    ' 3 becomes 2, each with SendToTCATS cleared and the citation
                                    ' saved. 0 and any other value are left unchanged. For
                                    ' example, a citation at 3 ends at 2, not 0.
                                    Select Case objCitation.TCATSDisposition
                                        Case 0
                                        Case 1
                                            objCitation.TCATSDisposition = 0
                                            objCitation.SendToTCATS = False
                                            objCitation.Save()
                                        Case 3
                                            objCitation.TCATSDisposition = 2
                                            objCitation.SendToTCATS = False
                                            objCitation.Save()
                                    End Select
                                End If
                            Next
                        Case eViewMode.List
                            Dim objCase As cCase = Nothing
                            For Each objRow As C1.Win.C1FlexGrid.Row In fgList.Rows.Selected
                                objCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(objRow.Item("CaseID")))
                                For Each objCaseCharge In objCase.CaseCharges
                                    objCitation = objCaseCharge.Citation
                                    If objCitation IsNot Nothing Then
                                        Select Case objCitation.TCATSDisposition
                                            Case 0
                                            Case 1
                                                objCitation.TCATSDisposition = 0
                                                objCitation.SendToTCATS = False
                                                objCitation.Save()
                                            Case 3
                                                objCitation.TCATSDisposition = 2
                                                objCitation.SendToTCATS = False
                                                objCitation.Save()
                                        End Select
                                    End If
                                Next
                                CourtGlobal.Globals.CloseGlobalCase(objCase, False)
                            Next
                        Case Else
                    End Select
                Case "Remove D6".ToLower,
                        "btnRemoveD6".ToLower,
                        "btnRemoveD62".ToLower
                    If Me.ReadOnly Then Exit Sub
                    If _case IsNot Nothing AndAlso _case.IsReadOnly Then Exit Sub
                    Select Case Me.ViewMode
                        Case eViewMode.Detail
                            For Each objCompliance In _case.CaseCompliances
                                ' Only compliances whose D6 action is Update have their
                                ' ComplianceAction cleared and saved. Zero or negative values are
                                ' skipped by the outer test, and any other action value is left as
                                ' it is.
                                If objCompliance.TCATSD6Action > 0 Then
                                    Select Case objCompliance.TCATSD6Action
                                        Case cCaseCompliance.enumD6Action.Update
                                            objCompliance.ComplianceAction = String.Empty
                                            objCompliance.Save()
                                    End Select
                                End If
                            Next
                        Case eViewMode.List
                            Dim objCase As cCase = Nothing
                            For Each objRow As C1.Win.C1FlexGrid.Row In fgList.Rows.Selected
                                objCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(objRow.Item("CaseID")))
                                For Each objCompliance In objCase.CaseCompliances
                                    If objCompliance.TCATSD6Action > 0 Then
                                        Select Case objCompliance.TCATSD6Action
                                            Case cCaseCompliance.enumD6Action.Update
                                                objCompliance.ComplianceAction = String.Empty
                                                objCompliance.Save()
                                        End Select
                                    End If
                                Next
                                CourtGlobal.Globals.CloseGlobalCase(objCase, False)
                            Next
                        Case Else
                    End Select
                Case "SendCitationsToTCATS".ToLower, _
                        btnSendCitationsToTCATS.Name.ToLower, _
                        btnSendCitationsToTCATS2.Name.ToLower
                    ' These two branches differ only in the Boolean passed to
                    ' SendCitationsToTCATS: True for the SendCitationsToTCATS items and False for
                    ' the SendSelectedCitationsToTCATS items.
                    SendCitationsToTCATS(True)
                Case "SendSelectedCitationsToTCATS".ToLower, _
                        btnSendSelectedCitationsToTCATS.Name.ToLower, _
                        btnSendSelectedCitationsToTCATS2.Name.ToLower
                    SendCitationsToTCATS(False)
                Case "UnApproveSelectedCitations".ToLower, _
                     btnUnApproveSelectedCitations.Name.ToLower, _
                     btnUnApproveSelectedCitations2.Name.ToLower
                    Dim objCase As cCase = Nothing
                    Dim objCitation As cCitation = Nothing
                    ' Unapproving applies to every selected row. Each row's case is opened, every
                    ' citation still marked SendToTCATS is cleared and saved, and the row's
                    ' approval cell is blanked.
                    For Each objrow As C1.Win.C1FlexGrid.Row In fgList.Rows.Selected
                        Try
                            objCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(objrow("CaseID")))
                            For Each objCaseCharge In objCase.CaseCharges
                                objCitation = objCaseCharge.Citation
                                If objCitation IsNot Nothing AndAlso objCitation.SendToTCATS = True Then
                                    objCitation.SendToTCATS = False
                                    objCitation.Save()
                                End If
                            Next

                            ' The approval cell is cleared only when the grid has that column,
                            ' since list layouts differ by query.
                            If fgList.Cols.Contains("TCATSApprovalStatus") Then objrow("TCATSApprovalStatus") = String.Empty
                        Catch ex As Exception
                            ' Rethrowing sends the error to the outer Catch, which ends the loop,
                            ' so rows after the failing one are not processed. Finally still
                            ' closes the opened case first.
                            Throw
                        Finally
                            If objCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(objCase, False)
                        End Try
                    Next

                Case "createpaymentplan", btnCreatePaymentPlan.Name.ToLower,
                        btnCreatePaymentPlan2.Name.ToLower
                    CreatePaymentPlan()
                Case "sendalltocollections",
                        "btnsendalltocollections",
                        "btnsendalltocollections2"
                    SendAllCasesToCollections()
                Case "Edit Case Number".ToLower,
                        "btnEditCaseNumber".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    ' These case statuses, together with an unsequenced case (CaseSequenceNumber
                    ' 0) or the "pending" court type, allow the number to be edited without an
                    ' override. Any other case must pass the override dialog first.
                    Dim lstStatus As New List(Of String)
                    lstStatus.Add("PEND")
                    lstStatus.Add("BOOKINGP")
                    lstStatus.Add("WARRANTP")
                    lstStatus.Add("EFILEP")

                    If _case.CaseSequenceNumber = 0 OrElse lstStatus.Contains(_case.CaseStatus) _
                    OrElse (_case.CourtType IsNot Nothing AndAlso Not String.IsNullOrEmpty(_case.CourtTypeCode) AndAlso String.Compare(_case.CourtTypeCode, "pending", True) = 0) Then
                        ' The second constructor argument is True on the direct path and False
                        ' after an override. On OK, either path refreshes the top case tab, sets
                        ' the shared current case and adds the case to the main form's most-recent
                        ' list.
                        Using frmEditCase As New frmEditCaseNumber(_case, True)
                            If frmEditCase.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                DisplayTopMostCaseTab()
                                General.CaseObject = _case
                                CourtGlobal.HandleToMainForm.AddMROCase(_case)
                            End If
                        End Using
                    Else

                        'verify that the user has rights to change case number
                        Using frmOverride As New frmOverride(_case.ToBaseItem, "Edit Case Number")
                            If frmOverride.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                Using frmEditCase As New frmEditCaseNumber(_case, False)
                                    If frmEditCase.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                        DisplayTopMostCaseTab()
                                        General.CaseObject = _case
                                        CourtGlobal.HandleToMainForm.AddMROCase(_case)
                                    End If
                                End Using
                            End If
                        End Using
                    End If
                Case "Edit Defendant".ToLower,
                        "btnEditDefendant".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    ' Editing needs a first defendant with a party record; otherwise the click
                    ' does nothing. Me.ReadOnly is False at this point, so the dialog opens
                    ' editable.
                    If _case.FirstDefendant IsNot Nothing AndAlso _case.FirstDefendant.Party IsNot Nothing Then
                        Using frmEditParty As New frmEditParty(_case.FirstDefendant.Party, _case)
                            frmEditParty.ReadOnly = Me.ReadOnly
                            frmEditParty.IsCaseParty = True
                            frmEditParty.CasePartyID = _case.FirstDefendant.CasePartyID
                            frmEditParty.PartyTypeCode = _case.FirstDefendant.CasePartyType
                            frmEditParty.LoadPartyInformation()
                            frmEditParty.ShowDialog()
                        End Using
                    End If
                Case "AppealCase".ToLower,
                        "btnAppealCase".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    ' The appeal tab stays hidden until this command shows it and moves focus to
                    ' it.
                    utcCase.Tabs("ucAppeal").Visible = True
                    utcCase.SelectedTab = utcCase.Tabs("ucAppeal")
                Case "district", "btnDistrict_Case".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    Try
                        ' A judge is required because the judge's divisions are the first source
                        ' searched.
                        If _case.JudgeID = 0 Then
                            MessageBox.Show("Please select a judge first.", "Cannot Select Division", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        ' Division sources are tried in order: the judge's divisions, then the
                        ' court type's, then the case type's, each used only when it has entries.
                        ' If none apply and a judge is set, the user may choose to list all
                        ' divisions; declining leaves the division unchanged.
                        If CourtGlobal.CheckRights(_case.ToBaseItem, "Change Division", "ChangeDivision") Then
                            Dim objDivisions As cDivisions = Nothing
                            If _case.JudgeID > 0 AndAlso _case.Judge IsNot Nothing AndAlso CType(_case.Judge, cPartyJudge).Divisions.Count > 0 Then
                                objDivisions = CType(_case.Judge, cPartyJudge).Divisions
                            Else
                                If _case.CourtType.Divisions.Count > 0 Then
                                    objDivisions = _case.CourtType.Divisions
                                Else
                                    If _case.CaseType IsNot Nothing AndAlso _case.CaseType.Divisions.Count > 0 Then
                                        objDivisions = _case.CaseType.Divisions
                                    End If
                                End If
                            End If
                            If objDivisions Is Nothing AndAlso _case.Judge IsNot Nothing Then
                                If MessageBox.Show("There are no divisions set up for court type " & _case.CourtType.CourtType & " or for judge " & _case.Judge.DisplayName & ".  " & "Do you want to see all divisions?", "Show All Divisions", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                    objDivisions = CourtGlobal.Globals.Divisions
                                End If
                            End If
                            If objDivisions Is Nothing Then Exit Sub

                            ' The lookup shows DivisionName under the caption "Division" and
                            ' returns the hidden DivisionID column as its value. OK stores that ID
                            ' on the case without saving it here.
                            Using selectDivision As New DradaNo.frmLookup("", Nothing)
                                selectDivision.DataSource = objDivisions
                                Dim objDisplayColumn As New DradaNo.FENRIZAColumnInfo("DivisionName")
                                objDisplayColumn.Caption = "Division"
                                objDisplayColumn.ShowOnSearch = False
                                Dim objValueColumn As New DradaNo.FENRIZAColumnInfo("DivisionID")
                                objValueColumn.ShowOnSearch = False
                                objValueColumn.Hidden = True
                                selectDivision.LookupControl.GridColumns.Add(objDisplayColumn)
                                selectDivision.LookupControl.GridColumns.Add(objValueColumn)
                                selectDivision.LookupControl.ValueFieldName = "DivisionID"
                                selectDivision.LookupControl.ShowSearch = True
                                If selectDivision.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                    _case.DivisionID = CIntFromObj(selectDivision.SelectedValue)
                                End If
                            End Using
                        End If
                    Catch ex As Exception
                        ' This inner Catch handles division errors itself, so they are shown
                        ' without the toolbar-item context the outer handler adds.
                        CourtGlobal.ShowError(ex, "")
                    End Try
                Case "Accept Pending Case".ToLower, _
                        btnAcceptPendingCase.Name.ToLower
                    If _case IsNot Nothing Then
                        ' A case whose court type code is "PENDING" (any case) must first get a
                        ' real court type and case type; cancelling that dialog stops the
                        ' acceptance. Other cases are accepted directly.
                        If String.Equals(_case.CourtTypeCode, "PENDING", StringComparison.CurrentCultureIgnoreCase) Then
                            'get the right court type and case type
                            'for the pending case conversion
                            Using frmCourtTypeCaseType As New frmSelectCourtTypeCaseType(_case)
                                If frmCourtTypeCaseType.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                    AcceptPendingCase()
                                End If
                            End Using
                        Else
                            AcceptPendingCase()
                        End If
                    End If
                Case "btnCaseAlerts".ToLower
                Case "addcasealert2",
                     "btnAddCaseAlert".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    AddCaseAlert(Nothing)
                Case "TransferFees".ToLower,
                        "btnTransferFees".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    TransferFees()
                Case "addspecialevent",
                        "btnAddSpecialEvent".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    AddSpecialEventToSelectedCases()
                Case "General Notes".ToLower,
                        "btnGeneralNotes".ToLower
                    ' Notes need a loaded case and the user's access right named
                    ' "AccessCourtType_" followed by the case's court type code. If either is
                    ' missing, the click does nothing.
                    If _case Is Nothing OrElse CourtGlobal.CurrentUser.Rights.CanAccess("AccessCourtType_" & _case.CourtTypeCode) = False Then
                        Exit Sub
                    End If
                    Dim frmGeneralNotes As New frmGeneralNotes(CaseObject)
                    frmGeneralNotes.ReadOnly = Me.ReadOnly
                    frmGeneralNotes.ShowDialog()
                    frmGeneralNotes.Dispose()
                Case "FlagForRedaction".ToLower,
                        "btnFlagForRedaction".ToLower
                    If _case Is Nothing OrElse Me.ReadOnly = True Then Exit Sub
                    ' The redaction flag toggles on each click and is saved at once. The form's
                    ' own RedactionNeeded mirrors it, the tools menu is made visible, and the
                    ' flasher restarts so the indicator shows the new state.
                    _case.RedactionNeeded = Not _case.RedactionNeeded
                    mnuTools.Visible = True
                    Me.RedactionNeeded = _case.RedactionNeeded
                    _case.Save()
                    StartFlasher()
                Case "editretentiondate",
                        "btnEditRetentionDate".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    EditRetentionDate()
                Case "RelateCases".ToLower,
                        "btnRelateCases".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    Using frmRelateCases As New frmRelateCases(_case)
                        frmRelateCases.ShowDialog()
                        ' Related cases are refreshed after the dialog closes, whatever the dialog
                        ' result.
                        SetRelatedCases()
                    End Using
                Case "lblPartyAlert".ToLower, _
                        "lblPartyAlerts".ToLower
                    If Me.ReadOnly = True Then Exit Sub
                    Using frmManagePartyAlert As New frmManageCasePartyAlerts2(_case.CaseParties)
                        frmManagePartyAlert.ShowDialog()
                    End Using
                    ' Party alerts are reloaded from the case after the dialog closes, so changes
                    ' made there appear on the form.
                    SetPartyAlerts(_case)
                Case "ViewAdditionalFields".ToLower,
                        "btnViewAdditionalFields".ToLower
                    Dim frmAdditionalFields As New frmAdditionalFields(CaseObject)
                    frmAdditionalFields.ShowDialog()
                    frmAdditionalFields.Dispose()
                Case btnFromDate.Name.ToLower
                    ' The Boolean selects which end of the warrant date range is edited, and the
                    ' current value of that end is passed in.
                    SelectWarrantDate(True, _warrantListFromDate)
                Case btnToDate.Name.ToLower
                    SelectWarrantDate(False, _warrantListToDate)
                Case btnEditPresentTimes.Name.ToLower
                    ' The current row must be a data row, below the fixed header rows and within
                    ' the grid, and the form must be open as a court docket. The row's CaseID
                    ' finds the case in mCurrentListCases (keyed by the ID as a string), and its
                    ' CaseEventID finds the event to edit.
                    If fgList.Row >= fgList.Rows.Fixed AndAlso fgList.Row < fgList.Rows.Count AndAlso Me.OpenMode = eOpenMode.CourtDocket Then
                        Dim objCase As cCase = CType(mCurrentListCases(CIntFromObj(fgList.Rows(fgList.Row)("CaseID")).ToString), cCase)
                        DisplayPresentTimeEditor(objCase.CaseEvents(CIntFromObj(fgList.Rows(fgList.Row)("CaseEventID"))))
                    Else
                        MessageBox.Show("Please select a row!", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case btnImportOfficerSchedule.Name.ToLower
                    ImportOfficerSchedule()
                    ' After each of these list commands, the lists are redrawn so processed rows
                    ' show their new state.
                    DisplayLists(True, False)
                Case btnAddStatuteFees.Name.ToLower
                    AddStatuteFeesToSelectedRows()
                Case btnManageReopens.Name.ToLower
                    ManageReopens()
                Case btnOtherImages.Name.ToLower
                    OtherImages()
                Case btnCompleteVORRequests.Name.ToLower, _
                        btnCompleteVORRequests2.Name.ToLower
                    CompleteSelectedVORRequests()
                    DisplayLists(True, False)
                Case btnEditParticipants.Name.ToLower
                    EditCaseEventParticipants()
                Case btnAcceptRegistration.Name.ToLower, _
                        btnAcceptRegistration2.Name.ToLower
                    ActivateAttorneyRegistration()
                Case btnRejectRegistration.Name.ToLower, _
                        btnRejectRegistration2.Name.ToLower
                    RejectAttorneyRegistration()
                Case btnUnlockCase.Name.ToLower
                    UnlockCase()
                Case btnSendPendingEmail.Name.ToLower
                    SendPendingEmails()
                    DisplayLists(True, False)
                Case btnCancelPendingEmail.Name.ToLower
                    CancelPendingEmails()
                    DisplayLists(True, False)
                Case btnSendPendingNotification.Name.ToLower
                    SendPendingNotifications()
                    DisplayLists(True, False)
                Case btnCancelPendingNotification.Name.ToLower
                    CancelPendingNotifications()
                    DisplayLists(True, False)
            End Select

        Catch ex As Exception
            ' Every failure in the handler ends here. The error is wrapped with the item's text
            ' and name, the current case and the original message, the original kept as the inner
            ' exception, and then shown, so no exception reaches the toolbar.
            CourtGlobal.ShowError(New ApplicationException("Error upon clicking Case Toolbar Item " & e.ClickedItem.Text & " (" & e.ClickedItem.Name & ") for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub


End Class
