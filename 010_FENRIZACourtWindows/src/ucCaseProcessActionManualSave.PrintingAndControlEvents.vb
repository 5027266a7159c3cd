' Prints, saves and edits one case process action for this user control. PrintDocument is shared
' and takes the action as an argument. It checks the charges, finds the query configured for the
' action type and the case's auto docket, and can reset an existing saved report before passing a
' built report to Printing.Print. PrintReport prints any query by ID with a case event that the
' user picks. Save pushes pending field changes, the charges and the case's active-process flag
' before the base save. Several handlers turn
' SuppressDirtyButAllowFieldChangedCollectionToBeModified off while they change fields and turn it
' back on afterward.
Imports CrystalDecisions.Shared
Imports CourtConstants
Imports FENRIZALib.Conversion
Imports FENRIZA.Court.Business

Partial Public Class ucCaseProcessActionManualSave
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

    'This method is called by the Parent when the form is closing.  No UI Elements will call this method.
    Public Shared Sub PrintDocument(ByVal processAction As cCaseProcessAction)

        ' A missing action only shows a message and returns, before anything is saved.
        If processAction Is Nothing Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub 'nothing selected
        End If

        ' The action is saved before any check runs, so it stays saved even when a later message
        ' below cancels the print.
        processAction.Save()

        'first, make sure the user selected at least one charge if cases with charges.
        Dim selectedCount As Integer = 0
        ' Counts the parent case's charges whose CaseProcessActionID matches this action; for
        ' example, four charges with two linked here give 2.
        For Each oCaseCharge As cCaseCharge In processAction.ParentCase.CaseCharges
            If oCaseCharge.CaseProcessActionID = processAction.CaseProcessActionID Then
                selectedCount += 1
            End If
        Next

        ' Zero selected charges only blocks printing when the court type presentation has Charges
        ' set; for other court types the print goes on with no charges.
        If selectedCount = 0 AndAlso Not processAction.ParentCase Is Nothing Then

            If Not processAction.ParentCase Is Nothing AndAlso Not processAction.ParentCase.CourtTypePresentation Is Nothing AndAlso _
            processAction.ParentCase.CourtTypePresentation.Charges Then

                MessageBox.Show("There are no charges selected for this Process Action.", "Select Charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        End If

        'Check if the Auto-Docket entry already exists. If so, verify if a report has already been started for this process action/case docket combo.
        Dim ocdAutoDocket As cCaseDocket = processAction.ParentCase.CaseDockets.FindAutoDocket(processAction.ToBaseItem, processAction.ProcessActionType.ProcessActionTypeCode)
        ' The report query uses the same key as the auto-docket lookup above, the process action
        ' type code.
        Dim oQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey(processAction.ProcessActionType.ProcessActionTypeCode)

        ' Without a configured query the method stops before any party is loaded or any report is
        ' built.
        If oQuery Is Nothing Then
            MessageBox.Show("This Report has not been configured.", "Report Not Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The clerk is the party of the current database user, loaded through the shared data
        ' layer objects.
        Dim clerk As New cParty(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
        clerk.Load(CourtDataLayer.DataBaseShared.CurrentUser.PartyID)

        Dim oJudgeParty As cParty = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        ' The action's own judge wins when its ID is positive; with PartyJudgeID 0 the case's
        ' JudgeID is loaded instead.
        If processAction.PartyJudgeID > 0 Then
            oJudgeParty.Load(processAction.PartyJudgeID)
        Else
            oJudgeParty.Load(processAction.ParentCase.JudgeID)
        End If

        ' An existing header is only searched for when an auto docket exists, keyed by the
        ' docket's table name, the docket ID and the query ID; with no docket the report is always
        ' new.
        Dim bNewReport As Boolean
        Dim reportHeader As cQuerySaveHeader = Nothing
        If Not ocdAutoDocket Is Nothing Then
            reportHeader = processAction.ParentCase.QuerySaveHeaders.GetBySourceTableNameSourceTableIDQueryID(ocdAutoDocket.GetTableName, ocdAutoDocket.ID, oQuery.QueryID)
        End If
        bNewReport = reportHeader Is Nothing

        ' Regeneration can only be offered here, and ocdAutoDocket is never Nothing in this block
        ' because a header is only found through it.
        If Not reportHeader Is Nothing Then
            Dim sbMessage As New System.Text.StringBuilder
            sbMessage.AppendLine(String.Format("This report has already been started and has a status of {0}.", reportHeader.eFinalizeStatus.ToString))
            sbMessage.AppendLine("Would you like to regenerate this report?")
            sbMessage.AppendLine("")
            sbMessage.AppendLine("Choosing 'Yes' will delete all current information, including signatures,")
            sbMessage.AppendLine("AND will delete any images on the docket.")
            sbMessage.AppendLine("")
            sbMessage.AppendLine("Choosing 'No' will open the existing report.")

            ' Yes discards the saved report; No keeps the header so its saved values fill the
            ' query fields further down.
            If MessageBox.Show(sbMessage.ToString, "Report Already Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                'change the reportheader to negative case/sourcetableIDs so a new one will be created on save.
                reportHeader.SourceTableID *= -1
                reportHeader.CaseID *= -1
                ' The header is also dropped from the owning case's in-memory collection, so later
                ' lookups in QuerySaveHeaders no longer match it; the type check limits this to
                ' collections owned by a cCase.
                If Not reportHeader.ParentCollection Is Nothing AndAlso TypeOf (reportHeader.ParentCollection.ParentItem) Is cCase AndAlso TryCast(reportHeader.ParentCollection.ParentItem, cCase).QuerySaveHeaders.Contains(reportHeader) Then
                    TryCast(reportHeader.ParentCollection.ParentItem, cCase).QuerySaveHeaders.Remove(reportHeader)
                End If
                reportHeader.Save()

                'Then get rid of the docket.
                ocdAutoDocket.Documents(0).DeleteAllItemsInCollection(True)
                ' The first document collection of the docket is emptied in storage by the save
                ' and then in memory by Clear, and the docket is saved with DocumentCount -1.
                ocdAutoDocket.Documents(0).Save()
                ocdAutoDocket.Documents(0).Clear()
                ocdAutoDocket.DocumentCount = -1
                ocdAutoDocket.Save()

                ' With the header cleared, the report gets Nothing as its QuerySaveHeader and the
                ' new-report branch below runs.
                reportHeader = Nothing
                'everything is set to create a new report
                bNewReport = True
            Else
                ' Choosing No leaves bNewReport False, so the report reprints from the saved
                ' header.
                bNewReport = False
            End If

        End If


        ' Set True only for a new report with an auto docket where some query field mentions a
        ' case event and the case has no header yet for that docket and query.
        Dim bCapturedEventsAdded As Boolean = False
        'check if Query uses Captured Event or User Selected Event.
        If (bNewReport) Then
            ' Without an auto docket the case-event prompt is never shown.
            If Not ocdAutoDocket Is Nothing Then  'With the Back Dated report, we need to see if the Auto docket exist or not.
                For Each qf As cQueryField In oQuery.QueryFields
                    ' The match is a case-insensitive substring test, so a field object such as
                    ' "Party.CaseEventDate" also counts.
                    If qf.FieldObject.ToLower.IndexOf("caseevent") >= 0 Then
                        'check if the event has already been added to the report.
                        Dim bEventFound As Boolean = processAction.ParentCase.QuerySaveHeaders.HasQuerySaveHeader(ocdAutoDocket.ToBaseItem, oQuery.QueryID)
                        ' One unmatched case-event field is enough, so the loop stops at the first
                        ' one.
                        If bEventFound = False Then
                            bCapturedEventsAdded = True
                            Exit For
                        End If
                    End If
                Next
            End If
        Else
            ' An existing report never prompts for an event; its field values are reloaded from
            ' the header's saved QuerySaves.
            bCapturedEventsAdded = False
            'Populate the QueryFields based on data in the Query Save that was passed in.
            oQuery.QueryFields.LoadQueryFieldsFromQuerySaves(reportHeader.QuerySaves)
        End If


        Dim oReport As IReport = Nothing

        Dim reportEvent As cCaseEvent = Nothing
        Dim reportEventParent As cEvent = Nothing

        'set report variables.
        oReport = bReport.CreateReport(oQuery, ocdAutoDocket, processAction, Nothing)

        'need this for reprint
        oReport.QuerySaveHeader = reportHeader

        ' The wait cursor is turned off while the modal event picker is open and back on
        ' afterward; Cancel or no selection adds no event item.
        If bCapturedEventsAdded Then 'show the select case event dialog.
            Using frm As New frmCaseEvents(processAction.ParentCase)
                Application.UseWaitCursor = False
                If frm.ShowDialog = DialogResult.OK AndAlso Not frm.SelectedEvent Is Nothing Then
                    oReport.AddBaseItem(frm.SelectedEvent.ToBaseItem, True)
                End If
                Application.UseWaitCursor = True
            End Using
        End If

        reportEvent = Nothing
        reportEventParent = Nothing

        Try
            Dim oCourtTypeProcessActionTypeCheck As cCourtTypeProcessActionType = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID( _
                    processAction.ParentCase.CourtTypeID, processAction.ProcessActionTypeID)
            Dim bSigNeeded As Boolean = oCourtTypeProcessActionTypeCheck.RequiredSignature
        Catch ex As Exception
        End Try

        ' Only a new report gets the action, case, clerk and judge as items, with the clerk and
        ' judge attached under the keys CLKPartyID and JDGPartyID.
        If bNewReport Then
            'No point in creating these or setting these. Report will just fail if using the data.
            oReport.AddBaseItem(processAction.ToBaseItem, False)
            oReport.AddBaseItem(processAction.ParentCase.ToBaseItem, False)
            oReport.AddBaseItem(clerk.ToBaseItem, "CLKPartyID", True, True)
            oReport.AddBaseItem(oJudgeParty.ToBaseItem, "JDGPartyID", True, True)
            ' The case event linked to this action supplies the parent event passed to Print; for
            ' an existing report both stay Nothing.
            reportEvent = processAction.ParentCase.CaseEvents.GetByCaseProcessAction(processAction)
            If Not reportEvent Is Nothing Then
                reportEventParent = reportEvent.ParentEvent
            End If

        End If

        ' Print variables are cleared right before printing, in the same order PrintReport uses.
        Printing.ClearPrintVariables()

        Printing.Print(oReport, processAction.ParentCase, reportEventParent, True, Nothing, False)

        'then we want to clear the event.
        ocdAutoDocket = Nothing
        clerk = Nothing
        oQuery = Nothing
        oJudgeParty = Nothing
        reportEvent = Nothing
        reportEventParent = Nothing

        ' The case's header collection is refreshed after printing, so the next call's lookup by
        ' docket and query works from reloaded data.
        processAction.ParentCase.QuerySaveHeaders.Refresh()
    End Sub

    ''' <summary>
    ''' Builds a report from the query with this action type's key and the type "Report". Fields are
    ''' loaded from the case, then the first defendant's party, the current user's party and the
    ''' action. Returns Nothing when the query is missing, which is logged and shown, or when an
    ''' exception is shown.
    ''' </summary>
    Private Function CreateReport() As IReport
        Dim oReport As IReport = Nothing
        Try
            Dim oCase As cCase = CaseProcessAction.ParentCase
            Dim sPAKey As String = CaseProcessAction.ProcessActionType.ProcessActionTypeCode
            ' Only the code "CP" is mapped to another key, "Capias"; every other code is used as
            ' the query key unchanged.
            If sPAKey = "CP" Then sPAKey = "Capias"

            Dim oQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKeyAndType(sPAKey, "Report")
            If Not oQuery Is Nothing Then
                oQuery.LoadQueryFieldsFromItem(oCase, "", True)
                Dim oDefendent As cParty = oCase.FirstDefendant.Party
                oQuery.LoadQueryFieldsFromItem(oDefendent, "", True)
                Dim oUser As cParty = CourtGlobal.Globals.PartyUsers.Item(CourtGlobal.Database.CurrentUser.PartyID)
                oQuery.LoadQueryFieldsFromItem(oUser, "", True)
                oQuery.LoadQueryFieldsFromItem(CaseProcessAction, "", True)

                oReport = bReport.CreateReport(oQuery)
            Else
                Dim sMessage As String = CaseProcessAction.ProcessActionType.ProcessActionTypeCode & " Report does not exist." & vbCrLf & _
                                         "Could Not find QueryKey " & CaseProcessAction.ProcessActionType.ProcessActionTypeCode & _
                                         " under QueryType Report"

                ' The missing query is written to the log as a warning as well as shown to the
                ' user.
                CourtGlobal.LogMessage(sMessage, Nothing, TraceEventType.Warning, False)
                MessageBox.Show(sMessage, "Missing Query Key", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return oReport
    End Function

    ''' <summary>
    ''' Each formula field whose name starts with an underscore is looked up as a code in the
    ''' ReportVariables lookup group. A match replaces its formula text with the description wrapped
    ''' in double quotes, making a string-literal formula; for example, a description of County
    ''' Court becomes the text "County Court" with the quotes. Fields without a match keep their
    ''' text.
    ''' </summary>
    Private Shared Sub AddReportVariables(ByRef poReport As CrystalDecisions.CrystalReports.Engine.ReportDocument)

        Dim foRptDocumentFormulaField As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
        'First we iterate through the FormulaFields in the report document
        Try
            For Each foRptDocumentFormulaField In poReport.DataDefinition.FormulaFields
                'We check for the appropriate name each name has a special name attached to it
                'In this case: _ReportVariable

                'Because we want to determine what our variable should equal
                'In this case: the firm's name and
                'the created variables

                If String.Compare(foRptDocumentFormulaField.Name.Substring(0, 1), "_") = 0 Then

                    ' The full field name, underscore included, is the lookup code.
                    Dim lookup As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(foRptDocumentFormulaField.Name, "ReportVariables")
                    If Not lookup Is Nothing Then
                        foRptDocumentFormulaField.Text = """" & lookup.Description & """"
                    End If
                End If
            Next foRptDocumentFormulaField
        Catch ex As Exception
            ' Any exception, such as Substring on an empty field name, ends the loop, so the
            ' fields after it are left unchanged.
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Exports the report from CreateReport as a PDF and stores it as a new document on the auto
    ''' case docket.
    ''' </summary>
    Private Sub CreatePDFForDocketEntry()
        Try
            Dim oCase As cCase = CaseProcessAction.ParentCase

            'Populate the report Variables
            Dim oQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey(CaseProcessAction.ProcessActionType.ProcessActionTypeCode)
            ' A missing query returns silently here, unlike CreateReport, which warns.
            If oQuery Is Nothing Then Exit Sub

            oQuery.LoadQueryFieldsFromItem(oCase, "", True)
            ' The defendant is taken from the case's parties through FirstDefendantID.
            Dim oDefendent As cParty = oCase.CaseParties.Item(oCase.FirstDefendantID).Party
            oQuery.LoadQueryFieldsFromItem(oDefendent, "", True)

            ' The report and its export stream are both disposed by the nested Using blocks, even
            ' when an exception is caught below.
            Using oReport As IReport = CreateReport() 'should return a new report with any necessary params set
                If oReport Is Nothing Then Exit Sub
                Using oStream As IO.Stream = oReport.ExportToStream(IReport.ExportFormatType.PortableDocFormat)
                Dim oDoc As cDocument = AutoCaseDocket.Documents(0).CreateNew
                ' The new document takes the next sequence of the docket's first document
                ' collection as page 1, and points back to the docket through its table name and
                ' CaseDocketID.
                oDoc.DocumentSequence = AutoCaseDocket.Documents(0).GetNextDocSequence
                oDoc.DocumentExtension = "pdf"
                oDoc.PageSequence = 1
                oDoc.SourceTableName = AutoCaseDocket.GetTableName
                oDoc.SourceTableID = AutoCaseDocket.CaseDocketID

                oDoc.Save()
                ' A Nothing stream leaves the document record saved with no image attached.
                If Not oStream Is Nothing Then
                    oDoc.SaveImage(oStream, True, 0, True, "", True, True)
                End If
                oDoc.Save()
                oDoc = Nothing
                End Using
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: pending field-change events are raised and the action is saved, then the UI
    ''' is refreshed. The charges are set and saved next, and the case recomputes its active-process
    ''' flag and saves before the base save's result is returned.
    ''' </summary>
    Public Overrides Function Save() As Integer Implements ICaseProcessAction.Save
        ' Suppression is turned off before the queued field-change events are raised, so those
        ' changes reach the action before it saves.
        CaseProcessAction.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
        CaseProcessAction.RaiseEventsForSuppressDirtyButAllowFieldChangeCollectionToBeModified()
        CaseProcessAction.Save()

        '04-21-15 change is to make sure the processtype on top of screen shows the current process action.
        'this is to handle the scenario where you add a bench warrent twice.
        SetupOrRefreshUI()

        SetCharges()
        SaveCaseCharges()

        'Update the active process flag
        CaseProcessAction.ParentCase.SetActiveProcessFlag()

        CaseProcessAction.ParentCase.Save()

        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' An action with no event (CaseEventID 0 or less) goes straight to the picker; otherwise the
    ''' user must confirm the change first.
    ''' </summary>
    Private Sub lblCaseEvent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaseEvent.Click
        Dim changeEventConfirmed As Boolean = False
        If CaseProcessAction.CaseEventID <= 0 Then   'if there is no event make sure they can add it without question.
            changeEventConfirmed = True
        Else
            If MessageBox.Show("Are you sure you wish to change this event?", "Confirm Change", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                changeEventConfirmed = True
            End If
        End If

        If changeEventConfirmed Then
            ' The choices are the events of the case that owns the action's parent collection.
            Using frmSelect As New frmSelectItem(CaseProcessAction.ParentCaseProcessActions.ParentCase.CaseEvents, "", False)
                frmSelect.Text = "Select a Case Event"
                Dim result As DialogResult = frmSelect.ShowDialog()
                If result = DialogResult.OK Then
                    ' CaseEvent is set to Nothing before the new ID is assigned, so the object
                    ' held on the action no longer points to the previous event.
                    CaseProcessAction.CaseEvent = Nothing
                    CaseProcessAction.CaseEventID = frmSelect.Selection.ID
                    ' Event requirements are re-evaluated only when a new event was actually
                    ' chosen.
                    SetRequireEventInfo()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Adds the reasons picked in the dialog after the existing text, each followed by a CRLF;
    ''' existing text "A" plus reasons X and Y gives A, X and Y on separate lines with a trailing
    ''' line break.
    ''' </summary>
    Private Sub picSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSearch.Click
        Using frm As New frmProcessActionReason
            Dim dr As DialogResult = frm.ShowDialog
            If dr = DialogResult.OK Then
                Dim sText As String = CaseProcessAction.ProcessActionReasonCode
                If sText.Length > 0 Then
                    sText &= Microsoft.VisualBasic.vbCrLf
                End If
                For Each s As String In frm.Reasons
                    sText &= s & Microsoft.VisualBasic.vbCrLf
                Next
                CaseProcessAction.ProcessActionReasonCode = sText
                txtProcessActionReasonCode.Text = sText
                txtProcessActionReasonCode.Refresh()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' When the box loses focus, its text is split on CR, LF and commas. Each nonblank token is
    ''' replaced by the description of its ProcessActionReason lookup, or kept as typed when no
    ''' lookup matches. The results are joined with CRLF and written back to the action.
    ''' </summary>
    Private Sub txtProcessActionReasonCode_LookupCodes(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProcessActionReasonCode.LostFocus
        Dim sText As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim sList() As String = txtProcessActionReasonCode.Text.Split((vbCrLf & ",").ToCharArray)
        Dim oLook As cLookup
        Dim I As Integer = 0
        For Each s As String In sList
            If s.Trim.Length > 0 Then
                ' The code is trimmed for the lookup, but an unmatched token is appended
                ' untrimmed.
                oLook = Globals.Lookups.GetByLookupGroupCode("ProcessActionReason", s.Trim)
                If Not oLook Is Nothing Then
                    If I > 0 Then sText.Append(vbCrLf)
                    sText.Append(oLook.Description)
                Else
                    If I > 0 Then sText.Append(vbCrLf)
                    sText.Append(s)
                End If
            End If
            I += 1
        Next
        txtProcessActionReasonCode.Text = sText.ToString
        txtProcessActionReasonCode.ScrollToCaret()
        CaseProcessAction.ProcessActionReasonCode = txtProcessActionReasonCode.Text
    End Sub

    ''' <summary>
    ''' A nonblank number must be exactly 10 characters after trimming; an empty box passes.
    ''' </summary>
    Private Sub txtArrestOBTSNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArrestOBTSNumber.Leave
        If txtArrestOBTSNumber.Text.Trim.Length > 0 AndAlso txtArrestOBTSNumber.Text.Trim.Length <> 10 Then
            MessageBox.Show("OBTS Number must be 10 characters in length", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArrestOBTSNumber.Focus()
        Else
            ' Changing a number that is already stored needs the override dialog: OK saves the
            ' action immediately, and Cancel puts the stored value back in the box.
            If CaseProcessAction.ArrestOBTSNumber.Length > 0 _
            AndAlso Not txtArrestOBTSNumber.Text.Trim = CaseProcessAction.ArrestOBTSNumber.Trim Then
                Using oform As New frmOverride(Me.CaseProcessAction.ToBaseItem, "Edit OBTS Number")
                    If oform.ShowDialog = DialogResult.OK Then
                        CaseProcessAction.ArrestOBTSNumber = txtArrestOBTSNumber.Text.Trim
                        CaseProcessAction.Save()
                    Else
                        txtArrestOBTSNumber.Text = CaseProcessAction.ArrestOBTSNumber.Trim
                    End If
                End Using

            End If
        End If
    End Sub

    ''' <summary>
    ''' Validating only copies the notes into the action and never cancels the focus change.
    ''' </summary>
    Private Sub SaveDataOnValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIssuanceNotes.Validating
        CaseProcessAction.IssuanceNotes = txtIssuanceNotes.Text
    End Sub

    ''' <summary>
    ''' Any request to make the control editable is cancelled, so only a request to set it read-only
    ''' goes through.
    ''' </summary>
    Private Sub HandleReadOnlyBeingSetBySingleUC(ByVal sender As Object, ByVal e As DradaNo.ReadOnlyBeingSetEventArgs) Handles Me.ReadOnlyBeingSet

        If Not e.ReadOnly Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Prints the given query with the process action and a selected Case Event as report items.
    ''' </summary>
    ''' <param name="piQueryID">The query</param>
    ''' <returns>The query save header of the printed report</returns>
    Public Function PrintReport(ByVal piQueryID As Integer, Optional ByVal showDialog As Boolean = True, Optional ByVal printWithoutDialog As Boolean = False) As cQuerySaveHeader Implements ICaseProcessAction.PrintReport

        ' With no action the function returns Nothing after the message.
        If CaseProcessAction Is Nothing Then

            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If
        Dim oQuery As cQuery = Nothing
        Dim repItems As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem) = New List(Of SharedRemoting.FENRIZABaseClassItem)
        oQuery = CourtGlobal.Globals.Queries.Item(piQueryID)

        'Determine Report Variables (Parentitems)
        Dim qshTemp As cQuerySaveHeader = Nothing

        ' Nothing is printed unless the user confirms the dialog with an event selected; in that
        ' case the function returns Nothing.
        Using frm As New frmCaseEvents(CaseProcessAction.ParentCase)
            Dim dr As DialogResult = frm.ShowDialog
            If dr = DialogResult.OK AndAlso Not frm.SelectedEvent Is Nothing Then
                repItems.Add(CaseProcessAction.ToBaseItem)
                repItems.Add(frm.SelectedEvent.ToBaseItem)  'add the selected report event.

                Dim oCase As cCase = Nothing
                ' A case is used only when CaseID is positive; otherwise no docket is searched and
                ' Print receives Nothing for both.
                If CaseProcessAction.CaseID > 0 Then
                    oCase = CaseProcessAction.ParentCase
                End If

                Dim oDocket As cCaseDocket = Nothing
                If Not oCase Is Nothing Then 'with backdated reports, there is no case
                    oDocket = oCase.CaseDockets.FindAutoDocket(CaseProcessAction, oQuery.QueryKey)
                End If

                Printing.ClearPrintVariables()
                ' The header returned by Print becomes this function's result.
                qshTemp = Printing.Print(oQuery, repItems.ToArray, oCase, Nothing, oDocket, "", 1, showDialog, printWithoutDialog, False, Nothing)
                repItems.Clear()
                repItems = Nothing
                oQuery = Nothing
                oCase = Nothing
                oDocket = Nothing
            End If
        End Using

        Return qshTemp
    End Function

    Private Sub ttbProcessActionTypeID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.LostFocus
        ' Both LostFocus and TextChanged re-check the warrant number, so typing and leaving the
        ' box each update it.
        CheckToDisableWarrantNumber()
    End Sub

    Private Sub ttbProcessActionTypeID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.TextChanged
        CheckToDisableWarrantNumber()
    End Sub

    Private Sub ttbProcessActionTypeID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.ValueChanged
        ' The new type ID is stored before default fields are filled in, so the defaults follow
        ' the new type; suppression is turned back on when done.
        CaseProcessAction.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
        CaseProcessAction.ProcessActionTypeID = CIntFromObj(ttbProcessActionTypeID.Value)

        PrepopulateDefaultFields()
        CheckToDisableWarrantNumber()
        SetRequireEventInfo()
        CaseProcessAction.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
    End Sub

    ''' <summary>
    ''' The same flow runs when the control itself changes the value, but the UI is rebuilt first,
    ''' and the box and label then show the type's code and description.
    ''' </summary>
    Private Sub ttbProcessActionTypeID_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.ValueChangedByThisControl
        CaseProcessAction.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
        SetupOrRefreshUI()
        PrepopulateDefaultFields()

        If CaseProcessAction.ProcessActionTypeID > 0 Then
            Dim oProcessActionType As cProcessActionType
            oProcessActionType = Globals.ProcessActionTypes.GetByID(CaseProcessAction.ProcessActionTypeID)

            ' An ID that is not found leaves the current box and label text as they are.
            If Not oProcessActionType Is Nothing Then
                Me.ttbProcessActionTypeID.Text = oProcessActionType.ProcessActionTypeCode
                Me.tlblCaseProcessType.Text = oProcessActionType.ProcessActionTypeDescription
                oProcessActionType = Nothing
            End If
        End If

        CheckToDisableWarrantNumber()
        SetRequireEventInfo()
        CaseProcessAction.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
    End Sub

    'an event to see if the agency is changed.
    Private Sub pttAgency_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles pttAgency.ValueChangedByThisControl
        ' A positive arresting agency ID shows the agency's code in the box and its display name
        ' in the label; a zero or unknown ID changes nothing.
        If CaseProcessAction.ArrestPartyAgencyID > 0 Then
            Dim oParty As cParty
            oParty = Globals.PartyAgencies.GetByID(CaseProcessAction.ArrestPartyAgencyID)

            If Not oParty Is Nothing Then
                Me.pttAgency.Text = oParty.PartyCode
                Me.FenrizaTranslatedLabel1.Text = oParty.DisplayName
                oParty = Nothing
            End If
        End If
    End Sub

    Private Sub FenrizaTranslatedTextBox1_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles FenrizaTranslatedTextBox1.ValueChangedByThisControl
        ' Same pattern for the executing agency, looked up among party agencies.
        If CaseProcessAction.ExecuteAgencyPartyID > 0 Then
            Dim oParty As cParty
            oParty = Globals.PartyAgencies.GetByID(CaseProcessAction.ExecuteAgencyPartyID)

            If Not oParty Is Nothing Then
                Me.FenrizaTranslatedTextBox1.Text = oParty.PartyCode
                Me.FenrizaTranslatedLabel2.Text = oParty.DisplayName
                oParty = Nothing
            End If
        End If
    End Sub

    Private Sub FenrizaTranslatedTextBox2_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles FenrizaTranslatedTextBox2.ValueChangedByThisControl
        ' Same pattern for the executing officer, but looked up among party officers.
        If CaseProcessAction.ExecuteOfficerPartyID > 0 Then
            Dim oParty As cParty
            oParty = Globals.PartyOfficers.GetByID(CaseProcessAction.ExecuteOfficerPartyID)

            If Not oParty Is Nothing Then
                Me.FenrizaTranslatedTextBox2.Text = oParty.PartyCode
                Me.FenrizaTranslatedLabel3.Text = oParty.DisplayName
                oParty = Nothing

            End If
        End If
    End Sub

    Private Sub ttbPartyJudgeID_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbPartyJudgeID.ValueChangedByThisControl
        ' Unlike the other pickers, the judge box shows the judge's display name instead of a
        ' code, and no label is set.
        If CaseProcessAction.PartyJudgeID > 0 Then
            Dim oParty As cParty
            oParty = Globals.PartyJudges.GetByID(CaseProcessAction.PartyJudgeID)

            If Not oParty Is Nothing Then
                Me.ttbPartyJudgeID.Text = oParty.DisplayName
                oParty = Nothing

            End If
        End If
    End Sub

End Class
