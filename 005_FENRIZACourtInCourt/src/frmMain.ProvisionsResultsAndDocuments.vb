Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class frmMain
    Inherits Form

    Private Sub lkpProvisions_SelectedItemsChanged(sender As Object,
                                e As System.EventArgs) _
        Handles lkpProvisions.SelectedItemsChanged

        If _loading Then Exit Sub
        ' Every selected charge receives the same provision list.
        Dim selectedCharges = GetSelectedChargesFromChargeSelection.ToList
        Dim iCount As Integer
        Dim provision As cCaseChargeSentenceProvision

        ' All five flat fields are cleared first so slots beyond the new selection do not keep old
        ' codes; with 4 selected before and 2 now, fields 3 and 4 become empty.
        For Each oCharge In selectedCharges
            With oCharge
                For i = 1 To 5
                    .ToBaseItem.FieldByName("SentenceProvision" & i.ToString) = ""
                Next
            End With
        Next

        Dim iItemNumber As Integer = 0
        For Each item In lkpProvisions.SelectedItems
            iItemNumber += 1
            ' Only the first five selections fit the flat fields; the collection rows below are
            ' not capped, so 7 selections give fields 1-5 filled and 7 rows.
            If iItemNumber > 5 Then Exit For
            For Each oCharge In selectedCharges
                oCharge.ToBaseItem.FieldByName("SentenceProvision" & iItemNumber.ToString) = item.Code
            Next
        Next item

        provision = Nothing
        iCount = 0

        ' Each charge's rows are rebuilt from the current selection and the charge saved, so the
        ' flat fields and the rows are stored together.
        For Each oCharge In selectedCharges
            iCount = 0
            'delete the current provisions
            oCharge.CaseChargeSentenceProvisions.DeleteAllItemsInCollection(True)
            'add the new provisions
            For Each item In lkpProvisions.SelectedItems
                provision = oCharge.CaseChargeSentenceProvisions.CreateNew
                provision.SentenceProvision = item.Code
                iCount += 1
                provision.Sequence = iCount
            Next item
            oCharge.Save()
        Next

        Dim ut = utcSentencing.Tabs("Provisions")

        ' The tab shows the check image if either lookup or the notes has content; both handlers
        ' use the same test so the tab reflects the combined state whichever lookup changed.
        If lkpProvisions.SelectedItems.Count > 0 Or lkpSpecialProvisions.SelectedItems.Count > 0 Or txtNotes.Text.Length > 0 Then
            ut.Appearance.Image = My.Resources.Check2_24
            ut.ActiveAppearance.Image = My.Resources.Check2_24
        Else
            ut.Appearance.Image = Nothing
            ut.ActiveAppearance.Image = Nothing
        End If

        ' Must be assigned before this handler runs with _loading False; invoking Nothing throws.
        _updateSentencingTab.Invoke()

    End Sub

    Private Sub lkpSpecialProvisions_SelectedItemsChanged(sender As Object,
                                e As System.EventArgs) _
        Handles lkpSpecialProvisions.SelectedItemsChanged

        If _loading Then Exit Sub
        Dim selectedCharges = GetSelectedChargesFromChargeSelection.ToList

        Dim iCount As Integer
        Dim provision As cCaseChargeSpecialSentenceProvision

        ' Same scheme as the standard provisions, with seven flat fields instead of five.
        For Each oCharge In selectedCharges
            With oCharge
                For i = 1 To 7
                    .ToBaseItem.FieldByName("SpecialSentenceProvision" & i.ToString) = ""
                Next
            End With
        Next

        Dim iItemNumber As Integer = 0
        For Each item In lkpSpecialProvisions.SelectedItems
            iItemNumber += 1
            ' Selections beyond the seventh get collection rows but no flat field.
            If iItemNumber > 7 Then Exit For
            For Each oCharge In selectedCharges
                oCharge.ToBaseItem.FieldByName("SpecialSentenceProvision" & iItemNumber.ToString) = item.Code
            Next
        Next item

        provision = Nothing
        iCount = 0

        For Each oCharge In selectedCharges
            iCount = 0
            'delete the current provisions
            oCharge.CaseChargeSpecialSentenceProvisions.DeleteAllItemsInCollection(True)
            'add the new provisions
            For Each item In lkpSpecialProvisions.SelectedItems
                provision = oCharge.CaseChargeSpecialSentenceProvisions.CreateNew
                provision.SpecialSentenceProvision = item.Code
                iCount += 1
                provision.Sequence = iCount
            Next item
            oCharge.Save()
        Next

        Dim ut = utcSentencing.Tabs("Provisions")

        If lkpProvisions.SelectedItems.Count > 0 Or lkpSpecialProvisions.SelectedItems.Count > 0 Or txtNotes.Text.Length > 0 Then
            ut.Appearance.Image = My.Resources.Check2_24
            ut.ActiveAppearance.Image = My.Resources.Check2_24
        Else
            ut.Appearance.Image = Nothing
            ut.ActiveAppearance.Image = Nothing
        End If

        _updateSentencingTab.Invoke()


    End Sub
    Public Sub PrintReport(piQueryID As Integer)

        ApplySentencing()
        Try
            ' this flag is used with the PrintForm event for cases that are being printed simultaneous to the docket
            CourtGlobals.Globals.InCourtPrinting = True
            CourtGlobals.Globals.PreserveUserEnteredValues = True

            Dim query As cQuerySaveHeader = Nothing
            Dim cases = GetSelectedCases()

            'launch PrintReport event
            For Each [case] In cases
                ' Handlers hand back a header through query; resetting it keeps the previous
                ' case's header from being added again when a handler leaves it unset.
                query = Nothing
                RaiseEvent PrintForm(piQueryID, [case], CourtDocketManager.SelectedEvent, query)
                If query IsNot Nothing Then
                    _QuerySaveHeaders.Add(query)
                    ' A case is listed once however many headers it produces.
                    If Not _CasesWithFormsToPrint.Contains([case]) Then
                        _CasesWithFormsToPrint.Add([case])
                    End If
                End If
            Next

        Finally
            CourtGlobals.Globals.InCourtPrinting = False
            CourtGlobals.Globals.PreserveUserEnteredValues = False

        End Try

    End Sub

    Private Sub NextCalendarEventFormCanceled(sender As Object, e As EventArgs)
        _calendarEventFormCanceled = True
    End Sub

    Public Sub CourtResultChanged(Optional passedResult As String = "")
        If _loading Then Exit Sub

        Dim sResult As String = passedResult
        If sResult.Trim.Length = 0 Then
            ' With no result passed, the text after the first colon of the menu caption is used:
            ' "Court Result: Guilty" gives "Guilty". With no colon the result stays empty and an
            ' empty result is written.
            If MenuCourtResult.SharedProps.Caption.Split(":").Length > 1 Then
                sResult = MenuCourtResult.SharedProps.Caption.Split(":")(1).Trim
            End If
        End If
        'Get new case ids
        _courtDocketManager.NewCaseIds = New List(Of Integer)
        _courtDocketManager.MultiSelectedCases = _ucCaseInfo.SelectedCases.Count > 1
        Dim MultiCaseSelect = _ucCaseInfo.SelectedCases.Count > 1
        'Get events associated with each citation no matter what page in the pagecontrol we may be on
        Dim casecount As Integer = 0
        Dim caseevent As cCaseEvent = Nothing
        Dim lstCurrentEvents As New List(Of cEvent)

        'Update events on screen
        For Each oCase In _ucCaseInfo.SelectedCases
            For Each oEvent In _courtDocketManager.AllEvents
                For Each oCaseEvent In oCase.CaseEvents
                    If oCaseEvent.EventID = oEvent.EventID Then
                        'Check if the list already has the event, we don't want duplicates
                        If Not lstCurrentEvents.Contains(oEvent) Then
                            lstCurrentEvents.Add(oEvent)
                        End If
                    End If
                Next
            Next
        Next
        Try
            CourtGlobals.Globals.InCourtPrinting = True
            CourtGlobals.Globals.PreserveUserEnteredValues = True

            Dim ExceptionCatch As Boolean = False

            _calendarEventFormCanceled = False
            Application.UseWaitCursor = True
            ' Lets the wait cursor show before the long update loop starts.
            Application.DoEvents()
            Try
                For Each oLoopEvent In lstCurrentEvents
                    For Each case1 In GetSelectedCases()
                        If case1 IsNot Nothing Then
                            caseevent = case1.CaseEvents.GetByEventID(oLoopEvent.EventID)
                            If caseevent IsNot Nothing Then
                                casecount = case1.CaseEvents.Count

                                caseevent.CourtResult = sResult
                                ' Date only, taken from the database clock rather than the
                                ' workstation.
                                caseevent.CourtResultDate = CourtGlobals.Globals.Database.GetCurrentDateTime().Date

                                caseevent.Save()

                                'send both the court results of "disposed" and of "convicted" to the details
                                'above we saved the original court result so that the details could see the changes and handle accordingly
                                'now we need to set the court result we want to have on the grid and anywhere else
                                Try
                                    ' this way is preferred so that we fire all appropriate events to update the screens and fields
                                    caseevent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                                    ' Clearing the result first makes the next assignment a real
                                    ' change of value, so the field-changed handling runs again
                                    ' even though the result equals the one just saved; dirty
                                    ' marking is suppressed meanwhile.
                                    caseevent.CourtResult = ""
                                    caseevent.CourtResult = sResult
                                Finally
                                    ' Reset in Finally so later edits to this event mark it dirty
                                    ' again.
                                    caseevent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                                End Try

                                caseevent.Save()
                                _ucCaseInfo.SetCourtResultInGrid(caseevent)

                            End If
                        End If
                    Next
                Next

                RaiseEvent ClearChosenEvents()

            Catch ex As Exception
                'do not throw exception
                ExceptionCatch = True
                MessageBox.Show(ex.Message, "Court Result", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Chosen events are disposed and cleared even when a save fails.
                _calendarEventFormCanceled = False

                Application.UseWaitCursor = False
                Application.DoEvents()

                _previousSelectedEvent = Nothing
                For i As Integer = 0 To _chosenEvents.Count - 1
                    _chosenEvents(i).Dispose()
                Next
                _chosenEvents.Clear()

            End Try

            'Handle printing
            If Not ExceptionCatch Then
                DisplayDocumentsForNewlyCreatedCases(enumFinalizeStatus.Pending, False)
                _ucCaseInfo.UpdateGrid()
            End If
            RaiseEvent ClearChosenEvents()

        Finally
            ' Flags, new case ids and the multi-select state are reset whatever happened above.
            Windows.Forms.Cursor.Current = Cursors.Default

            _previousSelectedEvent = Nothing
            For i As Integer = 0 To _chosenEvents.Count - 1
                _chosenEvents(i).Dispose()
            Next
            _chosenEvents.Clear()

            UpdateDefendantMenu()

            CourtGlobals.Globals.InCourtPrinting = False
            CourtGlobals.Globals.PreserveUserEnteredValues = False

            'Clear New Case Ids
            _courtDocketManager.NewCaseIds.Clear()
            _courtDocketManager.MultiSelectedCases = False
        End Try

    End Sub
    Private Sub DisplayDocuments(ByVal pStatus As enumFinalizeStatus, Optional ByVal NotifyIfNoPendingDocuments As Boolean = True)

        Dim CasesWithPendingDocs As New cCases(CourtGlobals.Globals.Database, CourtGlobals.Globals)
        Try
            Application.UseWaitCursor = True
            Application.DoEvents()
            Dim oQuerySaveHeaders As New List(Of cQuerySaveHeader)
            Dim bNeedsDocsPrinted As Boolean = False
            Dim bNeededQueryDoesNotMatchQueryField As Boolean = False
            Dim qshFirstCase As cQuerySaveHeader = Nothing
            Dim dCurrentDateTime As Date = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            For Each oCase In _ucCaseInfo.SelectedCases
                If Not oCase Is Nothing Then
                    For i As Integer = oCase.QuerySaveHeaders.Count - 1 To 0 Step -1
                        bNeededQueryDoesNotMatchQueryField = False
                        qshFirstCase = oCase.QuerySaveHeaders.Items(i)
                        If CourtGlobals.Globals.Queries.GetByID(qshFirstCase.QueryID).QueryFields.QuerySavesAreCompatibleWithQueryFields(qshFirstCase) = False Then bNeededQueryDoesNotMatchQueryField = True

                        ' A header qualifies if its status matches, or if it was created today and
                        ' its saves require a signature.
                        If qshFirstCase.eFinalizeStatus = pStatus OrElse (qshFirstCase.CreateDate.Date = dCurrentDateTime AndAlso qshFirstCase.QuerySaves.RequiresSignature) Then
                            'Its possible the current event was altered to a different date so we need to check for this
                            'way before we print code
                            'First see if the court docket manager has any events
                            If Not CourtDocketManager Is Nothing Then
                                If CourtDocketManager.HasEvents Then
                                    'If the queries date does not have an event on the new calendar event
                                    'So don't print it
                                    If Not CourtDocketManager.HasEventForThisDay(qshFirstCase.CreateDate.Date) AndAlso qshFirstCase.CreateDate.Date <> dCurrentDateTime Then
                                        bNeededQueryDoesNotMatchQueryField = True
                                    End If
                                End If
                            End If

                            If bNeededQueryDoesNotMatchQueryField = False Then
                                ' A case is added once, but every qualifying header of it is sent.
                                If Not CasesWithPendingDocs.Contains(oCase) Then
                                    bNeedsDocsPrinted = True
                                    CasesWithPendingDocs.Add(oCase)
                                End If
                                oQuerySaveHeaders.Add(qshFirstCase)
                            End If
                        End If
                    Next
                End If
            Next

            If oQuerySaveHeaders.Count > 0 Then
                Application.UseWaitCursor = False
                ' One event carries all headers and their cases together.
                RaiseEvent PrintInCourtForm(oQuerySaveHeaders.ToArray, CasesWithPendingDocs)
            Else
                Application.UseWaitCursor = False
                If NotifyIfNoPendingDocuments Then MessageBox.Show("No Documents Pending", "No Records", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception
            ' Rethrows with the original stack; Finally still restores the cursor.
            Throw
        Finally
            Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' Unlike DisplayDocuments, cases come from NewCaseIds and only headers whose status equals
    ''' pStatus qualify; there is no same-day signature rule.
    ''' </summary>
    Private Sub DisplayDocumentsForNewlyCreatedCases(ByVal pStatus As enumFinalizeStatus, Optional ByVal NotifyIfNoPendingDocuments As Boolean = True)
        '"Newly Created Cases" are cases that are created in the code above using the paste case to selected events function.
        'In order to display certain documents (such as TR219s) when the documents are not in pending print status
        '(because they are in "Save and Print Next Case" process from On Print in InCourt, would prefer not to have to change the entire programming structure 
        'of the software, this solution was created to resolve a customer issue.
        'The above solution uses _courtDocketManager.NewCaseIds, which is initialized in CourtResultChanged and results in a list of 
        'newly created case IDs that have been created. 
        'This function is called if that variable has cases in it. Not all performed actions would display documents once created because they aren't necessary.

        If _courtDocketManager.NewCaseIds.Count <= 0 Then Exit Sub

        Dim CasesWithPendingDocs As New cCases(CourtGlobals.Globals.Database, CourtGlobals.Globals)
        Try
            Application.UseWaitCursor = True
            Application.DoEvents()
            Dim oQuerySaveHeaders As New List(Of cQuerySaveHeader)
            Dim bNeedsDocsPrinted As Boolean = False
            Dim bNeededQueryDoesNotMatchQueryField As Boolean = False
            Dim qshFirstCase As cQuerySaveHeader = Nothing
            Dim dCurrentDate As Date = CourtGlobals.Globals.Database.GetCurrentDateTime().Date
            For Each iCaseId As Integer In _courtDocketManager.NewCaseIds
                ' Each case is loaded fresh by ID so headers created while results were entered
                ' are read.
                Dim newcase As New cCase(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                newcase.Load(iCaseId)
                If Not newcase Is Nothing Then
                    For i As Integer = newcase.QuerySaveHeaders.Count - 1 To 0 Step -1
                        bNeededQueryDoesNotMatchQueryField = False
                        qshFirstCase = newcase.QuerySaveHeaders.Items(i)
                        ' A header whose saves do not fit its query's fields is never printed.
                        If CourtGlobals.Globals.Queries.GetByID(qshFirstCase.QueryID).QueryFields.QuerySavesAreCompatibleWithQueryFields(qshFirstCase) = False Then bNeededQueryDoesNotMatchQueryField = True

                        If qshFirstCase.eFinalizeStatus = pStatus Then
                            'Its possible the current event was altered to a different date so we need to check for this
                            'way before we print code
                            'First see if the court docket manager has any events
                            If Not CourtDocketManager Is Nothing Then
                                If CourtDocketManager.HasEvents Then
                                    'If the queries date does not have an event on the new calendar event
                                    'So don't print it
                                    If Not CourtDocketManager.HasEventForThisDay(qshFirstCase.CreateDate.Date) AndAlso qshFirstCase.CreateDate.Date <> dCurrentDate Then
                                        bNeededQueryDoesNotMatchQueryField = True
                                    End If
                                End If
                            End If

                            If bNeededQueryDoesNotMatchQueryField = False Then
                                If Not CasesWithPendingDocs.Contains(newcase) Then
                                    bNeedsDocsPrinted = True
                                    CasesWithPendingDocs.Add(newcase)
                                End If
                                oQuerySaveHeaders.Add(qshFirstCase)
                            End If
                        End If
                    Next
                End If
            Next
            If oQuerySaveHeaders.Count > 0 Then
                Application.UseWaitCursor = False
                RaiseEvent PrintInCourtForm(oQuerySaveHeaders.ToArray, CasesWithPendingDocs)
            Else
                Application.UseWaitCursor = False
                If NotifyIfNoPendingDocuments Then MessageBox.Show("No Documents Pending", "No Records", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception
            Throw
        Finally
            Application.UseWaitCursor = False
        End Try

    End Sub
    Private Sub ChangeDefendingAttorney()
        Dim iNewAttorneyID As Integer = CourtGlobals.Globals.SelectPartyAttorneyDelegate()
        ' Zero means no attorney was chosen, and nothing changes.
        If iNewAttorneyID = 0 Then Exit Sub

        Dim case1 As cCase = Nothing
        For Each case1 In GetSelectedCases()
            If case1 IsNot Nothing Then
                Dim casedefendant = case1.CaseParties.GetByCasePartyType("DEF")
                'Save attorney in case party table
                Dim caseattorney As cCaseParty = Nothing
                ' Nothing changes when the chosen attorney is the defendant's own party.
                If Not iNewAttorneyID = casedefendant.PartyID Then
                    If Not case1 Is Nothing AndAlso case1.ID > 0 Then
                        If casedefendant.Attorneys.Count > 0 Then
                            'Inactivate current
                            caseattorney = casedefendant.Attorneys(0)
                            If caseattorney.PartyID = iNewAttorneyID Then Continue For
                            caseattorney.DeactivateDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                            caseattorney.Save()
                            If Not iNewAttorneyID = 0 Then
                                Dim newattorney As cCaseParty = casedefendant.GetAttorneyByPartyID(iNewAttorneyID)
                                ' An existing row for this attorney is reactivated; otherwise a
                                ' new row copies parent, type and subtype from the replaced row.
                                If newattorney Is Nothing Then
                                    newattorney = case1.CaseParties.CreateNew
                                    With newattorney
                                        .ParentCasePartyID = caseattorney.ParentCasePartyID
                                        .PartySequence = 0
                                        .PartyID = iNewAttorneyID
                                        .CasePartyType = caseattorney.CasePartyType
                                        .CasePartySubType = caseattorney.CasePartySubType
                                        .CaseID = case1.CaseID
                                        .Save()
                                    End With
                                    ' The new row must be saved before it is made primary.
                                    casedefendant.MakeAttorneyPrimaryAttorney(newattorney)
                                    caseattorney = newattorney
                                Else
                                    newattorney.DeactivateDate = Nothing
                                    casedefendant.MakeAttorneyPrimaryAttorney(newattorney)
                                    caseattorney = newattorney
                                    caseattorney.Save()
                                End If
                            End If
                        Else
                            If Not iNewAttorneyID = 0 Then
                                'Assign new defendant attorney
                                caseattorney = case1.CaseParties.CreateNew("ATT")
                                With caseattorney
                                    .PartyID = iNewAttorneyID
                                    .ParentCasePartyID = casedefendant.CasePartyID
                                    .Save()
                                End With
                            End If
                        End If

                        'All done, save to case
                        case1.DefendantAttorneyID = iNewAttorneyID
                        case1.Save()
                    End If
                End If
            End If
        Next

        ' Refreshes the menu so it shows the new attorney.
        UpdateDefendantMenu()

    End Sub

End Class
