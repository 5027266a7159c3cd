' Keeps the case information form in step with property changes on its child items (case events,
' case process actions and case fees), and provides helpers for the list grid. A court result
' change on a case event drives most of the work: it stamps and saves the event, may ask for a
' plea, runs the configured result actions, may switch the view, builds reports for each query
' linked to the result, and copies the result to the other selected grid rows. Report headers pile
' up in _reportsToPrint while _casesHandled counts cases across separate calls, so a multi-case
' selection ends in one report dialog. _handlingChildChanged guards against re-entry, and
' _chosenEvents is shared with the result processing. The utility routines write single grid cells
' and set up the time and check-in column styles.
Imports FENRIZA
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.InCourt
Imports FENRIZALib.Conversion

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Class Variables"

#End Region

#Region "Initialize"
#End Region

#Region "Event Procedures"

    ''' <summary>
    ''' Handles one property change on a child item and acts by the item's type; several type checks
    ''' can run in one call, but changes to the audit fields never reach any of them. Any exception
    ''' is shown through ShowError and not passed on.
    ''' </summary>
    Private Sub HandleChildChanged(ByVal sender As Object, ByVal e As SharedRemoting.BaseItemChangedEventArgs)

        ' The flag is set inside the Try and cleared in the Finally, so any change event raised
        ' while this handler is still running returns here at once and is not processed a second
        ' time.
        If _handlingChildChanged Then
            Exit Sub
        End If

        Try

            _handlingChildChanged = True

            ' Exit Sub and Return inside the Try still run the Finally, so every early exit below
            ' also clears the re-entry flag.
            If fgList.Disposing OrElse fgList.IsDisposed Then Exit Sub
            If _calendarEventFormCanceled = True Then Exit Sub

            Dim selectedCaseCount As Integer = 0

            'Count selected cases.
            For Each gridRow As Row In fgList.Rows
                ' Only rows that are both selected and visible are counted; a selected row hidden
                ' by a filter does not count. For example, three selected rows with one hidden
                ' give selectedCaseCount = 2.
                If gridRow.Selected Then
                    If gridRow.IsVisible Then selectedCaseCount += 1
                End If
            Next

            'Check to see if the 'ModifyByUserID' field was updated.
            Dim fieldList() As String = {"ModifyByUserID", "ModifyDate", "CreateByUserID", "CreateDate"}
            ' Deleted events and changes to any of the four audit fields in fieldList are skipped;
            ' the same list also filters the process-action and fee checks further down.
            If TypeOf (e.Item) Is cCaseEvent AndAlso _
                Not e.Item.IsDeleted AndAlso _
                Not fieldList.Contains(e.PropertyName) Then

                Dim tempCaseEvent As cCaseEvent = DirectCast(e.Item, cCaseEvent)

                ' Events the docket manager does not hold end the whole handler. For a held event,
                ' the manager's selected case event ID is first set to the changed one, before
                ' either property branch runs.
                If (CourtDocketManager.ContainsCaseEvent(tempCaseEvent)) Then

                    If tempCaseEvent.CaseEventID <> CourtDocketManager.SelectedCaseEventID Then
                        CourtDocketManager.SelectedCaseEventID = tempCaseEvent.CaseEventID
                    End If

                Else
                    Return
                End If

                Select Case e.PropertyName
                    Case "Remark"
                        Dim fgRow As Row
                        Dim remarkText As String
                        Dim remarkID As Integer

                        ' Scans every non-fixed row and matches on CaseEventID. If the grid has no
                        ' CaseEventID or Remark column, nothing is written.
                        For Each fgRow In fgList.Rows
                            'Don't update fixed rows (headers).
                            If fgRow.Index >= fgList.Rows.Fixed AndAlso _
                                    fgList.Cols.Contains("CaseEventID") Then
                                remarkID = CIntFromObj(fgRow("CaseEventID"))

                                If fgList.Cols.Contains("Remark") Then
                                    remarkText = CStrFromObj(fgRow("Remark"))
                                    If remarkID = tempCaseEvent.CaseEventID Then
                                        ' The cell is written only when the text differs.
                                        If Not String.Equals(tempCaseEvent.Remark, remarkText, StringComparison.Ordinal) Then
                                            UpdateCell(fgRow.Index, "Remark", tempCaseEvent.Remark)
                                        End If
                                    End If
                                End If
                            End If
                        Next fgRow

                        ' Each open in-court window refreshes its grid after the list grid rows
                        ' are brought up to date.
                        For Each inCourtForm As FENRIZA.Court.InCourt.frmMain In _inCourtWindows
                            inCourtForm.UpdateGrid()
                        Next

                    Case "CourtResult"
                        ' In normal view, with a docket manager and an in-court window list both
                        ' present, court result changes are not processed here. The rest of this
                        ' branch runs only in another view mode or when one of these is Nothing.
                        If Not CourtDocketManager Is Nothing AndAlso Me.ViewMode = frmCaseInformation.eViewMode.Normal AndAlso _inCourtWindows IsNot Nothing Then
                            Exit Sub
                        End If

                        Dim cse As cCase = Nothing

                        ' ev holds the parent case. cse, cpa and caseList start empty and are
                        ' passed into ProcessSelectedCourtResult. Whatever that call leaves in
                        ' them is used afterwards for the view switch, the reports and the
                        ' auto-dockets.
                        Dim ev As cCase = tempCaseEvent.ParentCase
                        Dim caseList As List(Of cCase) = New List(Of cCase)
                        Dim cpa As cCaseProcessAction = Nothing
                        ' Looks up the court type's setup for the chosen result code. A Nothing
                        ' result means the code has no setup for this court type, and the Else
                        ' branch then blanks the event's court result.
                        Dim ctcr As cCourtTypeCourtResult = CourtGlobal.Globals.CourtTypes(ev.CourtTypeID).CourtTypeCourtResults.GetByCourtResult(tempCaseEvent.CourtResult)

                        If Not ctcr Is Nothing Then
                            'Set the court result date/time.
                            tempCaseEvent.CourtResultDate = CourtGlobal.Database.GetCurrentDateTime()
                            tempCaseEvent.Save()

                            'If the user selects a new court result, offer a change
                            'to the court result...if it exists and the user chooses
                            'it, then change the court result. Also, assume that the user
                            'cannot update the court result of another case.
                            If selectedCaseCount = 1 AndAlso ctcr.ShowPleaForm = True Then
                                'Clear old print data.
                                Printing.ClearPrintVariables()
                                ' The plea form is offered only when exactly one visible case is
                                ' selected and the result is flagged to show it; print variables
                                ' are cleared first.
                                EnterPleaForSelectedCase(False)
                            End If

                            With ctcr
                                'Assign a routine for handling opening the case process
                                'action window.
                                .SetDelegatePresentCPA(AddressOf ShowCaseProcessActionDetails)

                                'Assign a routine for handling incrementing the event.
                                .SetDelegateSelectNextEvent(AddressOf InCourt.SelectAndAddNextEvent)

                                ' Both clerk IDs stay 0 when there is no docket manager or no
                                ' selected event.
                                Dim intPrimaryClerk As Integer = 0
                                Dim intSecondaryClerk As Integer = 0
                                If Not CourtDocketManager Is Nothing AndAlso Not CourtDocketManager.SelectedEvent Is Nothing Then
                                    intPrimaryClerk = CourtDocketManager.SelectedEvent.PrimaryClerkID
                                    intSecondaryClerk = CourtDocketManager.SelectedEvent.SecondaryClerkID
                                End If
                                ' This test counts every selected grid row, hidden or not, unlike
                                ' selectedCaseCount. With exactly one such row, any events chosen
                                ' earlier are cleared before the result is processed.
                                If Not _chosenEvents Is Nothing Then
                                    If _chosenEvents.Count > 0 Then
                                        If fgList.Rows.Selected.Count = 1 Then
                                            _chosenEvents.Clear()
                                        End If
                                    End If
                                End If

                                ' The previous wait-cursor state is saved so the Finally can
                                ' restore it and pump messages again, even when processing the
                                ' result throws.
                                Dim origWaitCursor As Boolean = Application.UseWaitCursor

                                Try

                                    'Execute all of the actions based on the selected court result.

                                    'Disable the cursor because the dialogs hide the popup
                                    Application.UseWaitCursor = False
                                    ' Pumps pending messages so the cursor change is applied
                                    ' before the result's dialogs open.
                                    Application.DoEvents()

                                    .ProcessSelectedCourtResult(ev, CourtDocketManager.SelectedEvent, _chosenEvents, caseList, cpa, cse, intPrimaryClerk, intSecondaryClerk)
                                Finally

                                    Application.UseWaitCursor = origWaitCursor
                                    Application.DoEvents()

                                End Try

                                ' A cse still Nothing after processing means no other case was
                                ' produced and the parent case is used. Otherwise its ID is added
                                ' to the manager's NewCaseIds.
                                If cse Is Nothing Then
                                    cse = ev
                                Else
                                    CourtDocketManager.NewCaseIds.Add(cse.CaseID)
                                End If

                            End With

                            ' _casesHandled lives across calls and counts cases processed since
                            ' the last report dialog. Only the dialog branch below resets it to 0.
                            _casesHandled += 1

                            'Only do this if there's one case selected.
                            If selectedCaseCount <= 1 Then
                                ' A blank SwitchToLocation means no view switch. Otherwise @CaseID
                                ' becomes the case ID, for example 42 gives "42". @CaseChargeID
                                ' becomes the first charge's ID only when the case has charges,
                                ' and the placeholder is left in the text when it has none.
                                If Not ctcr.SwitchToLocation.Trim.Length = 0 Then
                                    Dim viewname As String = ctcr.SwitchToLocation.Trim
                                    viewname = viewname.Replace("@CaseID", cse.CaseID.ToString)
                                    If cse.CaseCharges().Count > 0 Then
                                        viewname = viewname.Replace("@CaseChargeID", DirectCast(cse.CaseCharges().Items(0), cCaseCharge).CaseChargeID.ToString)
                                    End If

                                    'Now, try to select the correct location
                                    SwitchView(viewname)
                                End If
                            End If

                            'This call needs to be made after all calls have been made
                            'to create new cases and docket cases.

                            If ctcr.CourtTypeCourtResultReports.Count() > 0 Then
                                Dim tempQuery As cQuery = Nothing
                                Dim tempReport As cReport = Nothing
                                Dim tempWordReport As cWordReport = Nothing
                                Dim tempBasicReport As IReport = Nothing
                                Dim tempAutoDocket As cCaseDocket
                                ' The clerk for every report is the party of the current database
                                ' user. It is loaded once per result and disposed in the Finally
                                ' below.
                                Dim clerk As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                                clerk.Load(CourtGlobal.Database.CurrentUser.PartyID)
                                Dim pltAttorney As cCaseParty = Nothing
                                Dim defAttorney As cCaseParty = Nothing

                                'Look for defence and plaintif attorneys.
                                defAttorney = cse.CaseParties.GetByPartyIDCasePartyType(cse.DefendantAttorneyID, "ATT")
                                ' Both attorneys are looked up by the case's attorney party IDs
                                ' with party type "ATT". Either may come back Nothing and is then
                                ' left out of every report.
                                pltAttorney = cse.CaseParties.GetByPartyIDCasePartyType(cse.PlaintiffAttorneyID, "ATT")

                                ' Counts reports built for this result so the dialog test can tell
                                ' when the last one is done. Only reports built through the query
                                ' path below add to it; reports handled by a document template do
                                ' not.
                                Dim intReports As Integer
                                intReports = 0

                                Try
                                    For Each CourtTypeReportID As cCourtTypeCourtResultReport In ctcr.CourtTypeCourtResultReports
                                        'If selected CTCR involves a Process Action,
                                        'verify that it still exists in this case.
                                        'Otherwise, skip the report.
                                        If (Not CourtTypeReportID.IsProcessAction) OrElse (Not cpa Is Nothing AndAlso Not cpa.IsDeleted) Then

                                            ' The query is taken from the global query list by the
                                            ' report's QueryID. A Nothing query skips the report.
                                            tempQuery = CourtGlobal.Globals.Queries(CourtTypeReportID.QueryID)

                                            If Not tempQuery Is Nothing Then

                                                ' A positive DocumentTemplateID sends the report to
                                                ' the template handler. Otherwise a Word report or a
                                                ' standard report is built from the query.
                                                If tempQuery.DocumentTemplateID > 0 Then
                                                    HandleCourtResultDocumentTemplate(tempCaseEvent, cse, tempQuery, CourtTypeReportID, _chosenEvents)
                                                Else

                                                    'Modified code so that the report
                                                    'is loaded based on whether or not
                                                    'this is a Process Action report.
                                                    'For Process Actions, the AutoDocket
                                                    'object needs to be preloaded after
                                                    'retrieving the query object.
                                                    If tempQuery.WordForm Then

                                                        If CourtTypeReportID.IsProcessAction Then
                                                            ' For process-action reports, the report is built
                                                            ' around the case's auto-docket found for this
                                                            ' action and its type code.
                                                            tempWordReport = New cWordReport(tempQuery, cse.CaseDockets.FindAutoDocket(cpa, cpa.ProcessActionType.ProcessActionTypeCode), Nothing, Nothing)
                                                        Else
                                                            tempWordReport = New cWordReport(tempQuery)
                                                        End If

                                                        ' From here on, both report kinds are driven through
                                                        ' the shared IReport interface.
                                                        tempBasicReport = tempWordReport
                                                    Else
                                                        If CourtTypeReportID.IsProcessAction Then
                                                            tempReport = New cReport(tempQuery, cse.CaseDockets.FindAutoDocket(cpa, cpa.ProcessActionType.ProcessActionTypeCode), Nothing, Nothing)
                                                        Else
                                                            tempReport = New cReport(tempQuery)
                                                        End If

                                                        tempBasicReport = tempReport
                                                    End If

                                                    With tempBasicReport

                                                        'Add the main case.
                                                        .AddBaseItem(cse.ToBaseItem(), False)

                                                        If CourtTypeReportID.IsProcessAction Then
                                                            'Determine if a signature is required
                                                            Dim RequiredSignature As Boolean

                                                            'Get the required signature for this court
                                                            'Note: When working with a test court, the signature line is automatically added => RequiredSignature is True
                                                            Dim CTPAT As cCourtTypeProcessActionType
                                                            ' The default is to require a signature unless the
                                                            ' court type code is "CF", compared without case, so
                                                            ' "cf" also gives False. A configured setting for
                                                            ' this court type and action type then replaces the
                                                            ' default. If the lookup throws, including when it
                                                            ' returns Nothing, the default stays.
                                                            RequiredSignature = (String.Compare(cse.CourtTypeCode, "CF", True) <> 0)
                                                            Try
                                                                'Handle exception in getting CourtTypeProcessActionTypes Item().RequiredSignature.
                                                                CTPAT = CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(cse.CourtTypeID, cpa.ProcessActionType.ProcessActionTypeID)
                                                                RequiredSignature = CTPAT.RequiredSignature
                                                            Catch ex As Exception
                                                                ' Do not check the required signature as the one is not available or the court id is missing.
                                                            End Try

                                                            'Add the judge, but only if one has been assigned when creating the Process Action.
                                                            If Not cse.Judge Is Nothing Then
                                                                ' Only process-action reports let the judge's
                                                                ' signature flag vary. The other path and the
                                                                ' remaining parties always pass True.
                                                                .AddBaseItem(cse.Judge.ToBaseItem(), "JDGPartyID", False, RequiredSignature)
                                                            End If
                                                        Else

                                                            'Add the judge, but only if one has been assigned when creating the case.
                                                            If Not cse.Judge Is Nothing Then
                                                                .AddBaseItem(cse.Judge.ToBaseItem(), "JDGPartyID", False, True)
                                                            End If
                                                        End If

                                                        'Add the defendant party.
                                                        If Not cse.FirstDefendant Is Nothing Then
                                                            ' Each party is added only when the case has one, so
                                                            ' a report may get any subset of judge, defendant,
                                                            ' plaintiff, clerk and attorneys.
                                                            .AddBaseItem(cse.FirstDefendant.ToBaseItem(), "DEFCasePartyID", False, True)
                                                        End If

                                                        'Add the plantiff party.
                                                        If Not cse.FirstPlaintiff Is Nothing Then
                                                            .AddBaseItem(cse.FirstPlaintiff.ToBaseItem(), "PLTFCasePartyID", False, True)
                                                        End If

                                                        'Add clerk
                                                        If Not clerk Is Nothing Then
                                                            .AddBaseItem(clerk.ToBaseItem(), "CLKPartyID", False, True)
                                                        End If

                                                        'Add the defense attorney if it exists
                                                        If Not defAttorney Is Nothing Then
                                                            .AddBaseItem(defAttorney.ToBaseItem(), "DEFATTCasePartyID", False, True)
                                                        End If

                                                        'Add the plaintiff attorney if it exists
                                                        If Not pltAttorney Is Nothing Then
                                                            .AddBaseItem(pltAttorney.ToBaseItem(), "PLTFATTCasePartyID", False, True)
                                                        End If

                                                        'Add the process action.
                                                        If Not cpa Is Nothing Then
                                                            .AddBaseItem(cpa.ToBaseItem(), False)
                                                        End If

                                                        ' headers gathers the headers produced by each Print
                                                        ' call for this report. header starts as Nothing,
                                                        ' and only a non-Nothing value after a print is
                                                        ' kept.
                                                        Dim headers As New List(Of cQuerySaveHeader)
                                                        Dim header As cQuerySaveHeader = Nothing

                                                        ' CaseEventUse 0 prints once for the changed event
                                                        ' and its parent event. 1 prints once for the first
                                                        ' chosen event, or not at all when none are chosen.
                                                        ' 2 prints once for each chosen event. Any other
                                                        ' value prints nothing, but the report still counts
                                                        ' below.
                                                        Select Case CourtTypeReportID.CaseEventUse
                                                            Case 0
                                                                'For main event
                                                                .AddBaseItem(tempCaseEvent.ToBaseItem(), False)
                                                                .AddBaseItem(tempCaseEvent.ParentEvent.ToBaseItem(), False)
                                                                Printing.Print(tempBasicReport, cse, tempCaseEvent.ParentEvent, False, header, True)
                                                                If Not header Is Nothing Then headers.Add(header)

                                                            Case 1
                                                                'For only one chosen event
                                                                If _chosenEvents.Count > 0 Then
                                                                    ' The case's own case event is found through the
                                                                    ' chosen event's EventID, and both it and the chosen
                                                                    ' event go into the report.
                                                                    .AddBaseItem(DirectCast(cse.CaseEvents.GetByEventID(_chosenEvents.Item(0).EventID), SharedRemoting.FENRIZABaseClassItem), False)
                                                                    .AddBaseItem(_chosenEvents.Item(0), False)
                                                                    Printing.Print(tempBasicReport, cse, _chosenEvents.Item(0), False, header, True)
                                                                End If
                                                                If Not header Is Nothing Then headers.Add(header)

                                                            Case 2
                                                                'For all chosen events
                                                                Dim ev1 As cEvent
                                                                For Each ev1 In _chosenEvents
                                                                    ' QuerySaveHeader and DestinationObject are reset
                                                                    ' before each chosen event, so every print in the
                                                                    ' loop starts without output from the previous one.
                                                                    .QuerySaveHeader = Nothing
                                                                    .DestinationObject = Nothing
                                                                    .AddBaseItem(DirectCast(cse.CaseEvents.GetByEventID(ev1.EventID), SharedRemoting.FENRIZABaseClassItem), False)
                                                                    .AddBaseItem(ev1, False)
                                                                    Printing.Print(tempBasicReport, cse, ev1, False, header, True)
                                                                    If Not header Is Nothing Then headers.Add(header)
                                                                Next

                                                        End Select

                                                        intReports += 1
                                                        ' The headers move into the _reportsToPrint field,
                                                        ' which keeps growing across calls until the dialog
                                                        ' below is shown.
                                                        If headers.Count > 0 Then Me._reportsToPrint.AddRange(headers)
                                                        ' Selected cases are read from the grid again at
                                                        ' this point, for both the dialog test and the
                                                        ' collection passed to the report dialog.
                                                        Dim casesSelected As List(Of cCase) = SelectedCases(fgList)
                                                        ' This is the only place the collected reports are
                                                        ' shown. All four conditions must hold: every
                                                        ' selected case has been handled, this is the last
                                                        ' report for the result, headers have been
                                                        ' collected, and the grid still has selected cases.
                                                        ' For example, with 3 cases and 2 reports each, it
                                                        ' opens on the third case's second report, holding
                                                        ' the headers from all 6 prints.
                                                        If _casesHandled >= selectedCaseCount AndAlso intReports = ctcr.CourtTypeCourtResultReports.Count() AndAlso _reportsToPrint.Count > 0 AndAlso casesSelected.Count > 0 Then

                                                            '
                                                            'Load cases to save into collection for save
                                                            '
                                                            Dim Cases As New cCases(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                                            ' Every selected case goes into one collection. The
                                                            ' modal report dialog gets all the collected
                                                            ' headers, and once it closes the collection is
                                                            ' saved and disposed.
                                                            For Each c1 As cCase In casesSelected
                                                                Cases.Add(c1)
                                                            Next

                                                            Dim form As New frmReport(_reportsToPrint.ToArray(), Cases)
                                                            form.ShowDialog()

                                                            Cases.Save()
                                                            Cases.Dispose()

                                                            'Dispose all the query headers.
                                                            For Each printedHeader As cQuerySaveHeader In _reportsToPrint
                                                                printedHeader.Dispose()
                                                            Next

                                                            ' All headers were disposed above, and the counter
                                                            ' and list are reset here, so the next batch starts
                                                            ' at zero cases and no reports.
                                                            _casesHandled = 0
                                                            _reportsToPrint.Clear()

                                                            'Clear out the print values.
                                                            Printing.ClearPrintVariables()

                                                            form.Dispose()
                                                        End If

                                                    End With

                                                    'Add any auto-dockets that did not have prior status.
                                                    tempAutoDocket = Nothing
                                                    ' For each case that processing placed in caseList,
                                                    ' a new docket is created and filled from the
                                                    ' query's auto-docket, when the query has one.
                                                    For Each newCase As cCase In caseList
                                                        If Not tempQuery.QueryAutoDocket Is Nothing Then
                                                            tempAutoDocket = newCase.CaseDockets.CreateNew
                                                            cCaseDocket.Copy(tempQuery.QueryAutoDocket, tempAutoDocket, True)
                                                        End If
                                                    Next
                                                End If

                                            End If
                                        End If
                                    Next
                                Finally
                                    ' Runs even when a report throws. References are dropped and
                                    ' the clerk is disposed before the outer Catch shows the
                                    ' error.
                                    tempQuery = Nothing
                                    tempBasicReport = Nothing
                                    tempReport = Nothing
                                    tempWordReport = Nothing
                                    If Not clerk Is Nothing Then
                                        clerk.Dispose()
                                    End If
                                    defAttorney = Nothing
                                    pltAttorney = Nothing
                                    cpa = Nothing
                                End Try
                            End If

                            'Set the court result for all other cases
                            'that were selected in this window.
                            If CourtDocketManager.MultiSelectedCases Then

                                For Each intCaseEventID As Integer In CourtDocketManager.SelectedCaseEventsIDs
                                    If Not CourtDocketManager.SelectedCaseEventID = intCaseEventID Then
                                        For Each cRow As C1.Win.C1FlexGrid.Row In fgList.Rows.Selected
                                            If fgList.Cols.Contains("CaseEventID") Then
                                                If CIntFromObj(cRow.Item("CaseEventID")) = intCaseEventID Then

                                                    ' Only rows that are still selected in the grid and
                                                    ' whose CaseEventID matches are written. Events with
                                                    ' no such row are passed over.
                                                    UpdateCell(cRow.Index, "CourtResult", ctcr.CourtResult)

                                                End If
                                            End If
                                        Next
                                    End If
                                Next
                            End If

                        Else
                            'Zero out the court result.
                            tempCaseEvent.CourtResult = String.Empty

                        End If

                        'Re-Load the grid window
                        For Each inCourtForm As FENRIZA.Court.InCourt.frmMain In _inCourtWindows
                            ' The in-court grids are refreshed both when the result was processed
                            ' and when it was blanked.
                            inCourtForm.UpdateGrid()
                        Next

                End Select

            End If

            ' Process-action changes are handled only when the item really is a
            ' cCaseProcessAction. Only status and type changes have any effect.
            If TypeOf (e.Item) Is cCaseProcessAction AndAlso Not fieldList.Contains(e.PropertyName) Then

                Dim tempCaseProcessAction As cCaseProcessAction = TryCast(e.Item, cCaseProcessAction)
                If tempCaseProcessAction Is Nothing Then
                    Return
                End If

                Select Case e.PropertyName
                    Case "ExecuteStatusCode", "ProcessActionTypeID"

                        ' The owning case is reached through the action's parent collection. Its
                        ' active process is copied from the action, and then the form's flash text
                        ' is read from _case.
                        DirectCast(tempCaseProcessAction.ParentCollection.ParentItem, cCase).ActiveProcess = tempCaseProcessAction.ActiveProcess
                        ' The flash text is read after ActiveProcess is assigned on the parent
                        ' case above.
                        Me._FlashTimerText = Me._case.ActiveProcessText

                End Select

                tempCaseProcessAction = Nothing

            End If

            ' For a fee change, the form's case is opened from the fee's CaseID when _case is not
            ' yet loaded, so the court type is available below.
            If TypeOf (e.Item) Is cCaseFee AndAlso Not fieldList.Contains(e.PropertyName) Then

                Dim caseFee As cCaseFee = Nothing

                caseFee = DirectCast(e.Item, cCaseFee)

                If _case Is Nothing Then
                    _case = CourtGlobal.Globals.OpenGlobalCase(caseFee.CaseID)
                End If

                'Make Registry Tab visible, dependent on Court Type.
                If CourtGlobal.Globals.CourtTypeFees.IsRegistryFeeID(caseFee.FeeID, _case.CourtTypeID) AndAlso caseFee.AmountPaid > 0 Then
                    ' The Registry tab is made visible only when the fee is a registry fee for the
                    ' case's court type and something has been paid on it. Nothing here hides the
                    ' tab again.
                    utcCase.Tabs.Item("Registry").Visible = True
                End If

                caseFee = Nothing
            End If

            'Clear the work array(s).
            ReDim Preserve fieldList(-1)
            fieldList = Nothing

        Catch ex As Exception
            ' Any exception from the branches above is shown to the user and not passed on. The
            ' Finally then clears the re-entry flag.
            ShowError(ex, "")
        Finally
            _handlingChildChanged = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows the details of a case process action; it is the routine the court result calls to
    ''' present an action. The warrant dialog follows the form's read-only state. OK saves the
    ''' action. Any other dialog result, including closing the dialog, takes the removal path below.
    ''' A Nothing action does nothing.
    ''' </summary>
    Private Sub ShowCaseProcessActionDetails(ByVal pCPA As cCaseProcessAction)

        Dim cd As cCaseCharge

        If Not pCPA Is Nothing Then
            Using tempCPA As frmAddEditWarrant = New frmAddEditWarrant(pCPA)
                With tempCPA
                    .ReadOnly = MyBase.ReadOnly
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        'Save changes to the CPA
                        pCPA.Save()
                    Else
                        ' Charges of the parent case linked to this action are unlinked and saved
                        ' before the action is deleted, removed from the collection and saved out.
                        For Each cd In pCPA.ParentCase.CaseCharges
                            ' Only charges of the parent case that point at this action are
                            ' unlinked. Each such charge is set to ID 0 and saved on its own.
                            If cd.CaseProcessActionID = pCPA.CaseProcessActionID Then
                                cd.CaseProcessActionID = 0
                                cd.Save()
                            End If
                        Next
                        pCPA.Delete(False)
                        pCPA.ParentCase.CaseProcessActions.Remove(pCPA)
                        pCPA.ParentCase.CaseProcessActions.Save()
                        pCPA.Dispose()
                    End If
                End With
            End Using
        End If

    End Sub

    Private Sub HandleNewChildSaved(ByVal sender As Object, ByVal e As SharedRemoting.ItemAddedEventArgs)
    End Sub

#End Region

#Region "Utility Routines"

    ''' <summary>
    ''' row is a grid row index that counts fixed rows, and cell is a column name; callers check
    ''' that the column exists first. After the value is written, only that cell is invalidated, and
    ''' Update repaints it at once instead of waiting for the next paint.
    ''' </summary>
    Private Sub UpdateCell(ByVal row As Integer, ByVal cell As String, ByVal value As Object)
        fgList.Rows.Item(row).Item(cell) = value
        fgList.Invalidate(row, fgList.Cols(cell).Index)
        fgList.Update()
    End Sub

    ''' <summary>
    ''' Uses the first column whose name starts with "ActualStartDateTime". When the name splits on
    ''' "_" into exactly two parts, the column is remembered in _timeColName and its caption becomes
    ''' the second part. For example, "ActualStartDateTime_Start" gets the caption "Start".
    ''' </summary>
    Private Sub InitializeTimeStyle()

        Dim bTimeFound As Boolean = False

        For Each col As Column In fgList.Cols
            If col.Name.StartsWith("ActualStartDateTime") Then

                'Set time flag
                bTimeFound = True

                Dim arrTime() As String = Split(col.Name, "_")
                If arrTime.Length = 2 Then
                    _timeColName = col.Name
                    col.Caption = arrTime(1)
                End If

                Array.Clear(arrTime, 0, arrTime.Length)
                ReDim Preserve arrTime(-1)
                Exit For
            End If
        Next

        If bTimeFound Then
            'Add DateColumn as a new style to the collection
            _timecellstyle = fgList.Styles.Add("TimeStyle", "Normal")
            _timecellstyle.DataType = GetType(DateTime)
            _timecellstyle.Format = "hh:mm tt"

            'Apply the style to the column.
            fgList.Cols.Item(_timeColName).Style = _timecellstyle
        End If

    End Sub

    ''' <summary>
    ''' Finds the first column named "checkin", compared without case, or whose docket-manager
    ''' mapped field name is "checkin". That column gets a time style that shows seconds, so
    ''' 14:05:09 is shown as "02:05:09 PM".
    ''' </summary>
    Private Sub InitializeCheckInStyle()

        Dim checkInFldFound As Boolean = False
        Dim checkInFldName As String = String.Empty

        For Each col As Column In fgList.Cols
            If String.Compare(col.Name.ToLower, "checkin", True) = 0 OrElse String.Compare(CourtDocketManager.MappedFieldName(col.Name), "checkin", True) = 0 Then
                checkInFldFound = True
                checkInFldName = col.Name
                Exit For
            End If
        Next

        If checkInFldFound Then

            Dim checkInCellStyle As CellStyle = Nothing

            ' The style is created only the first time and reused after that. Editing of the
            ' check-in column is turned off only when the style is created, so on later calls the
            ' column's AllowEditing is left as it is.
            If Not fgList.Styles.Contains("CheckInStyle") Then
                'Add CheckIn as a new style to the collection
                checkInCellStyle = fgList.Styles.Add("CheckInStyle", "Normal")
                checkInCellStyle.DataType = GetType(DateTime)
                checkInCellStyle.Format = "hh:mm:ss tt"

                fgList.Cols(checkInFldName).AllowEditing = False

            Else
                checkInCellStyle = fgList.Styles("CheckInStyle")
            End If

            'Apply the style to the column.
            fgList.Cols.Item(checkInFldName).Style = checkInCellStyle


        End If

    End Sub

#End Region

End Class
