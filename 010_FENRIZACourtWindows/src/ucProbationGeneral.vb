' Provides the general-information header control for a probation case. It binds a cCase and
' writes edits from date boxes and lookups back to the case, its parent probation charge or its
' first defendant's party, saving each at once. It passes case changes on to the hosting form
' through IGeneralHeader events. The _loading flag is cleared only at the end of the constructor,
' and the handlers that check it do nothing until then. Changing the reopen reason either sends
' the user to reopen management or first requires an active judge before the change is reported.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib

Public Class ucProbationGeneral
    Implements IGeneralHeader

#Region " Class Level Variables "
    Private _CaseOpenDateCache As Date = Date.MinValue
    ''' <summary>
    ''' WithEvents makes the Handles _case clauses follow this field, so assigning a new case moves
    ''' the handlers to it and assigning Nothing unhooks them.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    ''' <summary>
    ''' Starts True so that handlers which test it do not save or prompt while InitializeComponent
    ''' and the data-source setup raise change events.
    ''' </summary>
    Private _loading As Boolean = True
#End Region

#Region " Constructors "
    ''' <summary>
    ''' The case is stored in _case before InitializeComponent so that its events are hooked before
    ''' any control starts raising events.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase)
        MyBase.New(pcCase)
        _case = pcCase

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'V2.9.55 - remove the A probation type
        cboProbationCode.DataSource = CourtGlobal.Globals.SentencingCodes.ProbationLengthCodes

        'Add any initialization after the InitializeComponent() call.
        If Not CourtGlobal.Globals.Settings.AutoPopulateProbationEndDate Then
            ' The end-date box is enabled here only when auto-population is off; otherwise its
            ' Enabled state stays as InitializeComponent left it.
            pdbProbationEndDate.Enabled = True
        End If

        ' Runs only when the setting is on and the parent probation case is a different case. It
        ' then rebinds both probation date boxes to the ProbationCase property, so they show and
        ' edit that case's dates instead of this case's dates.
        If CourtGlobal.Globals.Settings.DisconnectParentProbationCase AndAlso ParentProbationCase.CaseID <> CaseObject.CaseID Then
            ' set the Probation Start/End Dates fields to the probation case if the probation start/end date are disconnected from the parent case
            FenrizaClassAssigner1.SetFENRIZAClassField(pdbProbationStartDate, "ProbationStartDate")
            FenrizaClassAssigner1.SetFENRIZAClassProperty(pdbProbationStartDate, "ProbationCase")
            FenrizaClassAssigner1.SetFENRIZAClassField(pdbProbationEndDate, "ProbationEndDate")
            FenrizaClassAssigner1.SetFENRIZAClassProperty(pdbProbationEndDate, "ProbationCase")
        End If

        ' From here on, the handlers that check _loading react to user edits.
        _loading = False
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' Shadows the base member. The getter returns Nothing when ClassObject is not a cCase. The
    ''' setter also updates _case so the WithEvents handlers move to the new case; setting
    ''' ClassObject alone would leave them on the old one.
    ''' </summary>
    Public Shadows Property CaseObject() As cCase Implements IGeneralHeader.CaseObject
        Get
            Return TryCast(ClassObject, cCase)
        End Get
        Set(ByVal value As cCase)
            ClassObject = value
            _case = value
        End Set
    End Property

    Public ReadOnly Property ParentProbationCase() As cCase
        Get
            ' Returns Nothing when no object is bound; otherwise it delegates to the case's own
            ' parent probation link.
            Return If((ClassObject IsNot Nothing), CaseObject.ParentProbationCase, Nothing)
        End Get
    End Property

    Public ReadOnly Property ParentProbationCaseCharge() As cCaseCharge
        Get
            Return If((ClassObject IsNot Nothing), CaseObject.ParentProbationCaseCharge, Nothing)
        End Get
    End Property

    Public ReadOnly Property CurrentPhaseStatute() As cStatute
        Get
            ' Comes from the parent probation charge, so it is Nothing whenever that charge is
            ' Nothing.
            Return If((ParentProbationCaseCharge IsNot Nothing), ParentProbationCaseCharge.CurrentPhaseStatute, Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Used by SaveFirstdefendant. It is Nothing when there is no case or the case has no
    ''' first-defendant case party.
    ''' </summary>
    Public ReadOnly Property FirstDefendant() As cParty
        Get
            Dim returnValue As cParty = Nothing
            If CaseObject IsNot Nothing AndAlso CaseObject.FirstDefendantCaseParty IsNot Nothing Then
                returnValue = CaseObject.FirstDefendantCaseParty.Party
            End If

            Return returnValue
        End Get
    End Property

#End Region

#Region " Events "

#Region " Case Events "
    ''' <summary>
    ''' Relays the case's reopen event unchanged, so the host hears about it through IGeneralHeader.
    ''' </summary>
    Private Sub HandleCaseReopened(ByVal sender As cCaseReopen, ByVal e As System.EventArgs) Handles _case.CaseReopened
        RaiseEvent CaseReopened(sender, e)
    End Sub

    ''' <summary>
    ''' Skipped while loading and for deleted cases. A cleared open date is restored from
    ''' PreviousCaseOpenDate when one exists; otherwise the user is only told. The charges' arrest
    ''' dates are then synced in both branches.
    ''' </summary>
    Private Sub _case_CaseOpenDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.CaseOpenDateChanged
        If Not _loading AndAlso _case.CaseStatus <> "DELETED" Then
            If CaseObject IsNot Nothing AndAlso CaseObject.CaseOpenDate = Date.MinValue Then
                If CaseObject.PreviousCaseOpenDate = Date.MinValue Then
                    MessageBox.Show("Case File Date cannot be left blank.  Please enter the case file date.", "Enter Case File Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Case File Date cannot be left blank.  Reverting back to the original case file date.", "Reverting Case File Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    CaseObject.CaseOpenDate = CaseObject.PreviousCaseOpenDate
                    ' Invalidate, set, Refresh and Validate in this order, so the box redraws with
                    ' the restored date and runs its own validation on it.
                    pdbFileDate.Invalidate()
                    pdbFileDate.Value = (CaseObject.CaseOpenDate)
                    pdbFileDate.Refresh()
                    pdbFileDate.Validate()
                End If
            End If

            _case.UpdateCaseChargesArrestDateToCaseOpenDate()
        End If
    End Sub

    ''' <summary>
    ''' If reading the box's Value throws, dtNew stays Date.MinValue, and that value is written as
    ''' the close date.
    ''' </summary>
    Private Sub ptgdbClosedDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ptgdbClosedDate.Validating
        Dim dtNew As Date = Date.MinValue
        Try
            dtNew = CType(sender, FENRIZADateBox).Value
        Catch ex As Exception

        End Try

        ' The rights check applies only when changing an existing close date; setting the first
        ' one, or re-entering the same date, needs no right.
        If CaseObject.CaseCloseDate <> Date.MinValue AndAlso dtNew <> CaseObject.CaseCloseDate Then
            If Not CourtGlobal.CheckRights(CaseObject.ToBaseItem, "Change Case Closed Date", "ChangeCloseDate") Then
                e.Cancel = True
                CType(sender, FENRIZADateBox).Value = CaseObject.CaseCloseDate
                Exit Sub
            End If
        End If

        ' Compares only the date parts against the database clock. Any time on the server's
        ' current day passes, and the next day is refused. Date.MinValue always passes.
        If dtNew.Date > CourtGlobal.Database.GetCurrentDateTime.Date Then
            MessageBox.Show("Cannot set this date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Puts the stored close date back in the box; with no stored date that is
            ' Date.MinValue.
            CType(sender, FENRIZADateBox).Value = CaseObject.CaseCloseDate
            e.Cancel = True
            Exit Sub
        End If

        CaseObject.CaseCloseDate = dtNew
    End Sub
#End Region

    ''' <summary>
    ''' The risk assessment date and DNA date boxes share this handler. Their edits are persisted by
    ''' saving the first defendant's party, not the case.
    ''' </summary>
    Private Sub cdbRiskAssessmentDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdbRiskAssessmentDate.Validated, cdbDNADate.Validated
        SaveFirstdefendant()
    End Sub

    Private Sub luRiskAssessmentLevel_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles luRiskAssessmentLevel.Validated
        SaveFirstdefendant()
    End Sub

    ''' <summary>
    ''' Does nothing when the case has no first-defendant party.
    ''' </summary>
    Private Sub SaveFirstdefendant()
        If FirstDefendant IsNot Nothing Then
            FirstDefendant.Save()
        End If
    End Sub

    ''' <summary>
    ''' The probation code and length boxes save the parent probation charge rather than the case.
    ''' </summary>
    Private Sub cboProbationCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProbationCode.Validated
        SaveParentProbationCaseCharge()
    End Sub

    Private Sub lu_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lu.Validated
        SaveParentProbationCaseCharge()
    End Sub

    Private Sub txtProbationLengthYears_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProbationLengthYears.Validated,
        txtProbationLengthMonths.Validated, txtProbationLengthDays.Validated
        SaveParentProbationCaseCharge()
    End Sub

    ''' <summary>
    ''' Looks up the parent probation charge again on each call and does nothing when there is none.
    ''' </summary>
    Private Sub SaveParentProbationCaseCharge()
        If ParentProbationCaseCharge IsNot Nothing Then
            ParentProbationCaseCharge.Save()
        End If
    End Sub

    ''' <summary>
    ''' The host performs reopen management; this control only passes it the current case as sender.
    ''' </summary>
    Private Sub btnManageReopens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageReopens.Click
        RaiseEvent ManageReopens(CaseObject, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' For the JurisdictionID lookup only, limits the choices to the jurisdictions of the case's
    ''' agency. Other fields, or an agency missing from PartyAgencies, leave the lookup form as it
    ''' was.
    ''' </summary>
    Private Sub fenriZaClassAssigner1_LookupRequested(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles FenrizaClassAssigner1.LookupRequested
        'V2.9.60 - To filter out only those jurisdictions for this probation agencies
        Dim fenrizaAgency As cPartyAgency = DirectCast(CourtGlobal.Globals.PartyAgencies.Item(CaseObject.AgencyID), cPartyAgency)

        If e.Classinfo.FieldName = "JurisdictionID" AndAlso fenrizaAgency IsNot Nothing Then
            e.LookupForm.DataSource = fenrizaAgency.Jurisdictions
            e.LookupForm.Text = "Possible Jurisdictions for " + fenrizaAgency.DisplayName
        End If
    End Sub

    ''' <summary>
    ''' Writes the date during Validating and forwards the same CancelEventArgs, so a host handler
    ''' that sets e.Cancel keeps focus in the box.
    ''' </summary>
    Private Sub fenrizaReopenDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fenrizaReopenDate.Validating
        If CaseObject IsNot Nothing Then
            CaseObject.ReOpenDate = fenrizaReopenDate.Value
            RaiseEvent ReopenDateChanged(fenrizaReopenDate, e)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the reopen date: it writes the date to the case, then forwards
    ''' the cancellable args to the host.
    ''' </summary>
    Private Sub ptgdbReopenedCloseDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ptgdbReopenedCloseDate.Validating
        If CaseObject IsNot Nothing Then
            CaseObject.ReOpenCloseDate = ptgdbReopenedCloseDate.Value
            RaiseEvent ReopenCloseDateChanged(ptgdbReopenedCloseDate, e)
        End If
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' Chooses the first non-empty division list in this priority: judge, then court type, then
    ''' case type. If a judge has no divisions but the court type has three, the court type's three
    ''' are offered. With no list, no dialog appears and DivisionID is unchanged.
    ''' </summary>
    Private Sub SelectDivision(ByRef tcase As cCase)
        Using frm As New frmLookup("", Nothing)
            Dim coll As cDivisions = Nothing
            'First check the judge for a defined division
            If tcase.JudgeID > 0 AndAlso tcase.Judge IsNot Nothing AndAlso DirectCast(tcase.Judge, cPartyJudge).Divisions.Count > 0 Then
                coll = DirectCast(tcase.Judge, cPartyJudge).Divisions
            ElseIf tcase.CourtType IsNot Nothing AndAlso tcase.CourtType.Divisions.Count > 0 Then
                coll = tcase.CourtType.Divisions
            ElseIf tcase.CaseType IsNot Nothing AndAlso tcase.CaseType.Divisions.Count > 0 Then
                coll = tcase.CaseType.Divisions
            End If

            If coll IsNot Nothing Then
                frm.DataSource = coll

                Dim col1 As New FENRIZA.DradaNo.FENRIZAColumnInfo("DivisionName")
                col1.Caption = "Division"
                col1.ShowOnSearch = False

                Dim col2 As New FENRIZA.DradaNo.FENRIZAColumnInfo("DivisionID")
                col2.ShowOnSearch = False
                col2.Hidden = True

                ' The hidden DivisionID column supplies the selected value, while the user sees
                ' and picks by division name.
                frm.LookupControl.GridColumns.Add(col2)
                frm.LookupControl.GridColumns.Add(col1)
                frm.LookupControl.ValueFieldName = "DivisionID"

                frm.LookupControl.ShowSearch = True

                ' Cancelling the dialog leaves the case's DivisionID unchanged.
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    tcase.DivisionID = CIntFromObj(frm.SelectedValue)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns True at once when judges are reassigned automatically. Otherwise it returns True
    ''' only if the user picks an assignable judge who is active. An inactive pick is not assigned
    ''' and the function returns False. With no case it returns False.
    ''' </summary>
    Private Function ValidateJudgeActive() As Boolean
        Dim returnValue As Boolean = False
        If _case Is Nothing Then
            Return returnValue
        End If

        If Not _case.AutoCaseReopenJudgeAssignment Then
            If MessageBox.Show("It is required when re-opening a case to assign an active judge with a correct division, either " +
                               "select a new judge or activate the current judge. Would you like to perform this action now?",
                               "Re-Open Case", MessageBoxButtons.YesNo,
                               MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                Using frm As New frmSearchParty("", "JDG")
                    frm.AllowPartyCodeSelection = False
                    frm.Text = "Change Judge"
                    If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' Assignability is checked before activity; an unassignable pick shows the
                        ' case's recusal reason instead.
                        If _case.CanAssignJudge(frm.Party.PartyID) Then
                            ' The judge is saved on the case only when the judge is active.
                            If frm.Party.Active Then
                            _case.JudgeID = frm.Party.PartyID
                            _case.Save()      'Not HoldGeneration since Judge is not a Global Variable

                            'V2.2.0
                            Dim cp As cCaseParty = _case.CaseParties.GetByCasePartyType("JDG")
                            ' Mirrors the new judge onto the case's JDG party, reusing an existing
                            ' one or creating, linking and saving a new one for this CaseID.
                            If cp IsNot Nothing Then
                                cp.PartyID = frm.Party.PartyID
                            Else
                                cp = _case.CaseParties.CreateNew
                                cp.CasePartyType = "JDG"
                                cp.PartyID = frm.Party.PartyID
                                cp.CaseID = _case.CaseID
                                cp.Save()
                            End If

                            ' The division prompt appears only when the case has no division; an
                            ' existing division is kept.
                            If _case.DivisionID = 0 Then
                                SelectDivision(_case)
                            End If

                                returnValue = True
                            Else
                                MessageBox.Show("You selected a judge that is not active!", "Re-Open Case")
                            End If
                        Else
                            MessageBox.Show(_case.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If

                    ' Runs for every dialog result, releasing the party the search form held.
                    CourtGlobal.Globals.CloseGlobalParty(frm.Party)
                End Using
            End If
        Else
            returnValue = True
        End If
        Return returnValue
    End Function

    ''' <summary>
    ''' Set while the original reason is restored, so a nested SelectedValueChanged raised by that
    ''' restore skips the reopen logic.
    ''' </summary>
    Private _adjustingReopenReason As Boolean = False
    Private Sub ReopenReason_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luReopenReason.SelectedValueChanged
        ' Acts only on a real selection after loading (both this control's flag and the base
        ' IsLoading), outside an active reopen and outside a restore. Refresh below runs in every
        ' case.
        If luReopenReason.SelectedIndex >= 0 AndAlso Not _loading AndAlso Not _adjustingReopenReason AndAlso Not _case.ReopeningCase AndAlso Not IsLoading Then
            Dim reasonValue As String = luReopenReason.SelectedValue
            ' Taken from the base item's original field value, that is, the value before any
            ' unsaved edit.
            Dim originalReason As String = ClassObject.ToBaseItem.GetFieldOriginalValue("ReOpenReason").ToString

            ' With two or more unclosed reopens the reason cannot change here: it is reverted and
            ' the host is asked to manage reopens. With zero or one, the active-judge check
            ' decides.
            If CaseObject.CaseReopens.UnclosedReopensCount > 1 Then
                Try
                    _adjustingReopenReason = True
                    CaseObject.ReOpenReason = originalReason
                Finally
                    _adjustingReopenReason = False
                End Try

                RaiseEvent ManageReopens(CaseObject, System.EventArgs.Empty)
            Else
                If ValidateJudgeActive() Then
                    RaiseEvent ReopenReasonLookupChanged(luReopenReason,
                                                    New System.EventArgs)
                Else
                    ' Clearing the selection raises SelectedValueChanged again, but the
                    ' SelectedIndex >= 0 guard makes that call skip the logic.
                    luReopenReason.SelectedIndex = -1
                End If
            End If
        End If

        Refresh()
    End Sub

    Private Sub Status_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luCaseStatus.SelectedValueChanged
        If _loading OrElse _case.ReopeningCase Then
            Exit Sub
        End If
        ' The original status is captured before the host event, because the host may change
        ' CaseStatus while it handles it.
        Dim origStatus As String = CaseObject.ToBaseItem.GetFieldOriginalValue("CaseStatus").ToString
        Dim newStatus As String = luCaseStatus.SelectedCode

        ' Flagged before raising the event so the host sees that a closed case is being set back
        ' to open.
        If origStatus = "CLOS" AndAlso newStatus = "OPEN" Then
            _case.SettingClosedCaseBackToOpen = True
        End If

        RaiseEvent CaseStatusLookupChanged(luCaseStatus,
                                           System.EventArgs.Empty)

        ' CaseStatus is read again after the host has run; a closed case now marked REOP moves the
        ' focus to the reopen date for entry.
        If origStatus = "CLOS" AndAlso CaseObject.CaseStatus = "REOP" Then
            fenrizaReopenDate.Focus()
        End If
    End Sub

    Private Sub SetReOpenReasonLookup()
        'Set lookup group for the reopen reason lookup combo box
        Dim lookupGroup As String = luReopenReason.LookupGroup & CaseObject.CourtTypeCode.Trim
        Using luItems As cLookups = CourtGlobal.Globals.Lookups.GetLookups(lookupGroup, "", "")
            If luItems IsNot Nothing Then
                If luItems.Count > 0 Then
                    luReopenReason.LookupGroup = lookupGroup
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Setting _case to Nothing unhooks the case event handlers; ClassObject is not touched here.
    ''' </summary>
    Public Sub ClearData()
        _case = Nothing
        _CaseOpenDateCache = Date.MinValue
    End Sub

    ''' <summary>
    ''' Shows the description of the first process action marked active. If the case is flagged
    ''' active but no action is, the label becomes empty rather than NONE.
    ''' </summary>
    Private Sub SetAlertText()
        If CaseObject.ActiveProcess Then
            Dim processAction As cCaseProcessAction = Nothing
            Dim cap As String = String.Empty
            For i = 0 To CaseObject.CaseProcessActions.Count - 1
                processAction = CaseObject.CaseProcessActions.Items(i)
                If processAction.ActiveProcess Then
                    cap = processAction.ProcessActionType.ProcessActionTypeDescription
                    Exit For
                End If
            Next i

            lblAlerts2.Text = cap
        Else
            lblAlerts2.Text = "NONE"
        End If
    End Sub

    ''' <summary>
    ''' The start date is copied to the case and to the parent charge, but only the case is saved
    ''' here.
    ''' </summary>
    Private Sub pdbProbationStartDate_Validated() Handles pdbProbationStartDate.Validated
        If CaseObject IsNot Nothing AndAlso Not _loading Then
            CaseObject.ProbationStartDate = pdbProbationStartDate.Value
            If ParentProbationCaseCharge IsNot Nothing Then
                ParentProbationCaseCharge.ProbationStartDate = CaseObject.ProbationStartDate
            End If
            CaseObject.Save()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the start date, the end date goes only to the case.
    ''' </summary>
    Private Sub pdbProbationEndDate_Validated() Handles pdbProbationEndDate.Validated
        If CaseObject IsNot Nothing AndAlso Not _loading Then
            CaseObject.ProbationEndDate = pdbProbationEndDate.Value
            CaseObject.Save()
        End If
    End Sub

#End Region

#Region " User Entered Class Properties "

#Region " Interface Method Implemenations "
    ''' <summary>
    ''' Required by IGeneralHeader; this header has no collections adjustment to make.
    ''' </summary>
    Public Sub AdjustSentToCollections() Implements IGeneralHeader.AdjustSentToCollections
        ' Nothing to do here
    End Sub

    ''' <summary>
    ''' Satisfies IGeneralHeader by repainting through the base control.
    ''' </summary>
    Public Overrides Sub Refresh() Implements IGeneralHeader.Refresh
        MyBase.Refresh()
    End Sub
#End Region

#Region " Events Implementations "
    Public Event ReopenCloseDateChanged As IGeneralHeader.ReopenCloseDateChangedEventHandler Implements IGeneralHeader.ReopenCloseDateChanged

    Public Event ReopenDateChanged As IGeneralHeader.ReopenDateChangedEventHandler Implements IGeneralHeader.ReopenDateChanged

    Public Event CaseReopened As IGeneralHeader.CaseReopenedEventHandler Implements IGeneralHeader.CaseReopened
    Public Event CaseStatusLookupChanged As IGeneralHeader.CaseStatusLookupChangedEventHandler Implements IGeneralHeader.CaseStatusLookupChanged

    Public Event ManageReopens As IGeneralHeader.ManageReopensEventHandler Implements IGeneralHeader.ManageReopens

    ''' <summary>
    ''' Though Private, it is still exposed through the IGeneralHeader member it implements, and it
    ''' is raised after a reopen reason passes the judge check.
    ''' </summary>
    Private Event ReopenReasonLookupChanged As IGeneralHeader.ReopenReasnLookupChangedEventHandler Implements IGeneralHeader.ReopenReasnLookupChanged

#End Region

#Region " Properties / Fields"
    ''' <summary>
    ''' Plain storage for the IGeneralHeader SubType value; no code in this control reads it.
    ''' </summary>
    Private _subtype As String = String.Empty
    Public Property SubType() As String Implements IGeneralHeader.SubType
        Get
            Return _subtype
        End Get
        Set(ByVal value As String)
            _subtype = value
        End Set
    End Property

#End Region

#End Region

End Class
