' Hosts the add/edit form for a case process action, with the editor control picked by the parent
' case's court-type presentation format, and runs the case-level follow-up steps when the user
' confirms. OK first runs validation and, outside multi-case mode, the case-close,
' event-scheduling, report-printing and officer steps, then records Ok in _buttonClick and closes.
' FormClosing reads _buttonClick and the settings to choose between discarding (deleting cloned
' process actions and their dockets) and saving through PerformSave, whose True return cancels the
' close. _ucAction is shared by every helper, and _buttonClick is reset after each closing attempt
' so an untriggered close counts as FormCancel.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.InCourt.Reportal
Imports FENRIZA.Court.NewCourt.Process
Imports FENRIZA.DradaNo

Public Class frmAddEditWarrant
    ''' <summary>
    ''' Editor control for the process action, created in the public constructor and docked into
    ''' pnlMain; every helper reaches the action and its parent case through it.
    ''' </summary>
    Private WithEvents _ucAction As ICaseProcessAction
    ''' <summary>
    ''' Records which path started a close so FormClosing can tell a confirm from a cancel;
    ''' FormCancel stands for any close not started by either button, such as the title-bar close
    ''' box or the unload timer.
    ''' </summary>
    Private Enum ButtonClick
        Ok
        Cancel
        FormCancel
    End Enum
    ''' <summary>
    ''' Starts as FormCancel and is put back to FormCancel at the end of every FormClosing, so only
    ''' a close started directly from a button handler sees Ok or Cancel.
    ''' </summary>
    Private _buttonClick As ButtonClick = ButtonClick.FormCancel

    ''' <summary>
    ''' Kept private so callers have to go through the overload that takes a process action and
    ''' builds the editor control.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Picks the editor control by format name, docks it, then sets the button and control-box
    ''' state; the MuniSystem block runs last, so it overrides the ControlBox value chosen by
    ''' SetVisibilityOfCancelButtonAndControlBox.
    ''' </summary>
    Public Sub New(ByVal action As cCaseProcessAction)
        Me.New()

        Dim formatName As String = String.Empty
        ' The format name is left empty when the action, its parent case or the court type is
        ' missing, so ControlService always receives a string.
        If action IsNot Nothing AndAlso action.ParentCase IsNot Nothing AndAlso action.ParentCase.CourtType IsNot Nothing Then
            formatName = CType(action.ParentCase.CourtType.Presentation(action.ParentCase), cBaseCourtTypePresentation).ActiveProcessFormat
        End If
        ' Turns a Nothing returned by ActiveProcessFormat into an empty string as well.
        formatName = If(formatName, "")
        _ucAction = ControlService.GetCaseProcessActionControl(formatName, action)
        _ucAction.Dock = DockStyle.Fill
        pnlMain.Controls.Add(_ucAction)
        ' Must run after _ucAction is assigned, because it reads the action's ID to decide whether
        ' the record is new.
        SetVisibilityOfCancelButtonAndControlBox()

        If Globals.Settings.MuniSystem Then
            ControlBox = True
            MaximizeBox = True
        End If
    End Sub
    ''' <summary>
    ''' Read-only access to the hosted editor, used by this form's handlers and by callers after the
    ''' dialog closes.
    ''' </summary>
    Public ReadOnly Property ucCaseProcessAction As ICaseProcessAction
        Get
            Return _ucAction
        End Get
    End Property
    ''' <summary>
    ''' Prints the reports configured for the process action type, but only for an action that has
    ''' not yet been saved (ID of zero or less); it saves the action first and passes its parent
    ''' case to the report viewer as a one-item cCases.
    ''' </summary>
    Private Sub ProcessReports()
        Dim cases As cCases
        Dim queryHeaderList As List(Of cQuerySaveHeader)
        Dim printReportID As Integer
        Dim reportList As String
        Dim reportForm As frmReport
        Dim reportIDList() As String
        Dim reportIDIndex As Integer

        If ucCaseProcessAction.CaseProcessAction IsNot Nothing AndAlso
           ucCaseProcessAction.CaseProcessAction.ParentCase IsNot Nothing AndAlso
           ucCaseProcessAction.CaseProcessAction.CaseProcessActionID <= 0 Then
            ucCaseProcessAction.CaseProcessAction.Save()
            cases = New cCases(Globals.Database, Globals)
            cases.Add(ucCaseProcessAction.CaseProcessAction.ParentCase)
            queryHeaderList = New List(Of cQuerySaveHeader)
            printReportID = 0
            ' ReportsToPrint is a comma-separated list of report IDs taken from the
            ' court-type-specific process action type returned by GetProcessActionType.
            reportList = CType(GetProcessActionType(), cBaseCourtTypeProcessActionType).ReportsToPrint
            If (reportList IsNot Nothing) AndAlso (reportList.Trim.Length > 0) Then
                reportIDList = reportList.Split(","c)
                For reportIDIndex = 0 To reportIDList.Length - 1
                    ' Entries that fail to parse or are not positive are skipped; for example,
                    ' "12, 0, x, 7" prints reports 12 and 7 only.
                    If Integer.TryParse(reportIDList(reportIDIndex).Trim, printReportID) Then
                        If printReportID > 0 Then
                            queryHeaderList.Add(ucCaseProcessAction.PrintReport(printReportID, False, True))
                        End If
                    End If
                Next

                ' The viewer gets only headers that are not Nothing and have a QueryID above zero;
                ' the full list is still walked below, so every returned header gets disposed.
                reportForm = New frmReport(queryHeaderList.Where(Function(x) x IsNot Nothing AndAlso CType(x, cBaseQuerySaveHeader).QueryID > 0).ToArray, cases)
                reportForm.ShowDialog()

                For Each queryHeader In queryHeaderList
                    If queryHeader IsNot Nothing Then
                        queryHeader.Dispose()
                        queryHeader = Nothing
                    End If
                Next
                queryHeaderList.Clear()
                reportForm.Dispose()
            End If
            ' The cCases wrapper is disposed on both paths, whether or not any report IDs were
            ' configured.
            cases.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A new or missing action always gets a visible Cancel and a close box. An existing action
    ''' keeps Cancel under WarrantManualSaveControl but loses the close box; otherwise Cancel is
    ''' hidden and OK takes its place.
    ''' </summary>
    Private Sub SetVisibilityOfCancelButtonAndControlBox()
        If _ucAction Is Nothing OrElse
           _ucAction.CaseProcessAction Is Nothing OrElse
           CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).CaseProcessActionID <= 0 Then
            btnCancel.Visible = True
            ControlBox = True
        Else
            If (CType(Globals.Settings, cBaseSettings)).WarrantManualSaveControl Then
                btnCancel.Visible = True
                ControlBox = False
            Else
                btnCancel.Visible = False
                ' Moves OK into the hidden Cancel button's slot so the row has no gap.
                btnOk.Left = btnCancel.Left
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True to mean "keep the form open" and False only after a successful save;
    ''' FormClosing assigns the result straight to e.Cancel, so every early exit or failed check
    ''' leaves the dialog open.
    ''' </summary>
    Private Function PerformSave() As Boolean
        PerformSave = True
        ' The case-event check runs only when the action has a type, that type has
        ' RequireCaseEvent set, and no CaseEventID has been chosen yet.
        If (CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID > 0) AndAlso (Globals.ProcessActionTypes(CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID).RequireCaseEvent) AndAlso (_ucAction.CaseProcessAction.CaseEventID <= 0) Then
            MessageBox.Show("You must choose a Case Event.", "Unable To Complete", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            ' A new action is saved before its charges are set, so the charges are applied to a
            ' stored record.
            If CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).CaseProcessActionID <= 0 Then
                _ucAction.CaseProcessAction.Save()
                _ucAction.SetCharges()
            End If
            If Globals.Settings.WarrantManualSaveControl Then
                ' Under manual save control the user can decline finalizing an existing image;
                ' Exit Function then returns the initial True and the form stays open.
                If CheckToFinalizeExistingImage() Then
                    _ucAction.Save()
                Else
                    Exit Function
                End If
            End If
            ' Under MuniSystem the control's Save runs here as well, so with both settings on it
            ' is called twice.
            If Globals.Settings.MuniSystem Then
                _ucAction.Save()
            End If
            ' The charge check fires only when the type requires charges, the control reports at
            ' least one available charge, the court-type presentation shows charges, and none is
            ' linked to the action; if no charges are available, nothing is required.
            If (CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID > 0) AndAlso
               (CType(Globals.ProcessActionTypes(CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID), cBaseProcessActionType).RequireCaseCharge) AndAlso
               (_ucAction.GetCaseChargesCount > 0) AndAlso
               (CType(_ucAction.CaseProcessAction.ParentCase.CourtTypePresentation, cBaseCourtTypePresentation).Charges) AndAlso
               (CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).CaseProcessActionCaseCharges.Count <= 0) Then

                MessageBox.Show("You must choose a Case Charge.", "Unable To Complete", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                ' Attaching or generating the image happens only after every check has passed, and
                ' just before DialogResult is set to OK.
                AttachOrGenerateImage()
                DialogResult = DialogResult.OK
                PerformSave = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Sets the parent case to status "CLOS" with the database's current time as close date when
    ''' the court-type status configuration has CloseCase set; the case object is only changed here,
    ''' not saved.
    ''' </summary>
    Private Sub CloseCaseIfExecuteStatus()
        Dim processTypeStatus As cCourtTypeProcessActionTypeStatus

        If (_ucAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction.ParentCase IsNot Nothing) Then
            processTypeStatus = GetProcessActionTypeStatus()
            If processTypeStatus IsNot Nothing Then
                If CType(processTypeStatus, cBaseCourtTypeProcessActionTypeStatus).CloseCase Then
                    CType(_ucAction.CaseProcessAction.ParentCase, cBaseCase).CaseStatus = "CLOS"
                    CType(_ucAction.CaseProcessAction.ParentCase, cBaseCase).CaseCloseDate = Database.GetCurrentDateTime
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the court-type-specific process action type by the case's court type ID and the
    ''' action's type ID, then finds the status entry by that type's ID and the action's
    ''' ExecuteStatusCode; returns Nothing when any link is missing.
    ''' </summary>
    Private Function GetProcessActionTypeStatus() As cCourtTypeProcessActionTypeStatus
        Dim processType As cCourtTypeProcessActionType

        If (_ucAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction.ParentCase IsNot Nothing) Then
            'get the status configuration per the current court type
            processType = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(_ucAction.CaseProcessAction.ParentCase.CourtTypeID,
                                                                                                    CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID)
            If processType IsNot Nothing Then
                GetProcessActionTypeStatus = Globals.CourtTypeProcessActionTypeStatuss.GetCourtTypeProcessActionTypeStatus(processType.CourtTypeProcessActionTypeID, _ucAction.CaseProcessAction.ExecuteStatusCode)
            Else
                GetProcessActionTypeStatus = Nothing
            End If
        Else
            GetProcessActionTypeStatus = Nothing
        End If
    End Function
    ''' <summary>
    ''' Same court-type lookup as GetProcessActionTypeStatus, without the status step;
    ''' ProcessReports relies on it.
    ''' </summary>
    Private Function GetProcessActionType() As cCourtTypeProcessActionType
        If (_ucAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction.ParentCase IsNot Nothing) Then
            'get the status configuration per the current court type
            GetProcessActionType = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(_ucAction.CaseProcessAction.ParentCase.CourtTypeID,
                                                                                                           CType(_ucAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID)
        Else
            GetProcessActionType = Nothing
        End If
    End Function
    ''' <summary>
    ''' Returns True only when the status configuration requires an officer and no
    ''' ExecuteOfficerPartyID is set; a set officer is written to the case instead, and the function
    ''' returns False.
    ''' </summary>
    Private Function OfficerRequired() As Boolean
        Dim caseParty As cCaseParty

        If ((_ucAction IsNot Nothing) AndAlso (_ucAction.CaseProcessAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction.CaseID > 0) AndAlso (_ucAction.CaseProcessAction.ParentCase IsNot Nothing)) Then
            'get the status configuration per the current court type

            Dim processActionTypeStatus As cCourtTypeProcessActionTypeStatus = GetProcessActionTypeStatus()
            If processActionTypeStatus IsNot Nothing AndAlso CType(processActionTypeStatus, cBaseCourtTypeProcessActionTypeStatus).RequireOfficer Then
                If (_ucAction.CaseProcessAction.ExecuteOfficerPartyID <= 0) Then
                    Return True
                Else
                    If _ucAction.CaseProcessAction.ParentCase IsNot Nothing Then
                        ' Every call that reaches this branch creates a new "OFF" case party
                        ' through CreateNew, saves it, then stores the officer on the case and
                        ' saves the case.
                        caseParty = CType(_ucAction.CaseProcessAction.ParentCase, cBaseCase).CaseParties.CreateNew()
                        caseParty.PartyID = _ucAction.CaseProcessAction.ExecuteOfficerPartyID
                        caseParty.CasePartyType = "OFF"
                        caseParty.Save()
                        _ucAction.CaseProcessAction.ParentCase.OfficerID = _ucAction.CaseProcessAction.ExecuteOfficerPartyID
                        _ucAction.CaseProcessAction.ParentCase.Save()
                    End If
                End If
            End If
        End If

        Return False
    End Function
    ''' <summary>
    ''' Opens the event picker when the status configuration has AddEvent set and the parent case
    ''' has no event starting at or after the database's current time, then schedules each chosen
    ''' event on the case.
    ''' </summary>
    Private Sub ScheduleEventIfExecuteStatus()
        Dim processTypeStatus As cCourtTypeProcessActionTypeStatus
        Dim oneEvent As cEvent
        Dim scheduleForm As frmNextEvent2

        If (_ucAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction IsNot Nothing) AndAlso
           (_ucAction.CaseProcessAction.ParentCase IsNot Nothing) Then
            'get the status configuration per the current court type
            processTypeStatus = GetProcessActionTypeStatus()
            If processTypeStatus IsNot Nothing Then
                'schedule event if selected

                If CType(processTypeStatus, cBaseCourtTypeProcessActionTypeStatus).AddEvent AndAlso
                        (Not _ucAction.CaseProcessAction.ParentCase.CaseEvents.Any(Function(x) x.CaseStartDateTime >= Database.GetCurrentDateTime())) Then
                    ' The blank event that seeds the picker starts at the current database time.
                    oneEvent = New cEvent(Database, Globals)
                    oneEvent.StartDateTime = Database.GetCurrentDateTime()
                    scheduleForm = New frmNextEvent2(oneEvent)
                    scheduleForm.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
                    scheduleForm.CaseToScheduleEventFor = _ucAction.CaseProcessAction.ParentCase
                    If scheduleForm.ShowDialog = DialogResult.OK Then
                        If scheduleForm.SelectedEvents.Count > 0 Then
                            For Each scheduleEvent In scheduleForm.SelectedEvents
                                ' Selected events with an EventID of zero or less are skipped.
                                If CType(scheduleEvent, cBaseEvent).EventID > 0 Then
                                    _ucAction.CaseProcessAction.ParentCase.ScheduleCaseEvent(scheduleEvent)
                                End If
                            Next
                            ' A PropertyChanged notification named "frmAddEditWarrant_Refresh" is
                            ' raised on the case once, after all selected events have been
                            ' scheduled.
                            _ucAction.CaseProcessAction.ParentCase.RaiseThePropertyChangedEvent(_ucAction.CaseProcessAction.ParentCase, New System.ComponentModel.PropertyChangedEventArgs("frmAddEditWarrant_Refresh"))
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validates the input and, on success, marks the click as Ok and closes; the actual save
    ''' happens in FormClosing through PerformSave.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Multi-case mode checks the type ID, the warrant number and multi-case eligibility only;
        ' the case-close, scheduling, report and officer steps in the other branch are skipped.
        If CType(Globals.Settings, cBaseSettings).AllowMultiCaseActiveProcesses Then
            If CType(ucCaseProcessAction.CaseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID <= 0 Then
                MessageBox.Show("Please enter a ""Type"" before saving the active process.", "Type not Entered!", MessageBoxButtons.OK)
                Exit Sub
            End If
            If String.IsNullOrEmpty(CType(ucCaseProcessAction.CaseProcessAction, cBaseCaseProcessAction).WarrantNumber) Then
                MessageBox.Show("Please enter a ""Warrant Number"" before saving the active process.", "Warrant Number not Entered!", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Relating several cases requires a type whose EnableMultiCase flag is set, plus a Yes
            ' to the confirmation; answering No returns without closing.
            If ucCaseProcessAction.MultipleCasesListed Then
                If (ucCaseProcessAction.CaseProcessAction.ProcessActionType Is Nothing) OrElse
                       ((ucCaseProcessAction.CaseProcessAction.ProcessActionType IsNot Nothing) And (Not CType(ucCaseProcessAction.CaseProcessAction.ProcessActionType, cBaseProcessActionType).EnableMultiCase)) Then
                    MessageBox.Show("Please select a valid ""Process Action Type"" in order to relate multiple cases.", "Invalid ""Process Action Type"" Selected!", MessageBoxButtons.OK)
                    Exit Sub
                End If
                If MessageBox.Show("Are you sure you want to update all listed active process cases?",
                                    "Multiple Active Process Cases Listed!",
                                    MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
            End If
        Else
            If ucCaseProcessAction.CaseProcessAction.ProcessActionType Is Nothing Then
                MessageBox.Show("Please enter a ""Type"" before saving the active process.", "Type not Entered!", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Order matters: the case status is changed, the event is scheduled and the reports
            ' are printed before the officer check, so those steps have already run when a missing
            ' officer stops the close.
            CloseCaseIfExecuteStatus()
            ScheduleEventIfExecuteStatus()
            ProcessReports()

            If OfficerRequired() Then
                MessageBox.Show("Officer is required.")
                Exit Sub
            End If
        End If
        ' Close raises FormClosing, which sees Ok and calls PerformSave; if that keeps the form
        ' open, _buttonClick has already gone back to FormCancel.
        _buttonClick = ButtonClick.Ok
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cancel only records the click; FormClosing decides whether clones are deleted and edits
    ''' restored.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        _buttonClick = ButtonClick.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Three outcomes: a plain cancel when Cancel is visible and manual save control is off; a
    ''' discard (clone cleanup, plus restore on manual-save Cancel) for FormCancel or a manual-save
    ''' Cancel; otherwise a save through PerformSave.
    ''' </summary>
    Private Sub frmAddEditWarrant_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With Cancel visible and manual save control off, both a Cancel click and any other
        ' non-OK close just set DialogResult to Cancel and jump straight to the reset, skipping
        ' clone cleanup.
        If btnCancel.Visible Then
            If (_buttonClick = ButtonClick.Cancel OrElse _buttonClick = ButtonClick.FormCancel) Then
                If Not (CType(Globals.Settings, cBaseSettings).WarrantManualSaveControl) Then
                    DialogResult = DialogResult.Cancel
                    e.Cancel = False
                    GoTo ResetButton
                End If
            End If
        End If
        ' When Cancel is hidden, a FormCancel close (close box or timer) still reaches this
        ' discard branch.
        If (_buttonClick = ButtonClick.FormCancel) OrElse
               ((_buttonClick = ButtonClick.Cancel) AndAlso (CType(Globals.Settings, cBaseSettings).WarrantManualSaveControl)) Then
            e.Cancel = False
            ' Each cloned process action is deleted together with its dockets, which are matched
            ' by source table "tblCaseProcessAction" and the clone's CaseProcessActionID.
            If Me.ucCaseProcessAction.CaseProcessAction.CloneCaseIDsList IsNot Nothing Then
                For Each oneCPA In Me.ucCaseProcessAction.CaseProcessAction.CloneCPAsList
                    If (oneCPA.ParentCase IsNot Nothing) AndAlso (oneCPA.ParentCase.CaseDockets IsNot Nothing) Then
                        Dim caseDockets = oneCPA.ParentCase.CaseDockets.Where(Function(x) (x IsNot Nothing) AndAlso (CType(x, cBaseCaseDocket).SourceTableName = "tblCaseProcessAction") AndAlso (CType(x, cBaseCaseDocket).SourceTableID = CType(oneCPA, cBaseCaseProcessAction).CaseProcessActionID))
                        If (caseDockets IsNot Nothing) AndAlso (caseDockets.Count > 0) Then
                            ' ToList takes a snapshot of the matches, so the Delete calls do not
                            ' run while the lazy Where query is still walking CaseDockets.
                            For Each caseDocket In caseDockets.ToList
                                caseDocket.Delete(True)
                            Next
                            caseDockets = Nothing
                        End If
                    End If
                    oneCPA.Delete(True)
                Next
                ' Both clone lists are cleared after cleanup, so a later close does not delete
                ' them again.
                Me.ucCaseProcessAction.CaseProcessAction.CloneCaseIDsList = Nothing
                Me.ucCaseProcessAction.CaseProcessAction.CloneCPAsList = Nothing
            End If

            ' Only a manual-save Cancel rolls the action back through RestoreUnchangedCPA; a
            ' FormCancel close does not.
            If (_buttonClick = ButtonClick.Cancel) AndAlso (CType(Globals.Settings, cBaseSettings).WarrantManualSaveControl) Then
                Dim manualSave As ucCaseProcessActionManualSave = TryCast(Me.ucCaseProcessAction, ucCaseProcessActionManualSave)
                If (manualSave IsNot Nothing) Then
                    manualSave.RestoreUnchangedCPA()
                End If
            End If
        Else
            ' A True from PerformSave cancels the close, keeping the dialog open so the user can
            ' correct the input.
            e.Cancel = PerformSave()
        End If
ResetButton:
        ' Reached on every path, including the GoTo, so the next close attempt starts again from
        ' FormCancel.
        _buttonClick = ButtonClick.FormCancel
    End Sub
    ''' <summary>
    ''' Returns False only when the user declines the finalize prompt; every other path, including a
    ''' missing action type, query or header, returns True and lets PerformSave continue.
    ''' </summary>
    Private Function CheckToFinalizeExistingImage() As Boolean
        Dim caseProcessAction As cCaseProcessAction
        Dim manualSave As ucCaseProcessActionManualSave
        Dim queryHeader As cQuerySaveHeader
        Dim generatedWarrantCaseDocketId As Integer
        Dim processActionTypeCode As String
        Dim executeStatusCode As String
        Dim query As cQuery

        caseProcessAction = Me.ucCaseProcessAction.CaseProcessAction
        manualSave = TryCast(_ucAction, ucCaseProcessActionManualSave)
        ' The check applies only when the action reports a cancel status and the hosted control is
        ' the manual-save variant.
        If (caseProcessAction.CheckForCancelStatus And (manualSave IsNot Nothing)) Then
            'Surface the previously generated image so the user understands that the image will be finalized and recall stamp attached to the image.
            queryHeader = Nothing
            processActionTypeCode = Nothing
            query = Nothing

            ' The saved image is found through the generated warrant docket ID together with the
            ' "Report" query keyed by the type's ProcessActionTypeCode.
            generatedWarrantCaseDocketId = caseProcessAction.GetGeneratedWarrantCaseDocketID
            executeStatusCode = caseProcessAction.ExecuteStatusCode
            If ((CType(caseProcessAction, cBaseCaseProcessAction).ProcessActionTypeID > 0) And (caseProcessAction.ProcessActionType IsNot Nothing)) Then
                processActionTypeCode = CType(caseProcessAction.ProcessActionType, cBaseProcessActionType).ProcessActionTypeCode
                If Not String.IsNullOrEmpty(processActionTypeCode) Then
                    query = Globals.Queries.GetByQueryKeyQueryType(processActionTypeCode, "Report")
                End If
            End If
            If (query IsNot Nothing) AndAlso (caseProcessAction.ParentCase IsNot Nothing) AndAlso (generatedWarrantCaseDocketId > 0) Then
                ' Saved query headers are looked up on the parent case by source table
                ' "tblCaseDocket", the docket ID and the query ID.
                queryHeader = CType(caseProcessAction.ParentCase, cBaseCase).QuerySaveHeaders.GetBySourceTableNameSourceTableIDQueryID("tblCaseDocket", generatedWarrantCaseDocketId, query.QueryID)
                query = Nothing
            End If
            ' The prompt appears only when the header's FinalizeStatus is 1 or 2; any other value
            ' skips it and returns True.
            If (queryHeader IsNot Nothing) AndAlso ((CType(queryHeader, cBaseQuerySaveHeader).FinalizeStatus = 1) Or (CType(queryHeader, cBaseQuerySaveHeader).FinalizeStatus = 2)) Then
                If MessageBox.Show(String.Format("Are you sure you want to change the execute status on this active process to {0}-{1}? {2}Selecting 'YES' will finalize the image and apply the 'RECALL' stamp.", caseProcessAction.ExecuteStatusCode, caseProcessAction.ExecuteStatusDescription, Environment.NewLine), "Change Status for Active Process with Non-Finalized Image?", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                    Return False
                Else
                    ' On Yes the report is built from the header's query, given the header and the
                    ' parent case as destination, finalized, and then detached from the header
                    ' before the Using block disposes it.
                    Using report As IReport = bReport.CreateReport(Globals.Queries(CType(queryHeader, cBaseQuerySaveHeader).QueryID))
                        report.QuerySaveHeader = queryHeader
                        report.SetDestinationObject(caseProcessAction.ParentCase)
                        report.FinalizeReport(True, False, True)
                        report.QuerySaveHeader = Nothing
                    End Using
                    queryHeader = Nothing
                End If
            End If
            processActionTypeCode = Nothing
        End If

        Return True
    End Function
    ''' <summary>
    ''' After a successful save, offers either to attach an existing scanned docket image or to
    ''' generate the process action document when the current status docket has no document yet.
    ''' </summary>
    Private Sub AttachOrGenerateImage()
        Dim theCPA As cCaseProcessAction
        Dim theCase As cCase
        Dim scanDocketCodeList As List(Of Integer) = New List(Of Integer)
        Dim processActionType As cCourtTypeProcessActionType

        theCPA = Me.ucCaseProcessAction.CaseProcessAction
        If (theCPA IsNot Nothing) AndAlso (theCPA.ParentCollection IsNot Nothing) AndAlso (theCPA.ParentCollection.ParentItem IsNot Nothing) Then
            ' The case comes from the action's parent collection owner, and nothing happens unless
            ' that owner is a cCase.
            theCase = TryCast(theCPA.ParentCollection.ParentItem, cCase)
            If (theCase IsNot Nothing) Then
                'scan thru the Case Dockets to see if an image has been previously attached for this case process action
                processActionType = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(theCase.CourtTypeID,
                                                                                                            CType(theCPA, cBaseCaseProcessAction).ProcessActionTypeID)
                If (processActionType IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(CType(processActionType, cBaseCourtTypeProcessActionType).ScanDocketCodes)) Then
                    ' ScanDocketCodes is a comma-separated list of docket codes; for each code
                    ' that resolves, the ID of every case docket with that code is collected. For
                    ' example, two codes matching three dockets on the case yield three
                    ' CaseDocketIDs.
                    Dim docketCodeArray() As String = CType(processActionType, cBaseCourtTypeProcessActionType).ScanDocketCodes.Split(","c)
                    If (docketCodeArray IsNot Nothing) AndAlso (docketCodeArray.Count > 0) Then
                        For Each scanCodeID In docketCodeArray
                            Dim scanDocketCode = Globals.DocketCodes.GetByDocketCode(scanCodeID)
                            If (scanDocketCode IsNot Nothing) Then
                                For Each caseDocket In theCase.CaseDockets
                                    If (caseDocket.DocketCodeID = CType(scanDocketCode, cBaseDocketCode).DocketCodeID) Then
                                        scanDocketCodeList.Add(CType(caseDocket, cBaseCaseDocket).CaseDocketID)
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If

                ' When candidate scanned dockets exist, the user is offered an attach; only when
                ' there are none does the generate branch below apply.
                If (theCPA.CurrentStatusDocket IsNot Nothing) AndAlso (scanDocketCodeList IsNot Nothing) AndAlso (scanDocketCodeList.Count > 0) Then
                    'get the current case docket
                    Dim caseDocket = theCPA.CurrentStatusDocket
                    'check to see if docket has a document
                    If (caseDocket IsNot Nothing) Then
                        ' A docket counts as having no document when Documents(0) is Nothing or
                        ' empty.
                        If (caseDocket.Documents(0) Is Nothing) OrElse (caseDocket.Documents(0).Count <= 0) Then
                            If (MessageBox.Show("Do you want to associate an existing document to this case process action?", "Associate Document to Case Process Action?", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                                Using attachForm As New frmAttachCurrentWarrantImage(theCase, CType(theCPA, cBaseCaseProcessAction).CaseProcessActionID, scanDocketCodeList)
                                    attachForm.ShowDialog()
                                End Using
                            End If
                        End If
                        caseDocket = Nothing
                    End If
                ElseIf theCPA.CurrentStatusDocket IsNot Nothing Then
                    'Check to see if they already generate the report
                    If (theCPA.CurrentStatusDocket.Documents(0) Is Nothing) OrElse ((theCPA.CurrentStatusDocket.Documents(0) IsNot Nothing) AndAlso (theCPA.CurrentStatusDocket.Documents(0).Count <= 0)) Then
                        ' The query is looked up by type code with query type "ProcessAction",
                        ' falling back to "Report"; with no query there is nothing to generate, so
                        ' no prompt appears.
                        Dim processActionTypeCode As String = Nothing
                        Dim query As cQuery = Nothing
                        If (theCPA.ProcessActionType IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(theCPA.ProcessActionType.ProcessActionTypeCode)) Then
                            processActionTypeCode = theCPA.ProcessActionType.ProcessActionTypeCode
                            query = Globals.Queries.GetByQueryKeyQueryType(processActionTypeCode, "ProcessAction")
                            If query Is Nothing Then
                                query = Globals.Queries.GetByQueryKeyQueryType(processActionTypeCode, "Report")
                            End If
                        End If
                        'if query doesn't exist then report doesn't exist and nothing to generate.
                        If (query IsNot Nothing) AndAlso
                            ((MessageBox.Show("Do you want to generate the document for this process action now?", "Generate Process Action Document?", MessageBoxButtons.YesNo) = DialogResult.Yes)) Then
                            ' The wait cursor and PreserveUserEnteredValues are set only while
                            ' printing and are reset in Finally, even if printing throws.
                            Try
                                Application.UseWaitCursor = True
                                Globals.PreserveUserEnteredValues = True
                                PrintDoc.PrintDocument(theCPA, True)
                            Catch ex As Exception
                                ' Print failures are logged and swallowed, so the save that called
                                ' this method still completes.
                                LogMessage("Printing ProcessAction Failed", ex, TraceEventType.Error, False)
                            Finally
                                Application.UseWaitCursor = False
                                Globals.PreserveUserEnteredValues = False
                            End Try
                            query = Nothing
                        End If
                    End If
                End If
                theCase = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disposes the hosted editor when the form is disposed.
    ''' </summary>
    Private Sub frmAddEditWarrant_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If _ucAction IsNot Nothing Then
            CType(_ucAction, Control).Dispose()
        End If
    End Sub
    Private Sub frmAddEditWarrant_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With InCourtPrinting and MuniSystem both set, the form is hidden on load and closed by
        ' the timer.
        If (Globals.InCourtPrinting) AndAlso (CType(Globals.Settings, cBaseSettings).MuniSystem) Then
            Me.Hide()
            tmrUnloadForm.Start()
        End If
    End Sub
    Private Sub tmrUnloadForm_Tick(sender As Object, e As EventArgs) Handles tmrUnloadForm.Tick
        ' Stopping the timer first keeps the tick from firing again; the Close that follows
        ' arrives in FormClosing with _buttonClick still FormCancel.
        tmrUnloadForm.Stop()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
